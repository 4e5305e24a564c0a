/*
 * Exposes a COM-imported collection of menu groups to .NET. No method has a managed body, so the
 * runtime forwards each call to the underlying COM object. Callers reach a group by index,
 * enumerate the groups with foreach, or load a menu file to get a new group.
 */
namespace AutoCAD
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Resources;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;

    [DefaultMember("Item")]
    [Guid("E0CC7F11-8046-45FC-A466-D5A146986721")]
    [ClassInterface((short) 0)]
    [ComImport]
    public class AcadMenuGroupsClass : IAcadMenuGroups, AcadMenuGroups, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern AcadMenuGroup Item([MarshalAs(UnmanagedType.Struct), In] object Index);
        /// <summary>
        /// DispId -4 is the COM enumerator slot. The custom marshaler wraps the returned COM
        /// enumerator as an IEnumerator, which is what lets foreach work over this collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(0x41), DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// BaseMenu is optional. When a C# caller omits it, a missing-value VARIANT is passed in
        /// its place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60020005)]
        public virtual extern AcadMenuGroup Load([In, MarshalAs(UnmanagedType.BStr)] string MenuFileName, [Optional, In, MarshalAs(UnmanagedType.Struct)] object BaseMenu);
    }
}
