// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// The one drawing: tables, model space, picking, and the few commands SendCommand carries out.
using System;
using System.Collections.Generic;
using System.Linq;
using AutoCAD;

namespace AcadStub
{
    public class Document : AcadDocument
    {
        internal CadApplication App;
        internal ModelSpace Space;
        internal Blocks BlockTable;
        internal Layers LayerTable;
        internal TextStyles StyleTable;
        internal SelectionSets Sets;
        internal Utility Util;
        internal Layer CurrentLayer;
        internal TextStyle CurrentStyle;
        internal int LastHandle;

        internal void Open(CadApplication app, string path)
        {
            App = app;
            LayerTable = new Layers();
            CurrentLayer = LayerTable.Get("0");
            StyleTable = new TextStyles();
            CurrentStyle = StyleTable.Get("Standard");
            BlockTable = new Blocks { Doc = this };
            Space = new ModelSpace();
            Space.Doc = this;
            Space.BlockName = "*Model_Space";
            Sets = new SelectionSets { Doc = this };
            Util = new Utility();
            Util.Doc = this;
            if (!string.IsNullOrEmpty(path)) DrawingFile.Load(this, path);
        }

        internal string NewHandle() => (++LastHandle).ToString("X");

        internal Entity FindHandle(string handle) =>
            Space.Items.Concat(BlockTable.List.SelectMany(b => b.Items))
                .FirstOrDefault(e => string.Equals(e.Handle, handle, StringComparison.OrdinalIgnoreCase));

        /// <summary>The model-space entity nearest to the point (first in drawing order on a tie),
        /// skipping layers that are off.</summary>
        internal Entity Nearest(double[] p, Func<Entity, bool> pass) =>
            Space.Items.Where(e => pass(e) && LayerTable.Find(e.LayerName).LayerOn)
                .OrderBy(e => e.Distance(p[0], p[1])).FirstOrDefault();

        public AcadModelSpace ModelSpace => Space;
        public AcadBlocks Blocks => BlockTable;
        public AcadLayers Layers => LayerTable;
        public AcadTextStyles TextStyles => StyleTable;
        public AcadLayer ActiveLayer { get => CurrentLayer; set => CurrentLayer = (Layer)value; }
        public AcadTextStyle ActiveTextStyle { get => CurrentStyle; set => CurrentStyle = (TextStyle)value; }
        public AcadSelectionSets SelectionSets => Sets;
        public AcadUtility Utility => Util;
        public long HWND => 0x20020;
        public IAcadApplication Application => App;

        /// <summary>Copies the entities into Owner (a block; model space when missing) and returns the copies.</summary>
        public object CopyObjects(object Objects, object Owner, ref object IdPairs)
        {
            var owner = Owner as Block ?? Space;
            if (!(Objects is Array array)) throw Err.Invalid();
            var sources = array.Cast<object>().Select(o => o as Entity ?? throw Err.Invalid()).ToList();
            return sources.Select(e => (object)owner.Append(e.Copy())).ToArray();
        }

        public event AcadDocument.BeginCommandEventHandler BeginCommand;
        public event AcadDocument.EndCommandEventHandler EndCommand;
        /// <summary>No LISP runs here, so this never fires.</summary>
        public event AcadDocument.BeginLispEventHandler BeginLisp { add { } remove { } }

        /// <summary>
        /// Prints "> command" and runs it. Space, CR and LF each end one input: the first is the
        /// command name, the following ones are its first answers (an empty one is Enter), and text
        /// after the last of them is left unentered. RECTANG, PLINE and -BOUNDARY are carried out,
        /// other commands are not. BeginCommand and EndCommand fire around every command.
        /// </summary>
        public void SendCommand(string Command)
        {
            var parts = (Command ?? "").Split(' ', '\r', '\n');
            Io.Print(("> " + string.Join(" ", parts.Where(s => s != ""))).TrimEnd());
            var name = parts[0].TrimStart('_', '.').ToUpperInvariant();
            if (parts.Length < 2 || name == "") return;
            Util.Answers = new Queue<string>(parts.Skip(1).Take(parts.Length - 2));
            BeginCommand?.Invoke(name);
            try
            {
                if (name == "RECTANG") Rectang();
                else if (name == "PLINE") Pline();
                else if (name == "-BOUNDARY") Boundary();
            }
            finally
            {
                Util.Answers = null;
                EndCommand?.Invoke(name);
            }
        }

        /// <summary>A point, or null for Enter or the end of input; other text is asked again.</summary>
        double[] CommandPoint(string prompt)
        {
            while (true)
            {
                var answer = Util.Ask(prompt);
                if (string.IsNullOrWhiteSpace(answer)) return null;
                var p = Geo.ParsePoint(answer);
                if (p != null) return p;
            }
        }

        void AddClosed(IEnumerable<double[]> points, bool closed = true)
        {
            var pl = Space.New<LWPolyline>();
            pl.V = points.Select(q => new[] { q[0], q[1], 0.0 }).ToList();
            pl.IsClosed = closed;
            Space.Append(pl);
        }

        /// <summary>Two corners make a closed rectangle.</summary>
        void Rectang()
        {
            var a = CommandPoint("Specify first corner point:");
            var b = a == null ? null : CommandPoint("Specify other corner point:");
            if (b != null) AddClosed(new[] { a, new[] { b[0], a[1] }, b, new[] { a[0], b[1] } });
        }

        /// <summary>Points until Enter; C closes (after three points).</summary>
        void Pline()
        {
            var first = CommandPoint("Specify start point:");
            if (first == null) return;
            var points = new List<double[]> { first };
            bool closed = false;
            while (true)
            {
                var answer = Util.Ask("Specify next point or [Close]:");
                if (string.IsNullOrWhiteSpace(answer)) break;
                if (answer.Trim().Equals("C", StringComparison.OrdinalIgnoreCase) && points.Count > 2) { closed = true; break; }
                var p = Geo.ParsePoint(answer);
                if (p != null) points.Add(p);
            }
            if (points.Count > 1) AddClosed(points, closed);
        }

        /// <summary>For each point until Enter: a closed copy of the smallest closed 2D polyline around it.</summary>
        void Boundary()
        {
            double[] p;
            while ((p = CommandPoint("Pick internal point:")) != null)
            {
                var around = Space.Items.OfType<Poly>()
                    .Where(e => e.IsClosed && !(e is Polyline3D) && e.V.Count > 2 && Geo.Inside(e.V, p[0], p[1]))
                    .OrderBy(e => e.Area).FirstOrDefault();
                if (around == null) Io.Print("? Valid boundary not found.");
                else AddClosed(around.V);
            }
        }
    }
}
