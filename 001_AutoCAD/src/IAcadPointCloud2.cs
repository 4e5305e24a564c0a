/*
 * Declares a COM interface that lets .NET code reach an object in the host's object model. The
 * members cover identity, extended data, styling, transforms, and placement and display settings.
 * The managed side holds no state. Each call goes through the runtime callable wrapper to the COM
 * object, which owns all values. The marshaller converts strings to BSTR, points and other loose
 * values to VARIANT, and object results to IDispatch or typed interface pointers. The declaration
 * order fixes each member's vtable slot, so members cannot be reordered, and the inherited
 * IAcadPointCloud members are declared again here.
 */
namespace AutoCAD
{
    /// <summary>
    /// ComImport means the runtime never supplies a managed body for this interface. Casting a COM
    /// object's wrapper to it calls QueryInterface with the Guid below, and the cast throws
    /// InvalidCastException if the object refuses. The TypeLibType value 4160 is 4096
    /// (FDispatchable) plus 64 (FDual), so the interface can be used both through its vtable and
    /// through IDispatch late binding.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("2D8852AC-C758-430D-936F-5B0AE4046400")]
    [global::System.Runtime.InteropServices.TypeLibType(((short)(4160)))]
    public interface IAcadPointCloud2 : IAcadPointCloud
    {
        /// <summary>
        /// Only a getter is declared, so only a getter slot exists and assigning Handle will not
        /// compile. The marshaller copies the returned BSTR into a managed string and frees the
        /// native one. TypeLibFunc 1024 is FNonBrowsable, which only affects how type-library
        /// browsers list the member.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1024)]
        string Handle { [global::System.Runtime.InteropServices.DispId(1024)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get; }
        
        /// <summary>
        /// This uses the same read-only BSTR marshalling as Handle. DispId 1025 is used only for
        /// late-bound IDispatch calls; vtable calls ignore it and use the slot position.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1025)]
        string ObjectName { [global::System.Runtime.InteropServices.DispId(1025)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get; }
        
        /// <summary>
        /// AppName goes in as a BSTR. Both out parameters come back as VARIANTs that the marshaller
        /// unpacks into whatever managed type they hold. For example, a VARIANT holding a SAFEARRAY
        /// of 16-bit integers arrives as short[], so callers must inspect or cast the results
        /// rather than assume a shape.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1026)]
        void GetXData([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string AppName, [global::System.Runtime.InteropServices.Out()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] out object XDataType, [global::System.Runtime.InteropServices.Out()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] out object XDataValue);
        
        /// <summary>
        /// Both arguments are converted from object to VARIANT. A managed array becomes a SAFEARRAY
        /// inside the VARIANT, and a null reference becomes an empty VARIANT. The two values are
        /// matched by position, so callers must pass them in the order declared.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1027)]
        void SetXData([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object XDataType, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object XDataValue);
        
        /// <summary>
        /// Delete takes no arguments and returns nothing to managed code. PreserveSig is not set,
        /// so a failing HRESULT from the COM object is raised as an exception instead of being
        /// returned.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1028)]
        void Delete();
        
        /// <summary>
        /// ComAliasName only records that the type library calls this type LONG_PTR; the managed
        /// type is fixed at 64-bit long. ObjectID32 further down exposes a separate 32-bit int
        /// through its own DispId.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1029)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.LONG_PTR")]
        long ObjectID { [global::System.Runtime.InteropServices.DispId(1029)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.LONG_PTR")]
        get; }
        
        /// <summary>
        /// The result is marshalled as a raw IDispatch pointer wrapped in object. Casting it to a
        /// specific interface triggers another QueryInterface, so an unsupported cast fails at that
        /// point, not here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1030)]
        object Application { [global::System.Runtime.InteropServices.DispId(1030)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        get; }
        
        /// <summary>
        /// This returns a typed interface instead of IDispatch, so no cast is needed. Its
        /// TypeLibFunc value 1088 is 1024 (FNonBrowsable) plus 64 (FHidden), one flag more than
        /// most getters here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1031)]
        AutoCAD.AcadDatabase Database { [global::System.Runtime.InteropServices.DispId(1031)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1088)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        get; }
        
        /// <summary>
        /// A bool on a COM interface with no MarshalAs is marshalled as VARIANT_BOOL, where 0 reads
        /// as false and any other value as true. Reading this before calling GetExtensionDictionary
        /// lets callers see whether a dictionary is already present.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1032)]
        bool HasExtensionDictionary { [global::System.Runtime.InteropServices.DispId(1032)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        get; }
        
        /// <summary>
        /// The result is a typed AcadDictionary interface, and the call takes no parameters. Any
        /// failing HRESULT is raised as an exception, as with every member here.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1033)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        AutoCAD.AcadDictionary GetExtensionDictionary();
        
        /// <summary>
        /// This carries the same LONG_PTR alias and 64-bit long type as ObjectID. OwnerID32 is its
        /// 32-bit counterpart at DispId 1143.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1034)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.LONG_PTR")]
        long OwnerID { [global::System.Runtime.InteropServices.DispId(1034)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.LONG_PTR")]
        get; }
        
        /// <summary>
        /// Like Application, this returns an untyped IDispatch reference that callers must cast
        /// before calling anything specific on it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1035)]
        object Document { [global::System.Runtime.InteropServices.DispId(1035)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        get; }
        
        /// <summary>
        /// TypeLibFunc 64 alone is FHidden. The DispId jumps from 1035 to 1141, but the vtable slot
        /// still follows Document directly, because only declaration order sets the slot.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1141)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        void Erase();
        
        /// <summary>
        /// A plain 4-byte int with no alias or marshalling attribute, passed back unchanged.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1142)]
        int ObjectID32 { [global::System.Runtime.InteropServices.DispId(1142)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get; }
        
        /// <summary>
        /// A 32-bit owner value read the same way as ObjectID32, with no alias attached.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1143)]
        int OwnerID32 { [global::System.Runtime.InteropServices.DispId(1143)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get; }
        
        /// <summary>
        /// The getter and setter carry the same DispId 1302. A COM property get and put share one
        /// dispatch ID and differ only by invoke kind. The setter passes the managed reference as
        /// an interface pointer, so it must wrap a COM object that supports the AcadAcCmColor
        /// interface.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1302)]
        AutoCAD.AcadAcCmColor TrueColor { [global::System.Runtime.InteropServices.DispId(1302)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        get;[global::System.Runtime.InteropServices.DispId(1302)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        set; }
        
        /// <summary>
        /// The setter converts the managed string to a BSTR, and a null string is passed as a null
        /// BSTR. The getter returns a fresh managed copy each time, so comparing the results of two
        /// reads compares text, not identity.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1281)]
        string Layer { [global::System.Runtime.InteropServices.DispId(1281)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get;[global::System.Runtime.InteropServices.DispId(1281)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        set; }
        
        /// <summary>
        /// This uses the same read-and-write BSTR pattern as Layer, with its own DispId 1282.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1282)]
        string Linetype { [global::System.Runtime.InteropServices.DispId(1282)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get;[global::System.Runtime.InteropServices.DispId(1282)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        set; }
        
        /// <summary>
        /// The double is passed by value in both directions. ACAD_NOUNITS is only the type-library
        /// alias recorded on the property, the getter return and the setter parameter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1283)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_NOUNITS")]
        double LinetypeScale { [global::System.Runtime.InteropServices.DispId(1283)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_NOUNITS")]
        get;[global::System.Runtime.InteropServices.DispId(1283)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_NOUNITS")]
        set; }
        
        /// <summary>
        /// Both accessors carry TypeLibFunc 1024 (FNonBrowsable). The value travels as a
        /// VARIANT_BOOL like HasExtensionDictionary.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1284)]
        bool Visible { [global::System.Runtime.InteropServices.DispId(1284)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get;[global::System.Runtime.InteropServices.DispId(1284)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1024)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        set; }
        
        /// <summary>
        /// NumberOfObjects and AngleToFill are passed by value, and CenterPoint is converted to a
        /// VARIANT. The returned VARIANT is unpacked into object. If it holds a SAFEARRAY, it
        /// arrives as a managed array whose element type follows the array's variant type.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1285)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        object ArrayPolar([global::System.Runtime.InteropServices.In()] int NumberOfObjects, [global::System.Runtime.InteropServices.In()] double AngleToFill, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CenterPoint);
        
        /// <summary>
        /// Six by-value arguments are passed in order, three int counts and then three double
        /// distances. Vtable calls match arguments by position, not by name, so swapping two values
        /// of the same type changes the call silently.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1286)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        object ArrayRectangular([global::System.Runtime.InteropServices.In()] int NumberOfRows, [global::System.Runtime.InteropServices.In()] int NumberOfColumns, [global::System.Runtime.InteropServices.In()] int NumberOfLevels, [global::System.Runtime.InteropServices.In()] double DistBetweenRows, [global::System.Runtime.InteropServices.In()] double DistBetweenCols, [global::System.Runtime.InteropServices.In()] double DistBetweenLevels);
        
        /// <summary>
        /// The flag is marshalled as VARIANT_BOOL. Passing true or false maps to -1 or 0 on the
        /// native side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1287)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Highlight([global::System.Runtime.InteropServices.In()] bool HighlightFlag);
        
        /// <summary>
        /// Copy returns an IDispatch reference wrapped in object. Callers cast it to a typed
        /// interface to use it.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1288)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Copy();
        
        /// <summary>
        /// Both points are converted to VARIANTs. A null argument becomes an empty VARIANT rather
        /// than failing on the managed side.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1289)]
        void Move([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object FromPoint, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ToPoint);
        
        /// <summary>
        /// The base point is passed as a VARIANT and the angle as a plain double. ComAliasName is
        /// not applied to this parameter, unlike the Rotation property.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1290)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Rotate([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object BasePoint, [global::System.Runtime.InteropServices.In()] double RotationAngle);
        
        /// <summary>
        /// Two VARIANT points and a double angle are passed by value in this order. Parameter names
        /// play no part in vtable dispatch.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1291)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Rotate3D([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Point1, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Point2, [global::System.Runtime.InteropServices.In()] double RotationAngle);
        
        /// <summary>
        /// Two VARIANT points go in, and an IDispatch reference comes back as object, as with Copy.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1292)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Mirror([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Point1, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Point2);
        
        /// <summary>
        /// Three VARIANT points go in and an IDispatch reference comes back. The lowercase third
        /// parameter name has no effect on the call.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1293)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Mirror3D([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Point1, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Point2, [global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object point3);
        
        /// <summary>
        /// A VARIANT base point and a by-value double factor are passed in that order.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1294)]
        void ScaleEntity([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object BasePoint, [global::System.Runtime.InteropServices.In()] double ScaleFactor);
        
        /// <summary>
        /// The matrix is passed as a VARIANT. A managed double[,] becomes a two-dimensional
        /// SAFEARRAY inside it, keeping both ranks.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1295)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void TransformBy([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object TransformationMatrix);
        
        /// <summary>
        /// Update has no parameters and no return value. Its only managed-side effect is a possible
        /// exception from a failing HRESULT.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1296)]
        void Update();
        
        /// <summary>
        /// Both corners come back as out VARIANTs unpacked into object. If the call throws, neither
        /// out value should be used.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1297)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetBoundingBox([global::System.Runtime.InteropServices.Out()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] out object MinPoint, [global::System.Runtime.InteropServices.Out()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] out object MaxPoint);
        
        /// <summary>
        /// IntersectObject is marshalled as IDispatch, so the managed argument must expose
        /// IDispatch, such as another COM wrapper. The enum option is passed as its underlying
        /// integer. The VARIANT result is unpacked into object like ArrayPolar's.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1298)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        object IntersectWith([global::System.Runtime.InteropServices.In()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object IntersectObject, [global::System.Runtime.InteropServices.In()] AutoCAD.AcExtendOption option);
        
        /// <summary>
        /// This uses the same read-and-write BSTR pattern as Layer and Linetype, under DispId 1299.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1299)]
        string PlotStyleName { [global::System.Runtime.InteropServices.DispId(1299)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get;[global::System.Runtime.InteropServices.DispId(1299)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        set; }
        
        /// <summary>
        /// ComAliasName appears three times, on the property, the getter return and the setter
        /// parameter, so each direction is tagged with the ACAD_LWEIGHT type-library alias. The
        /// enum crosses as its integer value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1300)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_LWEIGHT")]
        AutoCAD.ACAD_LWEIGHT Lineweight { [global::System.Runtime.InteropServices.DispId(1300)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_LWEIGHT")]
        get;[global::System.Runtime.InteropServices.DispId(1300)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_LWEIGHT")]
        set; }
        
        /// <summary>
        /// The value is marshalled as a BSTR string, not a number, in both directions. Any numeric
        /// handling has to happen on the caller's side after reading.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1401)]
        string EntityTransparency { [global::System.Runtime.InteropServices.DispId(1401)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get;[global::System.Runtime.InteropServices.DispId(1401)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        set; }
        
        /// <summary>
        /// This is a read-only typed interface reference; only the reference itself is exposed,
        /// with no setter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1301)]
        AutoCAD.AcadHyperlinks Hyperlinks { [global::System.Runtime.InteropServices.DispId(1301)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        get; }
        
        /// <summary>
        /// This uses the read-and-write BSTR pattern again, under DispId 1399.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1399)]
        string Material { [global::System.Runtime.InteropServices.DispId(1399)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get;[global::System.Runtime.InteropServices.DispId(1399)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        set; }
        
        /// <summary>
        /// It is read-only and flagged 1088, which is FHidden plus FNonBrowsable, matching
        /// Database.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1397)]
        string EntityName { [global::System.Runtime.InteropServices.DispId(1397)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1088)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get; }
        
        /// <summary>
        /// A plain int getter flagged 1088 like EntityName, returned without conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1398)]
        int EntityType { [global::System.Runtime.InteropServices.DispId(1398)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(1088)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get; }
        
        /// <summary>
        /// Both accessors carry TypeLibFunc 64 (FHidden), and the ACAD_COLOR enum crosses as its
        /// integer. The lowercase name has no effect on vtable calls, and late binding matches
        /// names without regard to case.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1280)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_COLOR")]
        AutoCAD.ACAD_COLOR color { [global::System.Runtime.InteropServices.DispId(1280)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_COLOR")]
        get;[global::System.Runtime.InteropServices.DispId(1280)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_COLOR")]
        set; }
        
        /// <summary>
        /// This is the first member with a low DispId. The enum has no MarshalAs, so it uses
        /// default enum marshalling as its underlying integer in both directions.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        AutoCAD.AcPointCloudColorType UseEntityColor { [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get;[global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        set; }
        
        /// <summary>
        /// This is a VARIANT_BOOL property with a getter and setter sharing DispId 6.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(6)]
        bool ShowIntensity { [global::System.Runtime.InteropServices.DispId(6)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get;[global::System.Runtime.InteropServices.DispId(6)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        set; }
        
        /// <summary>
        /// The enum value is passed by value as its integer. A value outside the enum's declared
        /// members is not rejected on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(7)]
        AutoCAD.AcPointCloudIntensityStyle IntensityColorScheme { [global::System.Runtime.InteropServices.DispId(7)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get;[global::System.Runtime.InteropServices.DispId(7)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        set; }
        
        /// <summary>
        /// The point is read and written as a VARIANT. The getter returns whatever the VARIANT
        /// holds unpacked into object, and the setter boxes the caller's value into a VARIANT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        object InsertionPoint { [global::System.Runtime.InteropServices.DispId(1)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        get;[global::System.Runtime.InteropServices.DispId(1)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        set; }
        
        /// <summary>
        /// A double passed by value. ACAD_ANGLE is only the recorded type-library alias and does
        /// not convert units.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_ANGLE")]
        double Rotation { [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_ANGLE")]
        get;[global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_ANGLE")]
        set; }
        
        /// <summary>
        /// Width, Length and Height are all doubles tagged ACAD_DISTANCE, passed by value with no
        /// conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(8)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        double Width { [global::System.Runtime.InteropServices.DispId(8)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        get;[global::System.Runtime.InteropServices.DispId(8)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        set; }
        
        /// <summary>
        /// This shares Width's marshalling, under DispId 9.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(9)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        double Length { [global::System.Runtime.InteropServices.DispId(9)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        get;[global::System.Runtime.InteropServices.DispId(9)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        set; }
        
        /// <summary>
        /// This shares Width's marshalling, under DispId 10.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(10)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        double Height { [global::System.Runtime.InteropServices.DispId(10)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        get;[global::System.Runtime.InteropServices.DispId(10)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_DISTANCE")]
        set; }
        
        /// <summary>
        /// A by-value double tagged ACAD_NOUNITS like LinetypeScale, with a lowercase name that
        /// does not affect vtable calls.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_NOUNITS")]
        double scale { [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_NOUNITS")]
        get;[global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        [param: global::System.Runtime.InteropServices.ComAliasName("AutoCAD.ACAD_NOUNITS")]
        set; }
        
        /// <summary>
        /// Read-only BSTR, so a fresh managed copy is returned on each read.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(11)]
        string Name { [global::System.Runtime.InteropServices.DispId(11)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get; }
        
        /// <summary>
        /// Read-only BSTR like Name, with no setter slot declared.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(12)]
        string Path { [global::System.Runtime.InteropServices.DispId(12)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        get; }
        
        /// <summary>
        /// A VARIANT_BOOL property with getter and setter under DispId 13.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(13)]
        bool ShowClipped { [global::System.Runtime.InteropServices.DispId(13)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get;[global::System.Runtime.InteropServices.DispId(13)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        set; }
        
        /// <summary>
        /// This occupies the last vtable slot, so any member added to this interface must go below
        /// it to keep earlier slots in place.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        bool Locked { [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        get;[global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: global::System.Runtime.InteropServices.In()]
        set; }
    }
}
