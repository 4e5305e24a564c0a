// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Selection sets. The user's selection is one line of input: empty (nothing), ALL, or points
// "x,y;x,y" each picking the nearest entity that passes the filter.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AutoCAD;

namespace AcadStub
{
    public class SelectionSets : AcadSelectionSets
    {
        internal Document Doc;
        internal readonly List<SelectionSet> List = new List<SelectionSet>();

        public AcadSelectionSet Add(string Name)
        {
            if (List.Any(s => string.Equals(s.SetName, Name, StringComparison.OrdinalIgnoreCase)))
                throw new COMException("Duplicate record name: " + Name);
            var set = new SelectionSet();
            set.Doc = Doc;
            set.SetName = Name;
            List.Add(set);
            return set;
        }

        public IEnumerator GetEnumerator() => List.ToList().GetEnumerator();
    }

    public class SelectionSet : AcadSelectionSet
    {
        internal Document Doc;
        internal string SetName;
        internal readonly List<Entity> Items = new List<Entity>();

        public AcadEntity Item(object Index)
        {
            int i = Convert.ToInt32(Index);
            if (i < 0 || i >= Items.Count) throw Err.Invalid();
            return Items[i];
        }

        public int Count => Items.Count;
        public string Name => SetName;
        public IEnumerator GetEnumerator() => Items.ToList().GetEnumerator();

        /// <summary>Deletes the entities from the drawing and empties the set.</summary>
        public void Erase()
        {
            foreach (var e in Items.Where(e => e.Owner != null).ToList()) e.Delete();
            Items.Clear();
        }

        public void AddItems(object pSelSet) => Entities(pSelSet).ForEach(Add);
        /// <summary>Takes an array of entities, as the host does; anything else is an invalid argument.</summary>
        public void RemoveItems(object Objects) => Entities(Objects).ForEach(e => Items.Remove(e));
        public void Clear() => Items.Clear();
        /// <summary>Removes the set from the document's selection sets.</summary>
        public void Delete() => Doc.Sets.List.Remove(this);

        /// <summary>Only acSelectionSetAll: every entity that passes the filter, without asking.</summary>
        public void Select(AcSelect Mode, object Point1 = null, object Point2 = null, object FilterType = null, object FilterData = null)
        {
            if (Mode != AcSelect.acSelectionSetAll) throw Err.Invalid();
            var pass = Filter(FilterType, FilterData);
            Doc.Space.Items.Where(pass).ToList().ForEach(Add);
        }

        public void SelectOnScreen(object FilterType = null, object FilterData = null)
        {
            var pass = Filter(FilterType, FilterData);
            while (true)
            {
                var answer = Doc.Util.Ask("Select objects:");
                if (string.IsNullOrWhiteSpace(answer)) return;
                if (answer.Trim().Equals("ALL", StringComparison.OrdinalIgnoreCase))
                {
                    Doc.Space.Items.Where(pass).ToList().ForEach(Add);
                    return;
                }
                var points = answer.Split(';').Select(Geo.ParsePoint).ToList();
                if (points.Any(p => p == null)) continue;   // not a selection: asked again
                foreach (var p in points)
                {
                    var e = Doc.Nearest(p, pass);
                    if (e != null) Add(e);
                }
                return;
            }
        }

        void Add(Entity e)
        {
            if (!Items.Contains(e)) Items.Add(e);
        }

        static List<Entity> Entities(object objects)
        {
            if (!(objects is Array array)) throw Err.Invalid();
            return array.Cast<object>().Select(o => o as Entity ?? throw Err.Invalid()).ToList();
        }

        /// <summary>DXF group codes with their data: 0 entity type (LINE, TEXT, INSERT, ...), 8 layer;
        /// other codes are not checked.</summary>
        static Func<Entity, bool> Filter(object types, object data)
        {
            if (!(types is Array codes) || !(data is Array values)) return e => true;
            var pairs = codes.Cast<object>().Zip(values.Cast<object>(), (c, v) => new { Code = Convert.ToInt32(c), Value = Convert.ToString(v) }).ToList();
            return e => pairs.All(p =>
                p.Code == 0 ? string.Equals(e.DxfName, p.Value, StringComparison.OrdinalIgnoreCase) :
                p.Code == 8 ? string.Equals(e.LayerName, p.Value, StringComparison.OrdinalIgnoreCase) : true);
        }
    }
}
