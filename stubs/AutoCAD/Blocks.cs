// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Block definitions and model space (itself a block). New entities take the active layer and,
// for text, the active text style.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AutoCAD;

namespace AcadStub
{
    public class Block : AcadBlock
    {
        internal Document Doc;
        internal string BlockName;
        internal double[] Origin = new double[3];
        internal readonly List<Entity> Items = new List<Entity>();

        internal T New<T>() where T : Entity, new()
        {
            var e = new T { Doc = Doc, LayerName = Doc.CurrentLayer.Name };
            if (e is Text t) t.Style = Doc.CurrentStyle.Name;
            return e;
        }

        /// <summary>Adds the entity to this block, gives it a handle and prints it.</summary>
        internal T Append<T>(T e) where T : Entity
        {
            e.Handle = Doc.NewHandle();
            e.Owner = this;
            Items.Add(e);
            Io.Print("+ " + e.Format());
            return e;
        }

        /// <summary>
        /// Every entity is stored and printed as it is given. Unlike AutoCAD, nothing is drawn or
        /// regenerated on screen. The new line is not checked for zero length.
        /// </summary>
        public AcadLine AddLine(object StartPoint, object EndPoint)
        {
            var line = New<Line>();
            line.P1 = Geo.Pt(StartPoint);
            line.P2 = Geo.Pt(EndPoint);
            return Append(line);
        }

        public AcadCircle AddCircle(object Center, double Radius)
        {
            var circle = New<Circle>();
            circle.C = Geo.Pt(Center);
            circle.R = Radius;
            return Append(circle);
        }

        public object AddAttribute(double Height, AcAttributeMode Mode, string Prompt, object InsertionPoint, string Tag, string Value)
        {
            var a = New<AttributeDefinition>();
            a.H = Height;
            a.At = Geo.Pt(InsertionPoint);
            a.AlignAt = Geo.Copy(a.At);
            a.Tag = Tag ?? "";
            a.Str = Value ?? "";
            return Append(a);
        }
    }

    public class ModelSpace : Block, AcadModelSpace
    {
        public AcadEntity Item(object Index)
        {
            int i = Convert.ToInt32(Index);
            if (i < 0 || i >= Items.Count) throw Err.Invalid();
            return Items[i];
        }

        public int Count => Items.Count;

        public Acad3DPolyline Add3DPoly(object PointsArray) => AddPoly(New<Polyline3D>(), PointsArray);
        public AcadLWPolyline AddLightWeightPolyline(object VerticesList) => AddPoly(New<LWPolyline>(), VerticesList);
        public AcadPolyline AddPolyline(object VerticesList) => AddPoly(New<Polyline>(), VerticesList);

        T AddPoly<T>(T poly, object coordinates) where T : Poly
        {
            poly.V = poly.Vertices(Geo.Nums(coordinates));
            return Append(poly);
        }

        public AcadArc AddArc(object Center, double Radius, double StartAngle, double EndAngle)
        {
            var arc = New<Arc>();
            arc.C = Geo.Pt(Center);
            arc.R = Radius;
            arc.A0 = Geo.Norm(StartAngle);
            arc.A1 = Geo.Norm(EndAngle);
            return Append(arc);
        }

        public AcadText AddText(string TextString, object InsertionPoint, double Height)
        {
            var text = New<Text>();
            text.Str = TextString ?? "";
            text.At = Geo.Pt(InsertionPoint);
            text.H = Height;
            return Append(text);
        }

        /// <summary>An unknown block name fails. Scale and rotation are not kept (the program inserts at 1, 1, 1, 0).</summary>
        public AcadBlockReference InsertBlock(object InsertionPoint, string Name, double Xscale, double Yscale, double Zscale, double Rotation, object Password = null)
        {
            // Name is only looked up among the block definitions already in the drawing. AutoCAD
            // also accepts a drawing file path here and inserts that file as a block.
            var def = Doc.BlockTable.Find(Name) ?? throw new COMException("File not found: " + Name);
            var r = New<BlockReference>();
            r.BlockName = def.BlockName;
            r.At = Geo.Pt(InsertionPoint);
            r.Attribs = def.Items.OfType<AttributeDefinition>()
                .Select(a => new AttributeReference { Owner = r, Tag = a.Tag, Value = a.Str }).ToList();
            return Append(r);
        }

        /// <summary>The program draws no hatches.</summary>
        public AcadHatch AddHatch(int PatternType, string PatternName, bool Associativity, object HatchObjectType = null) =>
            throw new NotSupportedException("AddHatch");
    }

    public class Blocks : AcadBlocks
    {
        internal Document Doc;
        internal readonly List<Block> List = new List<Block>();

        internal Block Find(string name) =>
            List.FirstOrDefault(b => string.Equals(b.BlockName, name, StringComparison.OrdinalIgnoreCase));

        internal Block Get(string name, double[] origin)
        {
            if (string.IsNullOrEmpty(name)) throw Err.Invalid();
            var block = Find(name);
            if (block == null) List.Add(block = new Block { Doc = Doc, BlockName = name, Origin = origin });
            return block;
        }

        /// <summary>The existing block when the name is taken.</summary>
        public AcadBlock Add(object InsertionPoint, string Name) => Get(Name, Geo.Pt(InsertionPoint));
    }
}
