// Stand-in for AutoCAD (the CAD host), not a rebuild: see README, "Stand-ins".
// Points, numbers and the plane geometry the entities share.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.InteropServices;

namespace AcadStub
{
    static class Geo
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        /// <summary>The numbers of a point or vertex array (Double(), Object() of numbers, ...).</summary>
        internal static double[] Nums(object array)
        {
            if (array is IEnumerable items && !(array is string))
                return items.Cast<object>().Select(v => Convert.ToDouble(v, Inv)).ToArray();
            throw Err.Invalid();
        }

        /// <summary>A point as X, Y, Z; a two-value point gets Z = 0.</summary>
        internal static double[] Pt(object point)
        {
            var n = Nums(point);
            if (n.Length < 2 || n.Length > 3) throw Err.Invalid();
            return new[] { n[0], n[1], n.Length > 2 ? n[2] : 0 };
        }

        /// <summary>"x,y" or "x,y,z", or null when the text is not a point.</summary>
        internal static double[] ParsePoint(string text)
        {
            var parts = (text ?? "").Split(',');
            if (parts.Length < 2 || parts.Length > 3) return null;
            var p = new double[3];
            for (int i = 0; i < parts.Length; i++)
                if (!double.TryParse(parts[i].Trim(), NumberStyles.Float, Inv, out p[i])) return null;
            return p;
        }

        internal static double Num(string text) => double.Parse(text.Trim(), NumberStyles.Float, Inv);

        /// <summary>A number rounded to 6 places, without a minus on zero.</summary>
        internal static string F(double v)
        {
            v = Math.Round(v, 6);
            return (v == 0 ? 0 : v).ToString("0.######", Inv);
        }

        /// <summary>"x,y", or "x,y,z" when Z is not 0 or always3 is set.</summary>
        internal static string P(double[] p, bool always3 = false) =>
            F(p[0]) + "," + F(p[1]) + (always3 || p[2] != 0 ? "," + F(p[2]) : "");

        internal static double[] Copy(double[] p) => (double[])p.Clone();

        internal static double Dist(double[] a, double[] b) =>
            Math.Sqrt((a[0] - b[0]) * (a[0] - b[0]) + (a[1] - b[1]) * (a[1] - b[1]) + (a[2] - b[2]) * (a[2] - b[2]));

        internal static double Dist2D(double[] a, double x, double y) => Math.Sqrt((a[0] - x) * (a[0] - x) + (a[1] - y) * (a[1] - y));

        /// <summary>Distance in plan from (x, y) to the segment a-b.</summary>
        internal static double SegDist(double[] a, double[] b, double x, double y)
        {
            double dx = b[0] - a[0], dy = b[1] - a[1], len2 = dx * dx + dy * dy;
            double t = len2 == 0 ? 0 : Math.Max(0, Math.Min(1, ((x - a[0]) * dx + (y - a[1]) * dy) / len2));
            return Dist2D(new[] { a[0] + t * dx, a[1] + t * dy, 0 }, x, y);
        }

        /// <summary>Shoelace area in plan, always positive.</summary>
        internal static double Area(IList<double[]> v)
        {
            double s = 0;
            for (int i = 0; i < v.Count; i++)
            {
                var a = v[i]; var b = v[(i + 1) % v.Count];
                s += a[0] * b[1] - b[0] * a[1];
            }
            return Math.Abs(s) / 2;
        }

        /// <summary>Area of a plane polygon in space (Newell's method).</summary>
        internal static double Area3D(IList<double[]> v)
        {
            double nx = 0, ny = 0, nz = 0;
            for (int i = 0; i < v.Count; i++)
            {
                var a = v[i]; var b = v[(i + 1) % v.Count];
                nx += (a[1] - b[1]) * (a[2] + b[2]);
                ny += (a[2] - b[2]) * (a[0] + b[0]);
                nz += (a[0] - b[0]) * (a[1] + b[1]);
            }
            return Math.Sqrt(nx * nx + ny * ny + nz * nz) / 2;
        }

        /// <summary>Whether (x, y) lies inside the polygon in plan (ray casting).</summary>
        internal static bool Inside(IList<double[]> v, double x, double y)
        {
            bool inside = false;
            for (int i = 0, j = v.Count - 1; i < v.Count; j = i++)
                if ((v[i][1] > y) != (v[j][1] > y) &&
                    x < (v[j][0] - v[i][0]) * (y - v[i][1]) / (v[j][1] - v[i][1]) + v[i][0])
                    inside = !inside;
            return inside;
        }

        /// <summary>Angle in 0..2π.</summary>
        internal static double Norm(double a)
        {
            a %= 2 * Math.PI;
            return a < 0 ? a + 2 * Math.PI : a;
        }

        /// <summary>The smallest box around the points: { min, max }.</summary>
        internal static double[][] Box(IEnumerable<double[]> points)
        {
            double[] min = null, max = null;
            foreach (var p in points)
            {
                if (min == null) { min = Copy(p); max = Copy(p); continue; }
                for (int i = 0; i < 3; i++) { min[i] = Math.Min(min[i], p[i]); max[i] = Math.Max(max[i], p[i]); }
            }
            return new[] { min, max };
        }
    }

    /// <summary>The errors the host raises; the VB runtime shows them as Err with a number.</summary>
    static class Err
    {
        const int DispException = unchecked((int)0x80020009);
        internal static COMException Cancel() => new COMException("User input was cancelled", DispException);
        internal static COMException Keyword() => new COMException("User input is a keyword", DispException);
        internal static COMException Invalid() => new COMException("Invalid argument", DispException);
        internal static COMException NotFound(string key) => new COMException("Key not found: " + key, DispException);
        internal static COMException Erased() => new COMException("Object was erased", DispException);
    }
}
