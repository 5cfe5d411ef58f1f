// Stand-in for AutoCAD's .NET API: one-line descriptions of a drawing's entities (for Entity.List and the host's listing).
using System;
using System.Globalization;
using System.Linq;
using System.Text;
using Autodesk.AutoCAD.Geometry;

namespace Autodesk.AutoCAD.DatabaseServices
{
    internal static class Describe
    {
        static string N(double d) => Math.Round(d, 6).ToString(CultureInfo.InvariantCulture);
        static string P(Point3d p) => "(" + N(p.X) + "," + N(p.Y) + "," + N(p.Z) + ")";
        internal static string Entity(Entity e)
        {
            var sb = new StringBuilder();
            sb.Append(e.GetRXClass().DxfName).Append(" #").Append(e.Handle).Append(" layer=").Append(e.Layer);
            if (!e.Color.IsByLayer) sb.Append(" color=").Append(e.Color.ColorNameForDisplay);
            switch (e)
            {
                case Line l: sb.Append(" from=").Append(P(l.StartPoint)).Append(" to=").Append(P(l.EndPoint)); break;
                case Circle c: sb.Append(" center=").Append(P(c.Center)).Append(" r=").Append(N(c.Radius)); break;
                case Arc a: sb.Append(" center=").Append(P(a.Center)).Append(" r=").Append(N(a.Radius)).Append(" angles=").Append(N(a.StartAngle * 180 / Math.PI)).Append("..").Append(N(a.EndAngle * 180 / Math.PI)); break;
                case Polyline p: sb.Append(p.Closed ? " closed" : "").Append(" pts=").Append(string.Join(" ", Enumerable.Range(0, p.NumberOfVertices).Select(i => P(p.GetPoint3dAt(i)) + (p.GetBulgeAt(i) != 0 ? "b" + N(p.GetBulgeAt(i)) : "")))); break;
                case Polyline2d p2: sb.Append(" pts=").Append(string.Join(" ", p2.Verts.Select(v => P(v.Position)))); break;
                case Polyline3d p3: sb.Append(" pts=").Append(string.Join(" ", p3.Verts.Select(v => P(v.Position)))); break;
                case AttributeReference ar: sb.Append(" tag=").Append(ar.Tag).Append(" text=\"").Append(ar.TextString).Append("\" at=").Append(P(ar.Position)); break;
                case AttributeDefinition ad: sb.Append(" tag=").Append(ad.Tag).Append(" default=\"").Append(ad.TextString).Append("\" at=").Append(P(ad.Position)); break;
                case DBText t: sb.Append(" text=\"").Append(t.TextString).Append("\" at=").Append(P(t.Position)).Append(" h=").Append(N(t.Height)); break;
                case MText m: sb.Append(" text=\"").Append(m.Contents).Append("\" at=").Append(P(m.Location)); break;
                case BlockReference b:
                    sb.Append(" block=").Append(b.Name).Append(" at=").Append(P(b.Position)).Append(" rot=").Append(N(b.Rotation * 180 / Math.PI))
                      .Append(" scale=").Append(N(b.ScaleFactors.X)).Append(",").Append(N(b.ScaleFactors.Y)).Append(",").Append(N(b.ScaleFactors.Z));
                    foreach (ObjectId id in b.AttributeCollection) { var a = (AttributeReference)e.Db.Objects[id.H]; sb.Append(" ").Append(a.Tag).Append("=\"").Append(a.TextString).Append("\""); }
                    break;
                case DBPoint pt: sb.Append(" at=").Append(P(pt.Position)); break;
                default: var x = e.ExtentsOrNull(); if (x != null) sb.Append(" extents=").Append(P(x.Value.MinPoint)).Append("-").Append(P(x.Value.MaxPoint)); break;
            }
            if (e.XDataItems.Count > 0) sb.Append(" xdata=").Append(string.Join("", e.XDataItems.Select(t => "(" + t.TypeCode + " " + Convert.ToString(t.Value, CultureInfo.InvariantCulture) + ")")));
            if (e.ExtDictH != 0) sb.Append(" extdict=").Append(string.Join(",", ((DBDictionary)e.Db.Objects[e.ExtDictH]).Select(d => d.Key)));
            return sb.ToString();
        }
    }
}
