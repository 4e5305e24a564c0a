// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Layers and text styles. Names compare without regard to case.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using AutoCAD;

namespace AcadStub
{
    public class Layer : AcadLayer
    {
        public string Name { get; internal set; }
        /// <summary>Entities on a layer that is off cannot be picked by a point.</summary>
        public bool LayerOn { get; set; } = true;
        public bool Lock { get; set; }
    }

    [DefaultMember("Item")]
    public class Layers : AcadLayers
    {
        internal readonly List<Layer> List = new List<Layer>();

        internal Layer Find(string name) =>
            List.FirstOrDefault(l => string.Equals(l.Name, name, StringComparison.OrdinalIgnoreCase));

        internal Layer Get(string name)
        {
            if (string.IsNullOrEmpty(name)) throw Err.Invalid();
            var layer = Find(name);
            if (layer == null) List.Add(layer = new Layer { Name = name });
            return layer;
        }

        /// <summary>A position or a name.</summary>
        public AcadLayer Item(object Index)
        {
            if (Index is string name) return Find(name) ?? throw Err.NotFound(name);
            int i = Convert.ToInt32(Index);
            if (i < 0 || i >= List.Count) throw Err.Invalid();
            return List[i];
        }

        public int Count => List.Count;
        /// <summary>The existing layer when the name is taken.</summary>
        public AcadLayer Add(string Name) => Get(Name);
        public IEnumerator GetEnumerator() => List.ToList().GetEnumerator();
    }

    public class TextStyle : AcadTextStyle
    {
        string face = "";
        bool bold, italic;
        int charset, pitch;

        public string Name { get; internal set; }
        /// <summary>Width factor; it widens the text's bounding box.</summary>
        public double Width { get; set; } = 1;
        public double ObliqueAngle { get; set; }

        public void SetFont(string Typeface, bool Bold, bool Italic, int Charset, int PitchAndFamily)
        {
            face = Typeface ?? ""; bold = Bold; italic = Italic; charset = Charset; pitch = PitchAndFamily;
        }

        public void GetFont(ref string Typeface, ref bool Bold, ref bool Italic, ref int Charset, ref int PitchAndFamily)
        {
            Typeface = face; Bold = bold; Italic = italic; Charset = charset; PitchAndFamily = pitch;
        }
    }

    public class TextStyles : AcadTextStyles
    {
        internal readonly List<TextStyle> List = new List<TextStyle>();

        internal TextStyle Find(string name) =>
            List.FirstOrDefault(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));

        internal TextStyle Get(string name)
        {
            if (string.IsNullOrEmpty(name)) throw Err.Invalid();
            var style = Find(name);
            if (style == null) List.Add(style = new TextStyle { Name = name });
            return style;
        }

        /// <summary>The existing style when the name is taken.</summary>
        public AcadTextStyle Add(string Name) => Get(Name);
    }
}
