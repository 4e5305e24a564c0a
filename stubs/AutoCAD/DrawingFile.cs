// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Loads the drawing file named by ACAD_DRAWING: one entity per line, "TYPE|key=value|...".
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace AcadStub
{
    /// <summary>The key=value fields of one line.</summary>
    class Fields
    {
        readonly Dictionary<string, string> map = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        internal Fields(IEnumerable<string> parts)
        {
            foreach (var part in parts)
            {
                int eq = part.IndexOf('=');
                if (eq < 0) throw new FormatException("field without '=': " + part);
                map[part.Substring(0, eq).Trim()] = part.Substring(eq + 1);
            }
        }

        internal string Get(string key, string fallback = null) => map.TryGetValue(key, out var v) ? v : fallback;
        internal double Num(string key, double fallback = 0) => Get(key) is string v ? Geo.Num(v) : fallback;
        internal double[] Pt(string key) =>
            Geo.ParsePoint(Get(key) ?? throw new FormatException("missing " + key)) ?? throw new FormatException("bad point in " + key);
        internal List<double[]> Pts(string key) =>
            (Get(key) ?? throw new FormatException("missing " + key)).Split(';')
                .Select(s => Geo.ParsePoint(s) ?? throw new FormatException("bad point in " + key)).ToList();
    }

    static class DrawingFile
    {
        static Entity Create(string type)
        {
            switch (type.ToUpperInvariant())
            {
                case "LINE": return new Line();
                case "LWPOLYLINE": return new LWPolyline();
                case "POLYLINE": return new Polyline();
                case "3DPOLY": return new Polyline3D();
                case "ARC": return new Arc();
                case "CIRCLE": return new Circle();
                case "TEXT": return new Text();
                case "ATTDEF": return new AttributeDefinition();
                case "INSERT": return new BlockReference();
                default: return null;
            }
        }

        /// <summary>Entities go to model space, or with block=NAME into that block (base point 0,0,0).
        /// Layers, styles and blocks they name are created; entities without a handle get the next
        /// one after the highest hexadecimal handle given.</summary>
        internal static void Load(Document doc, string path)
        {
            var lines = File.ReadAllLines(path);
            var loaded = new List<Entity>();
            for (int n = 0; n < lines.Length; n++)
            {
                if (lines[n].Trim() == "" || lines[n].TrimStart().StartsWith("#")) continue;
                try
                {
                    var parts = lines[n].Split('|');
                    var e = Create(parts[0].Trim()) ?? throw new FormatException("unknown type " + parts[0]);
                    var f = new Fields(parts.Skip(1));
                    e.Doc = doc;
                    e.Read(f);
                    e.ReadCommon(f);
                    if (e is BlockReference r) r.BlockName = doc.BlockTable.Get(r.BlockName, new double[3]).BlockName;
                    e.Owner = f.Get("block") is string b ? doc.BlockTable.Get(b, new double[3]) : (Block)doc.Space;
                    e.Owner.Items.Add(e);
                    loaded.Add(e);
                }
                catch (Exception x) when (x is FormatException || x is System.Runtime.InteropServices.COMException)
                {
                    throw new FormatException(path + "(" + (n + 1) + "): " + x.Message, x);
                }
            }
            foreach (var e in loaded)
                if (int.TryParse(e.Handle, NumberStyles.HexNumber, CultureInfo.InvariantCulture, out int h))
                    doc.LastHandle = Math.Max(doc.LastHandle, h);
            foreach (var e in loaded.Where(e => string.IsNullOrEmpty(e.Handle))) e.Handle = doc.NewHandle();
        }
    }
}
