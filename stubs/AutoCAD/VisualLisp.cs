// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Visual LISP as the program reaches it, late-bound:
// GetInterfaceObject("VL.Application.16").ActiveDocument.Functions.Item(name).funcall(args).
using System;
using System.Reflection;
using System.Runtime.InteropServices;

namespace AcadStub
{
    public class VlApplication
    {
        internal VlApplication(Document doc) { ActiveDocument = new VlDocument(doc); }
        public VlDocument ActiveDocument { get; }
    }

    public class VlDocument
    {
        internal VlDocument(Document doc) { Functions = new VlFunctions(doc); }
        public VlFunctions Functions { get; }
    }

    [DefaultMember("Item")]
    public class VlFunctions
    {
        readonly Document doc;
        internal VlFunctions(Document doc) { this.doc = doc; }
        public VlFunction Item(object Name) => new VlFunction(doc, Convert.ToString(Name));
    }

    /// <summary>vl-load-com, handent (handle to entity) and vlax-curve-getArea.</summary>
    public class VlFunction
    {
        readonly Document doc;
        readonly string name;
        internal VlFunction(Document doc, string name) { this.doc = doc; this.name = name; }

        public object funcall(params object[] args)
        {
            switch (name.ToLowerInvariant())
            {
                case "vl-load-com": return null;
                case "handent": return doc.FindHandle(Convert.ToString(args[0]));
                case "vlax-curve-getarea": return CurveArea(args[0]);
                default: throw new COMException("no function definition: " + name.ToUpperInvariant());
            }
        }

        /// <summary>The area a closed curve encloses; a 3D polyline's in its own plane (Newell's method).</summary>
        static double CurveArea(object curve)
        {
            if (curve is Polyline3D p3) return Geo.Area3D(p3.V);
            if (curve is Poly p) return Geo.Area(p.V);
            if (curve is Circle c) return Math.PI * c.R * c.R;
            if (curve is Arc a) return a.SegmentArea;
            if (curve is Line) return 0;
            throw new COMException("bad argument type: curvep");
        }
    }
}
