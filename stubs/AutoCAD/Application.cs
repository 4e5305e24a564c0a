// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// The application the VB runtime's CreateObject("AutoCAD.Application.19") finds by its ProgId.
// Creating it loads the drawing named by the environment variable ACAD_DRAWING (none: empty drawing).
using System;
using System.Runtime.InteropServices;
using AutoCAD;

namespace AcadStub
{
    [ProgId("AutoCAD.Application.19")]
    public class CadApplication : AcadApplication
    {
        readonly Document doc;

        public CadApplication()
        {
            doc = new Document();
            doc.Open(this, Environment.GetEnvironmentVariable("ACAD_DRAWING"));
        }

        public AcadDocument ActiveDocument => doc;
        public int HWND32 => 0x20010;
        public AcadApplication Application => this;
        public AcadMenuGroups MenuGroups => null;
        public AcadMenuBar MenuBar => null;

        /// <summary>Only Visual LISP ("VL.Application.16").</summary>
        public object GetInterfaceObject(string ProgID) =>
            ProgID == "VL.Application.16" ? new VlApplication(doc) : throw new COMException("Problem in loading application: " + ProgID);
    }
}
