// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// The drawing's entities. Each one prints its line (README, drawing format) when a setter changes it.
using System;
using System.Collections.Generic;
using System.Linq;
using AutoCAD;

namespace AcadStub
{
    public abstract class Entity : AcadEntity
    {
        internal Document Doc;
        internal Block Owner;   // set while the entity is in the drawing
        internal bool Erased;
        internal string LayerName = "0";
        internal int Color = 256;
        internal string LineType = "ByLayer";
        internal int LineWeight = -1;

        /// <summary>The type in the drawing format.</summary>
        internal abstract string Type { get; }
        /// <summary>The entity type a group-0 selection filter compares.</summary>
        internal virtual string DxfName => Type;
        public abstract string ObjectName { get; }
        public string Handle { get; internal set; }

        public string Layer
        {
            get => LayerName;
            set { LayerName = Doc.LayerTable.Find(value)?.Name ?? throw Err.NotFound(value); Changed(); }
        }
        public ACAD_COLOR color { get => (ACAD_COLOR)Color; set { Color = (int)value; Changed(); } }
        /// <summary>
        /// Any name is accepted in this stub. AutoCAD rejects a linetype that is not loaded in the
        /// drawing.
        /// </summary>
        public string Linetype { get => LineType; set { LineType = value; Changed(); } }
        public ACAD_LWEIGHT Lineweight { get => (ACAD_LWEIGHT)LineWeight; set { LineWeight = (int)value; Changed(); } }

        public void GetBoundingBox(ref object MinPoint, ref object MaxPoint)
        {
            var box = Box();
            MinPoint = box[0];
            MaxPoint = box[1];
        }

        /// <summary>Nothing to redraw here.</summary>
        public void Update() { }

        public void Delete()
        {
            if (Owner == null) throw Err.Erased();
            var line = Format();
            Owner.Items.Remove(this);
            Owner = null;
            Erased = true;
            Io.Print("- " + line);
        }

        internal abstract double[][] Box();
        /// <summary>Distance in plan from a picked point.</summary>
        internal abstract double Distance(double x, double y);
        internal abstract void Write(List<string> fields);
        internal abstract void Read(Fields f);
        internal abstract void Move(double[] d);
        protected virtual void CopyArrays() { }

        internal Entity Copy()
        {
            var c = (Entity)MemberwiseClone();
            c.Handle = null;
            c.Owner = null;
            c.Erased = false;
            c.CopyArrays();
            return c;
        }

        internal void Changed()
        {
            if (Erased) throw Err.Erased();
            if (Owner != null) Io.Print("~ " + Format());
        }

        /// <summary>The entity in the drawing format; defaults are left out.</summary>
        internal string Format()
        {
            var f = new List<string> { Type };
            Write(f);
            f.Add("layer=" + LayerName);
            if (Color != 256) f.Add("color=" + Color);
            if (!LineType.Equals("ByLayer", StringComparison.OrdinalIgnoreCase)) f.Add("linetype=" + LineType);
            if (LineWeight != -1) f.Add("lineweight=" + LineWeight);
            f.Add("handle=" + Handle);
            if (Owner != null && !(Owner is ModelSpace)) f.Add("block=" + Owner.BlockName);
            return string.Join("|", f);
        }

        internal void ReadCommon(Fields f)
        {
            LayerName = Doc.LayerTable.Get(f.Get("layer", "0")).Name;
            Color = (int)f.Num("color", 256);
            LineType = f.Get("linetype", "ByLayer");
            LineWeight = (int)f.Num("lineweight", -1);
            Handle = f.Get("handle");
        }

        protected static void Shift(double[] p, double[] d, int dims = 3)
        {
            for (int i = 0; i < dims; i++) p[i] += d[i];
        }
    }

    public class Line : Entity, AcadLine
    {
        internal double[] P1 = new double[3], P2 = new double[3];
        internal override string Type => "LINE";
        public override string ObjectName => "AcDbLine";
        public object StartPoint { get => Geo.Copy(P1); set { P1 = Geo.Pt(value); Changed(); } }
        public object EndPoint { get => Geo.Copy(P2); set { P2 = Geo.Pt(value); Changed(); } }
        public double Length => Geo.Dist(P1, P2);

        internal override double[][] Box() => Geo.Box(new[] { P1, P2 });
        internal override double Distance(double x, double y) => Geo.SegDist(P1, P2, x, y);
        internal override void Write(List<string> f) { f.Add("from=" + Geo.P(P1)); f.Add("to=" + Geo.P(P2)); }
        internal override void Read(Fields f) { P1 = f.Pt("from"); P2 = f.Pt("to"); }
        internal override void Move(double[] d) { Shift(P1, d); Shift(P2, d); }
        protected override void CopyArrays() { P1 = Geo.Copy(P1); P2 = Geo.Copy(P2); }
    }

    /// <summary>A polyline: vertices always held as X, Y, Z; Coordinates gives Dim values each.</summary>
    public abstract class Poly : Entity
    {
        internal List<double[]> V = new List<double[]>();
        internal bool IsClosed;
        internal abstract int Dim { get; }

        public object Coordinates
        {
            get => V.SelectMany(p => p.Take(Dim)).ToArray();
            set { V = Vertices(Geo.Nums(value)); Changed(); }
        }
        public bool Closed { get => IsClosed; set { IsClosed = value; Changed(); } }
        /// <summary>The closing segment counts when the polyline is closed.</summary>
        public double Length => Segments().Sum(s => Geo.Dist(s[0], s[1]));
        /// <summary>Plan area, as if closed.</summary>
        public double Area => Geo.Area(V);

        /// <summary>At least two vertices, as the host requires.</summary>
        internal List<double[]> Vertices(double[] n)
        {
            if (n.Length % Dim != 0 || n.Length < 2 * Dim) throw Err.Invalid();
            var list = new List<double[]>();
            for (int i = 0; i < n.Length; i += Dim) list.Add(new[] { n[i], n[i + 1], Dim == 3 ? n[i + 2] : 0 });
            return list;
        }

        IEnumerable<double[][]> Segments()
        {
            for (int i = 0; i + 1 < V.Count; i++) yield return new[] { V[i], V[i + 1] };
            if (IsClosed && V.Count > 1) yield return new[] { V[V.Count - 1], V[0] };
        }

        internal override double[][] Box() => Geo.Box(V);
        internal override double Distance(double x, double y) =>
            V.Count == 1 ? Geo.Dist2D(V[0], x, y) : Segments().Min(s => Geo.SegDist(s[0], s[1], x, y));
        internal override void Write(List<string> f)
        {
            f.Add("pts=" + string.Join(";", V.Select(p => Geo.P(p, Dim == 3))));
            if (IsClosed) f.Add("closed=1");
        }
        internal override void Read(Fields f)
        {
            V = f.Pts("pts");
            if (Dim == 2) V.ForEach(p => p[2] = 0);
            IsClosed = f.Get("closed") == "1";
        }
        internal override void Move(double[] d) => V.ForEach(p => Shift(p, d, Dim));
        protected override void CopyArrays() => V = V.Select(Geo.Copy).ToList();
    }

    public class LWPolyline : Poly, AcadLWPolyline
    {
        internal override int Dim => 2;
        internal override string Type => "LWPOLYLINE";
        public override string ObjectName => "AcDbPolyline";

        public void AddVertex(int Index, object Point)
        {
            if (Index < 0 || Index > V.Count) throw Err.Invalid();
            var p = Geo.Pt(Point);
            p[2] = 0;
            V.Insert(Index, p);
            Changed();
        }
    }

    public class Polyline : Poly, AcadPolyline
    {
        internal override int Dim => 3;
        internal override string Type => "POLYLINE";
        public override string ObjectName => "AcDb2dPolyline";
    }

    public class Polyline3D : Poly, Acad3DPolyline
    {
        internal override int Dim => 3;
        internal override string Type => "3DPOLY";
        internal override string DxfName => "POLYLINE";
        public override string ObjectName => "AcDb3dPolyline";

        public void AppendVertex(object Point)
        {
            V.Add(Geo.Pt(Point));
            Changed();
        }
    }

    public class Arc : Entity, AcadArc
    {
        internal double[] C = new double[3];
        internal double R, A0, A1;
        internal override string Type => "ARC";
        public override string ObjectName => "AcDbArc";
        public object Center { get => Geo.Copy(C); set { C = Geo.Pt(value); Changed(); } }
        public double Radius { get => R; set { R = value; Changed(); } }
        public double StartAngle { get => A0; set { A0 = Geo.Norm(value); Changed(); } }
        public double EndAngle { get => A1; set { A1 = Geo.Norm(value); Changed(); } }
        public object StartPoint => At(A0);
        public object EndPoint => At(A1);
        public double ArcLength => R * Sweep;

        double Sweep { get { var s = Geo.Norm(A1 - A0); return s == 0 ? 2 * Math.PI : s; } }
        bool Covers(double angle) => Geo.Norm(angle - A0) <= Sweep;
        double[] At(double a) => new[] { C[0] + R * Math.Cos(a), C[1] + R * Math.Sin(a), C[2] };

        internal override double[][] Box() =>
            Geo.Box(new[] { At(A0), At(A1) }.Concat(
                Enumerable.Range(0, 4).Select(k => k * Math.PI / 2).Where(Covers).Select(At)));
        internal override double Distance(double x, double y) =>
            Covers(Math.Atan2(y - C[1], x - C[0]))
                ? Math.Abs(Geo.Dist2D(C, x, y) - R)
                : Math.Min(Geo.Dist2D(At(A0), x, y), Geo.Dist2D(At(A1), x, y));
        internal override void Write(List<string> f)
        {
            f.Add("center=" + Geo.P(C)); f.Add("r=" + Geo.F(R));
            f.Add("start=" + Geo.F(A0)); f.Add("end=" + Geo.F(A1));
        }
        internal override void Read(Fields f)
        {
            C = f.Pt("center"); R = f.Num("r");
            A0 = Geo.Norm(f.Num("start")); A1 = Geo.Norm(f.Num("end"));
        }
        internal override void Move(double[] d) => Shift(C, d);
        protected override void CopyArrays() => C = Geo.Copy(C);
        /// <summary>Area between the arc and its chord.</summary>
        internal double SegmentArea => R * R / 2 * (Sweep - Math.Sin(Sweep));
    }

    public class Circle : Entity, AcadCircle
    {
        internal double[] C = new double[3];
        internal double R;
        internal override string Type => "CIRCLE";
        public override string ObjectName => "AcDbCircle";
        public object Center { get => Geo.Copy(C); set { C = Geo.Pt(value); Changed(); } }
        public double Circumference => 2 * Math.PI * R;

        internal override double[][] Box() =>
            new[] { new[] { C[0] - R, C[1] - R, C[2] }, new[] { C[0] + R, C[1] + R, C[2] } };
        internal override double Distance(double x, double y) => Math.Abs(Geo.Dist2D(C, x, y) - R);
        internal override void Write(List<string> f) { f.Add("center=" + Geo.P(C)); f.Add("r=" + Geo.F(R)); }
        internal override void Read(Fields f) { C = f.Pt("center"); R = f.Num("r"); }
        internal override void Move(double[] d) => Shift(C, d);
        protected override void CopyArrays() => C = Geo.Copy(C);
    }

    public class Text : Entity, AcadText
    {
        internal string Str = "", Style = "Standard";
        internal double H = 2.5, Rot, Thick;
        internal int Align;
        internal double[] At = new double[3], AlignAt = new double[3];
        internal override string Type => "TEXT";
        public override string ObjectName => "AcDbText";

        public string TextString { get => Str; set { Str = value ?? ""; Changed(); } }
        public string StyleName
        {
            get => Style;
            set { Style = Doc.StyleTable.Find(value)?.Name ?? throw Err.NotFound(value); Changed(); }
        }
        public double Height { get => H; set { H = value; Changed(); } }
        public double Rotation { get => Rot; set { Rot = value; Changed(); } }
        public double Thickness { get => Thick; set { Thick = value; Changed(); } }
        public AcAlignment Alignment { get => (AcAlignment)Align; set { Align = (int)value; Changed(); } }
        public object InsertionPoint { get => Geo.Copy(At); set { At = Geo.Pt(value); Changed(); } }
        /// <summary>Places the text when the alignment is not left.</summary>
        public object TextAlignmentPoint { get => Geo.Copy(AlignAt); set { AlignAt = Geo.Pt(value); Changed(); } }

        double[] Anchor => Align == 0 ? At : AlignAt;

        /// <summary>A box from the anchor, the height and the string: wide characters one height, others 0.6.</summary>
        internal override double[][] Box()
        {
            // The width is estimated from a per-character factor and the style's width factor.
            // AutoCAD measures the real glyphs of the font, so boxes from this stub can differ
            // from AutoCAD's, most of all for proportional fonts.
            double w = H * (Doc.StyleTable.Find(Style)?.Width ?? 1) * Str.Sum(c => c >= 0x2E80 ? 1.0 : 0.6);
            // Only alignments 1 and 4 shift the box, 4 also vertically by half the height. Every
            // other alignment, right-aligned included, is boxed as if left-aligned from its
            // anchor. AutoCAD measures the text where it is actually placed.
            double x0 = Align == 1 || Align == 4 ? -w / 2 : 0, y0 = Align == 4 ? -H / 2 : 0;
            double cos = Math.Cos(Rot), sin = Math.Sin(Rot);
            var a = Anchor;
            return Geo.Box(new[] { new[] { x0, y0 }, new[] { x0 + w, y0 }, new[] { x0 + w, y0 + H }, new[] { x0, y0 + H } }
                .Select(q => new[] { a[0] + q[0] * cos - q[1] * sin, a[1] + q[0] * sin + q[1] * cos, a[2] }));
        }
        /// <summary>
        /// Picking measures only to the anchor point, so a click on the far end of a long text
        /// counts as far away. AutoCAD picks text anywhere on its characters.
        /// </summary>
        internal override double Distance(double x, double y) => Geo.Dist2D(Anchor, x, y);
        internal override void Write(List<string> f)
        {
            f.Add("at=" + Geo.P(At)); f.Add("text=" + Str); f.Add("style=" + Style); f.Add("height=" + Geo.F(H));
            if (Rot != 0) f.Add("rotation=" + Geo.F(Rot));
            if (Thick != 0) f.Add("thickness=" + Geo.F(Thick));
            if (Align != 0) { f.Add("align=" + Align); f.Add("alignat=" + Geo.P(AlignAt)); }
        }
        internal override void Read(Fields f)
        {
            At = f.Pt("at"); Str = f.Get("text", "");
            Style = Doc.StyleTable.Get(f.Get("style", "Standard")).Name;
            H = f.Num("height", 2.5); Rot = f.Num("rotation"); Thick = f.Num("thickness");
            Align = (int)f.Num("align");
            AlignAt = f.Get("alignat") != null ? f.Pt("alignat") : Geo.Copy(At);
        }
        internal override void Move(double[] d) { Shift(At, d); Shift(AlignAt, d); }
        protected override void CopyArrays() { At = Geo.Copy(At); AlignAt = Geo.Copy(AlignAt); }
    }

    /// <summary>An attribute definition in a block: a text with a tag; its text is the default value.</summary>
    public class AttributeDefinition : Text
    {
        internal string Tag = "";
        internal override string Type => "ATTDEF";
        public override string ObjectName => "AcDbAttributeDefinition";
        internal override void Write(List<string> f) { f.Add("tag=" + Tag); base.Write(f); }
        internal override void Read(Fields f) { Tag = f.Get("tag", ""); base.Read(f); }
    }

    public class BlockReference : Entity, AcadBlockReference
    {
        internal string BlockName = "";
        internal double[] At = new double[3];
        internal List<AttributeReference> Attribs = new List<AttributeReference>();
        internal override string Type => "INSERT";
        public override string ObjectName => "AcDbBlockReference";
        /// <summary>
        /// Read-only in this stub. In AutoCAD the name can also be set, which points the reference
        /// at another block definition.
        /// </summary>
        public string Name => BlockName;
        public object InsertionPoint { get => Geo.Copy(At); set { At = Geo.Pt(value); Changed(); } }

        /// <summary>
        /// The attribute references here carry only a tag and a value, with no position, height,
        /// layer or handle. In AutoCAD each one is an entity of its own.
        /// </summary>
        public object GetAttributes() => Attribs.ToArray<object>();

        /// <summary>Copies of the block's entities (not its attribute definitions) at the insertion
        /// point, added to model space; the reference stays. Scale and rotation are not kept.</summary>
        public object Explode() =>
            Parts().Select(e => { var c = e.Copy(); c.Move(Offset); return (object)Doc.Space.Append(c); }).ToArray();

        IEnumerable<Entity> Parts() =>
            (Doc.BlockTable.Find(BlockName)?.Items ?? new List<Entity>()).Where(e => !(e is AttributeDefinition)).ToList();
        double[] Offset
        {
            get
            {
                var o = Doc.BlockTable.Find(BlockName)?.Origin ?? new double[3];
                return new[] { At[0] - o[0], At[1] - o[1], At[2] - o[2] };
            }
        }

        internal override double[][] Box()
        {
            var d = Offset;
            var corners = Parts().Select(e => e.Box()).Where(b => b[0] != null)
                .SelectMany(b => b).Select(p => new[] { p[0] + d[0], p[1] + d[1], p[2] + d[2] }).ToList();
            return corners.Count > 0 ? Geo.Box(corners) : new[] { Geo.Copy(At), Geo.Copy(At) };
        }
        /// <summary>
        /// A block reference is picked by distance to its insertion point alone. AutoCAD picks it
        /// on the geometry of its block.
        /// </summary>
        internal override double Distance(double x, double y) => Geo.Dist2D(At, x, y);
        internal override void Write(List<string> f)
        {
            f.Add("name=" + BlockName); f.Add("at=" + Geo.P(At));
            if (Attribs.Count > 0) f.Add("attribs=" + string.Join(";", Attribs.Select(a => a.Tag + "=" + a.Value)));
        }
        internal override void Read(Fields f)
        {
            BlockName = f.Get("name", ""); At = f.Pt("at");
            Attribs = (f.Get("attribs") ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(s => s.Split(new[] { '=' }, 2))
                .Select(kv => new AttributeReference { Owner = this, Tag = kv[0], Value = kv.Length > 1 ? kv[1] : "" }).ToList();
        }
        internal override void Move(double[] d) => Shift(At, d);
        protected override void CopyArrays()
        {
            At = Geo.Copy(At);
            Attribs = Attribs.Select(a => new AttributeReference { Owner = this, Tag = a.Tag, Value = a.Value }).ToList();
        }
    }

    /// <summary>An attribute of a block reference; a change prints the reference.</summary>
    public class AttributeReference
    {
        internal BlockReference Owner;
        internal string Tag, Value;
        public string TagString { get => Tag; set { Tag = value; Owner.Changed(); } }
        public string TextString { get => Value; set { Value = value; Owner.Changed(); } }
    }
}
