// Stand-in for AutoCAD's .NET API: the entities of Autodesk.AutoCAD.DatabaseServices (geometry done for real on line and arc segments).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using Autodesk.AutoCAD.Colors;
using Transparency = Autodesk.AutoCAD.Colors.Transparency;
using EntityColor = Autodesk.AutoCAD.Colors.EntityColor;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using AcEx = Autodesk.AutoCAD.Runtime.Exception;

namespace Autodesk.AutoCAD.DatabaseServices
{
    public enum Intersect { OnBothOperands = 0, ExtendThis = 1, ExtendArgument = 2, ExtendBoth = 3 }
    public enum AttachmentPoint { TopLeft = 1, TopCenter = 2, TopRight = 3, MiddleLeft = 4, MiddleCenter = 5, MiddleRight = 6, BottomLeft = 7, BottomCenter = 8, BottomRight = 9, BaseLeft = 10, BaseCenter = 11, BaseRight = 12, BaseAlign = 13, BottomAlign = 14, MiddleAlign = 15, TopAlign = 16, BaseFit = 17, BottomFit = 18, MiddleFit = 19, TopFit = 20, BaseMid = 21, BottomMid = 22, MiddleMid = 23, TopMid = 24 }
    public enum TextHorizontalMode { TextLeft = 0, TextCenter = 1, TextRight = 2, TextAlign = 3, TextMid = 4, TextFit = 5 }
    public enum TextVerticalMode { TextBase = 0, TextBottom = 1, TextVerticalMid = 2, TextTop = 3 }
    public enum Poly2dType { SimplePoly = 0, FitCurvePoly = 1, QuadSplinePoly = 2, CubicSplinePoly = 3 }
    public enum Poly3dType { SimplePoly = 0, QuadSplinePoly = 1, CubicSplinePoly = 2 }
    public enum Vertex2dType { Vertex = 0, SplineControlVertex = 1, CurveFitVertex = 2 }
    public enum HatchPatternType { UserDefined = 0, PreDefined = 1, CustomDefined = 2 }
    [Flags] public enum HatchLoopTypes { Default = 0, External = 1, Polyline = 2, Derived = 4, Textbox = 8, Outermost = 16, NotClosed = 32, SelfIntersecting = 64, TextIsland = 128, Duplicate = 256 }
    public enum HatchStyle { Normal = 0, Outer = 1, Ignore = 2 }
    public enum BooleanOperationType { BoolUnite = 0, BoolIntersect = 1, BoolSubtract = 2 }

    public struct Extents3d
    {
        public Extents3d(Point3d min, Point3d max) { MinPoint = min; MaxPoint = max; }
        public Point3d MinPoint { get; private set; }
        public Point3d MaxPoint { get; private set; }
        public void AddPoint(Point3d p)
        {
            MinPoint = new Point3d(Math.Min(MinPoint.X, p.X), Math.Min(MinPoint.Y, p.Y), Math.Min(MinPoint.Z, p.Z));
            MaxPoint = new Point3d(Math.Max(MaxPoint.X, p.X), Math.Max(MaxPoint.Y, p.Y), Math.Max(MaxPoint.Z, p.Z));
        }
        public void AddExtents(Extents3d e) { AddPoint(e.MinPoint); AddPoint(e.MaxPoint); }
        public void Set(Point3d min, Point3d max) { MinPoint = min; MaxPoint = max; }
        public void TransformBy(Matrix3d m) { this = Of(Corners().Select(p => p.TransformBy(m))).Value; }
        internal IEnumerable<Point3d> Corners()
        {
            var a = MinPoint; var b = MaxPoint;
            for (int i = 0; i < 8; i++) yield return new Point3d((i & 1) == 0 ? a.X : b.X, (i & 2) == 0 ? a.Y : b.Y, (i & 4) == 0 ? a.Z : b.Z);
        }
        internal static Extents3d? Of(IEnumerable<Point3d> pts)
        {
            Extents3d? e = null;
            foreach (var p in pts) { if (e == null) e = new Extents3d(p, p); else { var x = e.Value; x.AddPoint(p); e = x; } }
            return e;
        }
        public bool IsInside(Point3d p) => p.X >= MinPoint.X && p.Y >= MinPoint.Y && p.Z >= MinPoint.Z && p.X <= MaxPoint.X && p.Y <= MaxPoint.Y && p.Z <= MaxPoint.Z;
        public override string ToString() => "(" + MinPoint + "," + MaxPoint + ")";
    }

    /// <summary>A straight or circular piece of a curve, parameter 0..1.</summary>
    internal class Seg
    {
        public Point3d A, B, C; public double R, Start, Sweep; public Vector3d N = Vector3d.ZAxis; public bool Arc;
        public static Seg Line(Point3d a, Point3d b) => new Seg { A = a, B = b };
        public static Seg ArcOf(Point3d c, double r, double start, double sweep, Vector3d n)
        {
            var s = new Seg { C = c, R = r, Start = start, Sweep = sweep, N = n, Arc = true };
            s.A = s.At(0); s.B = s.At(1); return s;
        }
        public static Seg Bulge(Point3d a, Point3d b, double bulge, Vector3d n)
        {
            if (Math.Abs(bulge) < 1e-12 || a.DistanceTo(b) < 1e-12) return Line(a, b);
            var pl = new Plane(Point3d.Origin, n);
            var arc = new CircularArc2d(a.Convert2d(pl), b.Convert2d(pl), bulge, false);
            var c = new Point3d(pl, arc.Center) + n * (a - Point3d.Origin).DotProduct(n);
            double sa = (a - c).AngleOnPlane(pl);
            var s = ArcOf(c, arc.Radius, sa, 4 * Math.Atan(bulge), n); s.A = a; s.B = b; return s;
        }
        CoordinateSystem3d Cs => new Plane(C, N).GetCoordinateSystem();
        public Point3d At(double t)
        {
            if (!Arc) return A + (B - A) * t;
            var cs = Cs; double a = Start + t * Sweep;
            return C + cs.Xaxis * (R * Math.Cos(a)) + cs.Yaxis * (R * Math.Sin(a));
        }
        public Vector3d Tangent(double t)
        {
            if (!Arc) return B - A;
            var cs = Cs; double a = Start + t * Sweep;
            return (cs.Xaxis * (-R * Math.Sin(a)) + cs.Yaxis * (R * Math.Cos(a))) * Sweep;
        }
        public double Length => Arc ? R * Math.Abs(Sweep) : A.DistanceTo(B);
        public double Closest(Point3d p, bool extend = false)
        {
            if (!Arc)
            {
                var d = B - A; double l = d.LengthSqrd; if (l == 0) return 0;
                double t = (p - A).DotProduct(d) / l;
                return extend ? t : Math.Max(0, Math.Min(1, t));
            }
            var cs = Cs; var v = p - C;
            double ang = Math.Atan2(v.DotProduct(cs.Yaxis), v.DotProduct(cs.Xaxis));
            double best = 0, bd = double.MaxValue;
            for (int k = -2; k <= 2; k++)
            {
                double t = (ang + 2 * Math.PI * k - Start) / Sweep;
                if (t >= -1e-12 && t <= 1 + 1e-12) { double dd = At(t).DistanceTo(p); if (dd < bd) { bd = dd; best = Math.Max(0, Math.Min(1, t)); } }
            }
            if (At(0).DistanceTo(p) < bd) { bd = At(0).DistanceTo(p); best = 0; }
            if (At(1).DistanceTo(p) < bd) best = 1;
            return best;
        }
        public IEnumerable<Point3d> Sample() { int n = Arc ? Math.Max(8, (int)(Math.Abs(Sweep) / (Math.PI / 64))) : 1; for (int i = 0; i <= n; i++) yield return At((double)i / n); }
        public Seg Transform(Matrix3d m)
        {
            if (!Arc) return Line(A.TransformBy(m), B.TransformBy(m));
            var nc = C.TransformBy(m); var a0 = A.TransformBy(m); var a1 = At(0.5).TransformBy(m); var a2 = B.TransformBy(m);
            var nn = N.TransformBy(m).GetNormal(); bool flip = m.ApplyVectorDet() < 0;
            var pl = new Plane(nc, nn);
            double sa = (a0 - nc).AngleOnPlane(pl), ma = (a1 - nc).AngleOnPlane(pl);
            double sweep = Sweep * (flip ? -1 : 1);
            var s = ArcOf(nc, R * m.GetScale(), sa, sweep, nn); s.A = a0; s.B = a2; return s;
        }
    }

    internal static class MatrixDet
    {
        internal static double ApplyVectorDet(this Matrix3d m)
            => m[0, 0] * (m[1, 1] * m[2, 2] - m[1, 2] * m[2, 1]) - m[0, 1] * (m[1, 0] * m[2, 2] - m[1, 2] * m[2, 0]) + m[0, 2] * (m[1, 0] * m[2, 1] - m[1, 1] * m[2, 0]);
    }

    /// <summary>Base of every entity: layer, colour, linetype, owner block, extents, transforms, intersections.</summary>
    public abstract class Entity : DBObject
    {
        string layer, linetype = "ByLayer";
        Color color = Color.FromColorIndex(ColorMethod.ByLayer, 256);
        public string Layer
        {
            get => layer ?? "0";
            set { if (Db != null && !Db.Get<LayerTable>(Db.LayerTableH).Has(value)) throw new AcEx(ErrorStatus.InvalidLayer, "eKeyNotFound"); layer = value; }
        }
        public ObjectId LayerId
        {
            get => Db != null && Db.Get<LayerTable>(Db.LayerTableH).Has(Layer) ? Db.Get<LayerTable>(Db.LayerTableH)[Layer] : ObjectId.Null;
            set { var r = value.Db.Objects[value.H] as LayerTableRecord; layer = r.Name; }
        }
        public Color Color { get => color; set => color = value; }
        public int ColorIndex { get => color.ColorIndex; set => color = Color.FromColorIndex(value == 256 ? ColorMethod.ByLayer : value == 0 ? ColorMethod.ByBlock : ColorMethod.ByAci, (short)value); }
        public EntityColor EntityColor => new EntityColor(color.ColorMethod, color.ColorIndex);
        public string Linetype { get => linetype; set => linetype = value; }
        public ObjectId LinetypeId
        {
            get { var t = Db?.Get<LinetypeTable>(Db.LinetypeTableH); return t != null && t.Has(linetype) ? t[linetype] : ObjectId.Null; }
            set { linetype = ((LinetypeTableRecord)value.Db.Objects[value.H]).Name; }
        }
        public double LinetypeScale { get; set; } = 1;
        public LineWeight LineWeight { get; set; } = LineWeight.ByLayer;
        public bool Visible { get; set; } = true;
        public bool CastShadows { get; set; }
        public bool ReceiveShadows { get; set; }
        public Transparency Transparency { get; set; }
        public string PlotStyleName { get; set; } = "ByLayer";
        public string Material { get; set; } = "ByLayer";
        public ObjectId MaterialId
        {
            get { var d = Db?.Get<DBDictionary>(Db.MaterialDictionaryId.H); return d != null && d.Contains(Material) ? d.GetAt(Material) : ObjectId.Null; }
            set { Material = ((Material)value.Db.Objects[value.H]).Name; }
        }
        public ObjectId BlockId => OwnerId;
        public string BlockName => (OwnerObject as BlockTableRecord)?.Name ?? "";
        /// <summary>
        /// IsPlanar is always true in this stub, whereas AutoCAD reports false for an entity that
        /// does not lie in one plane, such as a twisted 3D polyline.
        /// </summary>
        public bool IsPlanar => true;
        public virtual bool CloneMeForDragging => true;

        internal virtual IEnumerable<Seg> Segs() => Enumerable.Empty<Seg>();
        internal virtual IEnumerable<Point3d> Points() => Segs().SelectMany(s => s.Sample());
        internal virtual Extents3d? ExtentsOrNull() => Extents3d.Of(Points());
        public Extents3d GeometricExtents => ExtentsOrNull() ?? throw new AcEx(ErrorStatus.InvalidInput, "eNullExtents");
        public Extents3d? Bounds => ExtentsOrNull();
        public virtual void TransformBy(Matrix3d m) { }
        public Entity GetTransformedCopy(Matrix3d m) { var c = (Entity)Clone(); c.TransformBy(m); return c; }
        public virtual void Explode(DBObjectCollection entitySet) => throw new AcEx(ErrorStatus.NotApplicable);
        internal virtual IEnumerable<TypedValue> Dxf() => Enumerable.Empty<TypedValue>();
        internal virtual void OnAppended() { }
        /// <summary>An entity whose layer was never set takes the drawing's current layer (CLAYER) when it is appended.</summary>
        internal void TakeCurrentLayer() { if (layer == null) layer = Db.Get<LayerTableRecord>(Db.ClayerH)?.Name; }
        public void SetDatabaseDefaults() => SetDatabaseDefaults(HostApplicationServices.WorkingDatabase);
        public void SetDatabaseDefaults(Database db)
        {
            var l = db.Get<LayerTableRecord>(db.ClayerH); if (l != null) layer = l.Name;
            var lt = db.Get<LinetypeTableRecord>(db.CeltypeH); if (lt != null) linetype = lt.Name;
            color = db.Cecolor; LineWeight = db.Celweight; LinetypeScale = db.Celtscale;
        }
        public void SetPropertiesFrom(Entity e) { layer = e.layer; linetype = e.linetype; color = e.color; LineWeight = e.LineWeight; LinetypeScale = e.LinetypeScale; Visible = e.Visible; Material = e.Material; }
        /// <summary>Writes the entity's description to the command line (as the LIST command does).</summary>
        public void List() => Autodesk.AutoCAD.ApplicationServices.Session.Write(Describe.Entity(this) + "\n");
        /// <summary>
        /// Highlight, Unhighlight, Draw and RecordGraphicsModified do nothing in this stub. In
        /// AutoCAD they change or refresh what the editor displays.
        /// </summary>
        public void Highlight() { }
        public void Unhighlight() { }
        public void Highlight(FullSubentityPath path, bool highlightAll) { }
        public void Unhighlight(FullSubentityPath path, bool highlightAll) { }
        public void Draw() { }
        public void RecordGraphicsModified(bool setModified) { }
        public void GetGripPoints(Point3dCollection points, IntegerCollection snapModes, IntegerCollection geometryIds) { foreach (var p in GripPoints()) points.Add(p); }
        public void GetStretchPoints(Point3dCollection points) { foreach (var p in GripPoints()) points.Add(p); }
        internal virtual IEnumerable<Point3d> GripPoints() => Segs().SelectMany(s => new[] { s.A, s.B }).Distinct();

        /// <summary>Intersections of the two entities' line and arc pieces (projected along the Z axis onto this entity's plane of work).</summary>
        public void IntersectWith(Entity other, Intersect type, Point3dCollection points, IntPtr thisGsMarker, IntPtr otherGsMarker)
            => IntersectWith(other, type, new Plane(), points, thisGsMarker, otherGsMarker);
        public void IntersectWith(Entity other, Intersect type, Point3dCollection points, long thisGsMarker, long otherGsMarker)
            => IntersectWith(other, type, new Plane(), points, IntPtr.Zero, IntPtr.Zero);
        /// <summary>
        /// The plane argument is ignored here, and intersections are always found in plan (XY),
        /// whereas AutoCAD projects both entities onto the given plane. Extension is honoured only
        /// when that side is a single Line, whereas AutoCAD also extends arcs and other curves.
        /// </summary>
        public void IntersectWith(Entity other, Intersect type, Plane plane, Point3dCollection points, IntPtr thisGsMarker, IntPtr otherGsMarker)
        {
            bool extThis = type == Intersect.ExtendThis || type == Intersect.ExtendBoth, extOther = type == Intersect.ExtendArgument || type == Intersect.ExtendBoth;
            var a = Segs().ToList(); var b = other.Segs().ToList();
            foreach (var x in a)
                foreach (var y in b)
                    foreach (var p in Cross(x, y, extThis && a.Count == 1 && this is Line, extOther && b.Count == 1 && other is Line))
                        if (!points.Cast<Point3d>().Any(q => q.DistanceTo(p) < 1e-8)) points.Add(p);
        }
        /// <summary>Where two pieces cross in plan (XY); a line may be taken as unbounded; Z is taken from the first piece.</summary>
        static IEnumerable<Point3d> Cross(Seg x, Seg y, bool extX, bool extY)
        {
            if (!x.Arc && !y.Arc)
            {
                var r = new Vector2d(x.B.X - x.A.X, x.B.Y - x.A.Y); var s = new Vector2d(y.B.X - y.A.X, y.B.Y - y.A.Y);
                double d = r.X * s.Y - r.Y * s.X; if (Math.Abs(d) < 1e-12) yield break;
                double wx = y.A.X - x.A.X, wy = y.A.Y - x.A.Y, t = (wx * s.Y - wy * s.X) / d, u = (wx * r.Y - wy * r.X) / d;
                if ((extX || (t >= -1e-10 && t <= 1 + 1e-10)) && (extY || (u >= -1e-10 && u <= 1 + 1e-10))) yield return x.A + (x.B - x.A) * t;
                yield break;
            }
            if (x.Arc && !y.Arc) { foreach (var p in Cross(y, x, extY, extX)) yield return new Point3d(p.X, p.Y, x.At(x.Closest(p)).Z); yield break; }
            if (!x.Arc)
            {   // line and circle: solve |A + t(B-A) - C| = R in plan
                double dx = x.B.X - x.A.X, dy = x.B.Y - x.A.Y, fx = x.A.X - y.C.X, fy = x.A.Y - y.C.Y;
                double qa = dx * dx + dy * dy, qb = 2 * (fx * dx + fy * dy), qc = fx * fx + fy * fy - y.R * y.R, disc = qb * qb - 4 * qa * qc;
                if (qa == 0 || disc < -1e-12) yield break;
                disc = Math.Sqrt(Math.Max(0, disc));
                foreach (var t in disc == 0 ? new[] { -qb / (2 * qa) } : new[] { (-qb - disc) / (2 * qa), (-qb + disc) / (2 * qa) })
                {
                    if (!extX && (t < -1e-10 || t > 1 + 1e-10)) continue;
                    var p = x.A + (x.B - x.A) * t;
                    if (OnArc(y, p)) yield return p;
                }
                yield break;
            }
            {   // two circles
                double dx = y.C.X - x.C.X, dy = y.C.Y - x.C.Y, d = Math.Sqrt(dx * dx + dy * dy);
                if (d == 0 || d > x.R + y.R + 1e-10 || d < Math.Abs(x.R - y.R) - 1e-10) yield break;
                double a = (x.R * x.R - y.R * y.R + d * d) / (2 * d), h = Math.Sqrt(Math.Max(0, x.R * x.R - a * a));
                double mx = x.C.X + a * dx / d, my = x.C.Y + a * dy / d;
                foreach (var sg in h == 0 ? new[] { 0 } : new[] { -1, 1 })
                {
                    var p = new Point3d(mx + sg * h * dy / d, my - sg * h * dx / d, x.C.Z);
                    if (OnArc(x, p) && OnArc(y, p)) yield return p;
                }
            }
        }
        static bool OnArc(Seg s, Point3d p) { var q = new Point3d(p.X, p.Y, s.C.Z); var c = s.At(s.Closest(q)); return new Point2d(c.X, c.Y).GetDistanceTo(new Point2d(p.X, p.Y)) < 1e-8; }
    }

    public struct FullSubentityPath
    {
        public FullSubentityPath(ObjectId[] ids, SubentityId sub) { this.ids = ids; SubentId = sub; }
        readonly ObjectId[] ids;
        public ObjectId[] GetObjectIds() => ids;
        public SubentityId SubentId { get; }
    }
    public struct SubentityId
    {
        public SubentityId(SubentityType type, IntPtr index) { Type = type; Index = index; }
        public SubentityType Type { get; }
        public IntPtr Index { get; }
    }
    public enum SubentityType { Null = 0, Face = 1, Edge = 2, Vertex = 3 }

    /// <summary>Curves: parameters, distances, closest points and derivatives over their pieces.</summary>
    public abstract class Curve : Entity
    {
        internal List<Seg> S => Segs().ToList();
        public virtual Point3d StartPoint { get { var s = S; return s.Count == 0 ? Point3d.Origin : s[0].A; } set { } }
        public virtual Point3d EndPoint { get { var s = S; return s.Count == 0 ? Point3d.Origin : s[s.Count - 1].B; } set { } }
        public virtual double StartParam => 0;
        public virtual double EndParam => S.Count;
        public virtual bool Closed { get => StartPoint.IsEqualTo(EndPoint) && S.Count > 1; set { } }
        public virtual bool IsPeriodic => false;
        public virtual Vector3d Normal { get; set; } = Vector3d.ZAxis;
        internal virtual void ToSeg(double param, out int i, out double t) { var n = S.Count; i = Math.Max(0, Math.Min(n - 1, (int)Math.Floor(param))); t = param - i; }
        internal virtual double FromSeg(int i, double t) => i + t;
        public Point3d GetPointAtParameter(double param) { ToSeg(param, out var i, out var t); return S[i].At(t); }
        public double GetParameterAtPoint(Point3d p) { Closest(p, false, out var i, out var t); return FromSeg(i, t); }
        public Vector3d GetFirstDerivative(double param) { ToSeg(param, out var i, out var t); return S[i].Tangent(t) / Math.Max(1e-300, Math.Abs(FromSeg(i, 1) - FromSeg(i, 0))); }
        public Vector3d GetFirstDerivative(Point3d p) => GetFirstDerivative(GetParameterAtPoint(p));
        /// <summary>
        /// This stub always gives a zero vector. AutoCAD returns the true second derivative, which
        /// is not zero on an arc or a circle.
        /// </summary>
        public Vector3d GetSecondDerivative(double param) => new Vector3d(0, 0, 0);
        public double GetDistanceAtParameter(double param) { ToSeg(param, out var i, out var t); var s = S; return s.Take(i).Sum(x => x.Length) + s[i].Length * t; }
        public double GetDistAtPoint(Point3d p) => GetDistanceAtParameter(GetParameterAtPoint(p));
        public double GetParameterAtDistance(double d)
        {
            var s = S; for (int i = 0; i < s.Count; i++) { if (d <= s[i].Length || i == s.Count - 1) return FromSeg(i, s[i].Length == 0 ? 0 : Math.Min(1, d / s[i].Length)); d -= s[i].Length; }
            return StartParam;
        }
        public Point3d GetPointAtDist(double d) => GetPointAtParameter(GetParameterAtDistance(d));
        void Closest(Point3d p, bool extend, out int bi, out double bt)
        {
            var s = S; bi = 0; bt = 0; double bd = double.MaxValue;
            for (int i = 0; i < s.Count; i++) { double t = s[i].Closest(p, extend && s.Count == 1); double d = s[i].At(t).DistanceTo(p); if (d < bd) { bd = d; bi = i; bt = t; } }
        }
        public Point3d GetClosestPointTo(Point3d p, bool extend) { Closest(p, extend, out var i, out var t); return S.Count == 0 ? p : S[i].At(t); }
        /// <summary>
        /// This stub picks the nearest of the curve's sampled points and ignores the extend flag.
        /// AutoCAD computes the exact closest point along the direction.
        /// </summary>
        public Point3d GetClosestPointTo(Point3d p, Vector3d direction, bool extend)
        {
            var n = direction.GetNormal(); var best = p; double bd = double.MaxValue;
            foreach (var q in Points()) { var v = q - p; var perp = v - n * v.DotProduct(n); if (perp.Length < bd) { bd = perp.Length; best = q; } }
            return best;
        }
        public virtual double Area => Math.Abs(PlanarArea());
        internal double PlanarArea()
        {
            var pts = Points().ToList(); double a = 0;
            for (int i = 0; i < pts.Count; i++) { var p = pts[i]; var q = pts[(i + 1) % pts.Count]; a += p.X * q.Y - q.X * p.Y; }
            return a / 2;
        }
        public Plane GetPlane() => new Plane(StartPoint, Normal);
        public DBObjectCollection GetOffsetCurves(double offset) => new DBObjectCollection { OffsetCopy(offset) };
        /// <summary>
        /// The normal is ignored here, so the result is the same as GetOffsetCurves.
        /// </summary>
        public DBObjectCollection GetOffsetCurvesGivenPlaneNormal(Vector3d normal, double offset) => GetOffsetCurves(offset);
        internal virtual Curve OffsetCopy(double offset) => throw new AcEx(ErrorStatus.NotApplicable);
        public DBObjectCollection GetSplitCurves(Point3dCollection points)
        {
            var ps = new DoubleCollection(); foreach (Point3d p in points) ps.Add(GetParameterAtPoint(p)); return GetSplitCurves(ps);
        }
        /// <summary>Pieces of the curve between the given parameters, as polylines of its line and arc pieces (lines stay lines).</summary>
        public DBObjectCollection GetSplitCurves(DoubleCollection parameters)
        {
            var cuts = parameters.Where(p => p > StartParam + 1e-10 && p < EndParam - 1e-10).OrderBy(p => p).ToList();
            cuts.Insert(0, StartParam); cuts.Add(EndParam);
            var res = new DBObjectCollection();
            for (int k = 1; k < cuts.Count; k++)
            {
                var a = GetPointAtParameter(cuts[k - 1]); var b = GetPointAtParameter(cuts[k]);
                if (this is Line) { var l = (Line)Clone(); l.StartPoint = a; l.EndPoint = b; res.Add(l); continue; }
                // Every curve other than a Line is split into Polyline pieces in this stub, so an
                // Arc or a Circle comes back as bulged polylines. AutoCAD returns pieces of the
                // curve's own kind, such as Arcs for an Arc.
                var pl = new Polyline(); pl.SetPropertiesFrom(this);
                ToSeg(cuts[k - 1], out var i0, out var t0); ToSeg(cuts[k], out var i1, out var t1);
                if (t1 == 0 && i1 > i0) { i1--; t1 = 1; }
                var s = S;
                for (int i = i0; i <= i1; i++)
                {
                    double ta = i == i0 ? t0 : 0, tb = i == i1 ? t1 : 1;
                    var p = s[i].At(ta); double bulge = s[i].Arc ? Math.Tan(s[i].Sweep * (tb - ta) / 4) : 0;
                    pl.AddVertexAt(pl.NumberOfVertices, new Point2d(p.X, p.Y), bulge, 0, 0);
                }
                pl.AddVertexAt(pl.NumberOfVertices, new Point2d(b.X, b.Y), 0, 0, 0);
                res.Add(pl);
            }
            return res;
        }
        public virtual void ReverseCurve() { }
        /// <summary>
        /// This stub always returns a straight LineSegment3d between the start and end points.
        /// AutoCAD returns a Ge curve that matches the entity's shape, such as a CircularArc3d for
        /// an Arc.
        /// </summary>
        public Curve3d GetGeCurve() => new LineSegment3d(StartPoint, EndPoint);
        public Spline Spline => new Spline(Points().ToList());
        /// <summary>
        /// This stub always makes a Line from the end points, whatever kind of Ge curve is passed.
        /// AutoCAD makes the matching entity.
        /// </summary>
        public static Curve CreateFromGeCurve(Curve3d c) => new Line(c.StartPoint, c.EndPoint);
        /// <summary>
        /// Plane and direction are ignored in this stub, so the result is an unchanged copy rather
        /// than a projection as in AutoCAD.
        /// </summary>
        public Curve GetProjectedCurve(Plane plane, Vector3d direction) { var c = (Curve)Clone(); c.TransformBy(Matrix3d.Identity); return c; }
        public Curve GetOrthoProjectedCurve(Plane plane) => GetProjectedCurve(plane, plane.Normal);
        /// <summary>
        /// This stub does nothing on curves other than Line, whereas AutoCAD extends the curve to
        /// the new parameter.
        /// </summary>
        public virtual void Extend(double newParameter) { }
        public virtual void Extend(bool extendStart, Point3d toPoint) { if (extendStart) StartPoint = toPoint; else EndPoint = toPoint; }
    }

    public class Line : Curve
    {
        public Line() { }
        public Line(Point3d start, Point3d end) { StartPoint = start; EndPoint = end; }
        Point3d a, b;
        public override Point3d StartPoint { get => a; set => a = value; }
        public override Point3d EndPoint { get => b; set => b = value; }
        public double Length => a.DistanceTo(b);
        public double Angle { get { var v = b - a; double x = Math.Atan2(v.Y, v.X); return x < 0 ? x + 2 * Math.PI : x; } }
        public Vector3d Delta => b - a;
        public double Thickness { get; set; }
        public override double EndParam => Length;
        public override bool Closed { get => false; set { } }
        internal override IEnumerable<Seg> Segs() { yield return Seg.Line(a, b); }
        internal override void ToSeg(double param, out int i, out double t) { i = 0; t = Length == 0 ? 0 : param / Length; }
        internal override double FromSeg(int i, double t) => t * Length;
        public override void TransformBy(Matrix3d m) { a = a.TransformBy(m); b = b.TransformBy(m); }
        internal override Curve OffsetCopy(double d) { var n = (b - a).GetNormal().CrossProduct(Normal).Negate() * d; var l = (Line)Clone(); l.a = a + n; l.b = b + n; return l; }
        public override void ReverseCurve() { var t = a; a = b; b = t; }
        public override void Explode(DBObjectCollection set) => set.Add((Line)Clone());
        public override void Extend(double p) { if (p < 0) a = GetPointAtParameter(0) + (b - a).GetNormal() * p; else b = a + (b - a).GetNormal() * p; }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(10, a); yield return new TypedValue(11, b); }
    }

    public class Circle : Curve
    {
        public Circle() { }
        public Circle(Point3d center, Vector3d normal, double radius) { Center = center; Normal = normal; Radius = radius; }
        public Point3d Center { get; set; }
        public double Radius { get; set; }
        public double Diameter { get => 2 * Radius; set => Radius = value / 2; }
        public double Circumference => 2 * Math.PI * Radius;
        public double Thickness { get; set; }
        public override double StartParam => 0;
        public override double EndParam => 2 * Math.PI;
        public override bool Closed { get => true; set { } }
        public override double Area => Math.PI * Radius * Radius;
        internal override IEnumerable<Seg> Segs() { yield return Seg.ArcOf(Center, Radius, 0, 2 * Math.PI, Normal); }
        internal override void ToSeg(double p, out int i, out double t) { i = 0; t = p / (2 * Math.PI); }
        internal override double FromSeg(int i, double t) => t * 2 * Math.PI;
        /// <summary>
        /// These extents ignore Normal and take the square around Center in XY at the centre's Z,
        /// so a tilted circle gets a different box than in AutoCAD, which measures the circle in
        /// its own plane.
        /// </summary>
        internal override Extents3d? ExtentsOrNull() => new Extents3d(Center - new Vector3d(Radius, Radius, 0), Center + new Vector3d(Radius, Radius, 0));
        public override void TransformBy(Matrix3d m) { Center = Center.TransformBy(m); Radius *= m.GetScale(); Normal = Normal.TransformBy(m).GetNormal(); }
        internal override Curve OffsetCopy(double d) { var c = (Circle)Clone(); c.Radius += d; return c; }
        /// <summary>
        /// Only the centre is a grip here. AutoCAD also gives the four quadrant points.
        /// </summary>
        internal override IEnumerable<Point3d> GripPoints() { yield return Center; }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(10, Center); yield return new TypedValue(40, Radius); }
    }

    public class Arc : Curve
    {
        public Arc() { }
        public Arc(Point3d center, double radius, double startAngle, double endAngle) { Center = center; Radius = radius; StartAngle = startAngle; EndAngle = endAngle; }
        public Arc(Point3d center, Vector3d normal, double radius, double startAngle, double endAngle) : this(center, radius, startAngle, endAngle) { Normal = normal; }
        public Point3d Center { get; set; }
        public double Radius { get; set; }
        public double StartAngle { get; set; }
        public double EndAngle { get; set; }
        public double Thickness { get; set; }
        public double TotalAngle { get { double s = (EndAngle - StartAngle) % (2 * Math.PI); return s <= 0 ? s + 2 * Math.PI : s; } }
        public double Length => Radius * TotalAngle;
        public override double StartParam => StartAngle;
        public override double EndParam => StartAngle + TotalAngle;
        internal override IEnumerable<Seg> Segs() { yield return Seg.ArcOf(Center, Radius, StartAngle, TotalAngle, Normal); }
        internal override void ToSeg(double p, out int i, out double t) { i = 0; t = (p - StartAngle) / TotalAngle; }
        internal override double FromSeg(int i, double t) => StartAngle + t * TotalAngle;
        public override void TransformBy(Matrix3d m)
        {
            var s = Segs().First().Transform(m);
            Center = s.C; Radius = s.R; Normal = s.N;
            var pl = new Plane(Point3d.Origin, Normal);
            double a0 = (s.A - Center).AngleOnPlane(pl), a1 = (s.B - Center).AngleOnPlane(pl);
            if (s.Sweep < 0) { StartAngle = a1; EndAngle = a0; } else { StartAngle = a0; EndAngle = a1; }
        }
        internal override Curve OffsetCopy(double d) { var c = (Arc)Clone(); c.Radius += d; return c; }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(10, Center); yield return new TypedValue(40, Radius); }
    }

    public class Ellipse : Curve
    {
        public Ellipse() { }
        public Ellipse(Point3d center, Vector3d normal, Vector3d majorAxis, double radiusRatio, double startAngle, double endAngle)
        { Center = center; Normal = normal; MajorAxis = majorAxis; RadiusRatio = radiusRatio; StartAngle = startAngle; EndAngle = endAngle; }
        public Point3d Center { get; set; }
        public Vector3d MajorAxis { get; set; } = Vector3d.XAxis;
        public Vector3d MinorAxis => Normal.CrossProduct(MajorAxis) * RadiusRatio;
        public double RadiusRatio { get; set; } = 1;
        public double StartAngle { get; set; }
        public double EndAngle { get; set; } = 2 * Math.PI;
        internal override IEnumerable<Seg> Segs()
        {
            // This stub approximates the ellipse with 64 chords, so lengths, closest points and
            // intersections are only approximate. Parameters also run from 0 to 64, one per chord,
            // rather than by angle as in AutoCAD.
            double sweep = EndAngle - StartAngle; if (sweep <= 0) sweep += 2 * Math.PI; int n = 64;
            for (int i = 0; i < n; i++)
            {
                double a0 = StartAngle + sweep * i / n, a1 = StartAngle + sweep * (i + 1) / n;
                yield return Seg.Line(Center + MajorAxis * Math.Cos(a0) + MinorAxis * Math.Sin(a0), Center + MajorAxis * Math.Cos(a1) + MinorAxis * Math.Sin(a1));
            }
        }
        public override void TransformBy(Matrix3d m) { Center = Center.TransformBy(m); MajorAxis = MajorAxis.TransformBy(m); Normal = Normal.TransformBy(m).GetNormal(); }
    }

    public class Spline : Curve
    {
        internal List<Point3d> Fit = new List<Point3d>();
        public Spline() { }
        internal Spline(List<Point3d> pts) { Fit = pts; }
        /// <summary>
        /// Order and fit tolerance are ignored here, and the constructor with tangents drops them
        /// too. The fit points are then joined by straight pieces, whereas AutoCAD fits a smooth
        /// spline through them.
        /// </summary>
        public Spline(Point3dCollection fitPoints, int order, double fitTolerance) { Fit = fitPoints.Cast<Point3d>().ToList(); }
        public Spline(Point3dCollection fitPoints, Vector3d startTangent, Vector3d endTangent, int order, double fitTolerance) : this(fitPoints, order, fitTolerance) { }
        public int NumFitPoints => Fit.Count;
        /// <summary>
        /// This stub reports the control points as the fit points, whereas in AutoCAD the two
        /// generally differ.
        /// </summary>
        public int NumControlPoints => Fit.Count;
        public Point3d GetFitPointAt(int i) => Fit[i];
        public Point3d GetControlPointAt(int i) => Fit[i];
        public int Degree => 3;
        internal override IEnumerable<Seg> Segs() { for (int i = 1; i < Fit.Count; i++) yield return Seg.Line(Fit[i - 1], Fit[i]); }
        public override void TransformBy(Matrix3d m) { Fit = Fit.Select(p => p.TransformBy(m)).ToList(); }
        public Curve ToPolyline() { var p = new Polyline(); foreach (var f in Fit) p.AddVertexAt(p.NumberOfVertices, new Point2d(f.X, f.Y), 0, 0, 0); return p; }
    }

    /// <summary>LWPOLYLINE: 2D vertices with bulges and widths at an elevation.</summary>
    public class Polyline : Curve
    {
        internal List<Point2d> Pts = new List<Point2d>();
        internal List<double> Bulges = new List<double>(), StartWidths = new List<double>(), EndWidths = new List<double>();
        bool closed;
        public Polyline() { }
        public Polyline(int vertices) { }
        public int NumberOfVertices => Pts.Count;
        public override bool Closed { get => closed; set => closed = value; }
        public double Elevation { get; set; }
        public double Thickness { get; set; }
        public double ConstantWidth { get => StartWidths.Count == 0 ? 0 : StartWidths[0]; set { for (int i = 0; i < Pts.Count; i++) { StartWidths[i] = value; EndWidths[i] = value; } } }
        public bool IsOnlyLines => Bulges.All(b => b == 0);
        public bool HasBulges => !IsOnlyLines;
        public bool HasWidth => StartWidths.Any(w => w != 0) || EndWidths.Any(w => w != 0);
        public bool Plinegen { get; set; }
        public double Length => S.Sum(s => s.Length);
        public override double EndParam => closed ? Pts.Count : Math.Max(0, Pts.Count - 1);
        public void AddVertexAt(int index, Point2d p, double bulge, double startWidth, double endWidth)
        { Pts.Insert(index, p); Bulges.Insert(index, bulge); StartWidths.Insert(index, startWidth); EndWidths.Insert(index, endWidth); }
        public void RemoveVertexAt(int index) { Pts.RemoveAt(index); Bulges.RemoveAt(index); StartWidths.RemoveAt(index); EndWidths.RemoveAt(index); }
        public Point2d GetPoint2dAt(int i) => Pts[i];
        public Point3d GetPoint3dAt(int i) => PlanePoint(Pts[i]);
        public void SetPointAt(int i, Point2d p) => Pts[i] = p;
        public double GetBulgeAt(int i) => Bulges[i];
        public void SetBulgeAt(int i, double b) => Bulges[i] = b;
        public double GetStartWidthAt(int i) => StartWidths[i];
        public double GetEndWidthAt(int i) => EndWidths[i];
        public void SetStartWidthAt(int i, double w) => StartWidths[i] = w;
        public void SetEndWidthAt(int i, double w) => EndWidths[i] = w;
        public SegmentType GetSegmentType(int i) => Pts.Count < 2 ? SegmentType.Point : (i >= Pts.Count - 1 && !closed) ? SegmentType.Empty : Bulges[i] == 0 ? SegmentType.Line : SegmentType.Arc;
        public LineSegment2d GetLineSegment2dAt(int i) => new LineSegment2d(Pts[i], Pts[(i + 1) % Pts.Count]);
        public LineSegment3d GetLineSegmentAt(int i) => new LineSegment3d(GetPoint3dAt(i), GetPoint3dAt((i + 1) % Pts.Count));
        public CircularArc2d GetArcSegment2dAt(int i) => new CircularArc2d(Pts[i], Pts[(i + 1) % Pts.Count], Bulges[i], false);
        public CircularArc3d GetArcSegmentAt(int i) { var s = S[i]; return new CircularArc3d(s.A, s.At(0.5), s.B); }
        public bool OnSegmentAt(int i, Point2d p, double t) => S[i].At(S[i].Closest(PlanePoint(p))).DistanceTo(PlanePoint(p)) < 1e-8;
        Point3d PlanePoint(Point2d p) => new Point3d(p.X, p.Y, Elevation).TransformBy(Matrix3d.PlaneToWorld(Normal));
        internal override IEnumerable<Seg> Segs()
        {
            int n = closed ? Pts.Count : Pts.Count - 1;
            for (int i = 0; i < n; i++) yield return Seg.Bulge(GetPoint3dAt(i), GetPoint3dAt((i + 1) % Pts.Count), Bulges[i], Normal);
        }
        internal override IEnumerable<Point3d> GripPoints() => Enumerable.Range(0, Pts.Count).Select(GetPoint3dAt);
        internal override Extents3d? ExtentsOrNull() => Pts.Count == 1 ? new Extents3d(GetPoint3dAt(0), GetPoint3dAt(0)) : base.ExtentsOrNull();
        public override void TransformBy(Matrix3d m)
        {
            var pts = Enumerable.Range(0, Pts.Count).Select(i => GetPoint3dAt(i).TransformBy(m)).ToList();
            Normal = Normal.TransformBy(m).GetNormal(); var toPlane = Matrix3d.WorldToPlane(Normal);
            if (m.ApplyVectorDet() < 0) for (int i = 0; i < Bulges.Count; i++) Bulges[i] = -Bulges[i];
            for (int i = 0; i < pts.Count; i++) { var q = pts[i].TransformBy(toPlane); Pts[i] = new Point2d(q.X, q.Y); Elevation = q.Z; }
            double s = m.GetScale(); for (int i = 0; i < StartWidths.Count; i++) { StartWidths[i] *= s; EndWidths[i] *= s; }
        }
        public override void ReverseCurve()
        {
            int n = Pts.Count; Pts.Reverse(); StartWidths.Reverse(); EndWidths.Reverse();
            var b = new List<double>(); for (int i = 0; i < n; i++) b.Add(-Bulges[(2 * n - 2 - i) % n]);
            if (!closed) { b = Enumerable.Range(0, n).Select(i => i < n - 1 ? -Bulges[n - 2 - i] : 0).ToList(); }
            Bulges = b;
        }
        public override void Explode(DBObjectCollection set)
        {
            foreach (var s in S)
            {
                Entity e = s.Arc ? (Entity)ArcFrom(s) : new Line(s.A, s.B);
                e.SetPropertiesFrom(this); set.Add(e);
            }
        }
        internal static Arc ArcFrom(Seg s)
        {
            var pl = new Plane(Point3d.Origin, s.N);
            double a0 = (s.A - s.C).AngleOnPlane(pl), a1 = (s.B - s.C).AngleOnPlane(pl);
            return s.Sweep >= 0 ? new Arc(s.C, s.N, s.R, a0, a1) : new Arc(s.C, s.N, s.R, a1, a0);
        }
        /// <summary>
        /// When placing the vertices, this stub offsets arc pieces as if they were straight chords.
        /// AutoCAD offsets an arc radially to a concentric arc, which puts its end points
        /// elsewhere.
        /// </summary>
        internal override Curve OffsetCopy(double d)
        {
            var c = (Polyline)Clone(); int n = Pts.Count; if (n < 2) return c;
            // offset each straight piece along its left normal (negative: right), joining neighbours at their intersection
            var lines = new List<LineSegment2d>();
            int segs = closed ? n : n - 1;
            for (int i = 0; i < segs; i++) { var a = Pts[i]; var b = Pts[(i + 1) % n]; var nv = (b - a).GetNormal().GetPerpendicularVector() * -d; lines.Add(new LineSegment2d(a + nv, b + nv)); }
            for (int i = 0; i < n; i++)
            {
                LineSegment2d prev = i > 0 ? lines[i - 1] : closed ? lines[segs - 1] : null, next = i < segs ? lines[i] : null;
                if (prev == null) c.Pts[i] = next.StartPoint;
                else if (next == null) c.Pts[i] = prev.EndPoint;
                else
                {
                    var r = prev.Direction; var s = next.Direction; double den = r.X * s.Y - r.Y * s.X;
                    if (Math.Abs(den) < 1e-12) c.Pts[i] = next.StartPoint;
                    else { var w = next.StartPoint - prev.StartPoint; double t = (w.X * s.Y - w.Y * s.X) / den; c.Pts[i] = prev.StartPoint + r * t; }
                }
            }
            return c;
        }
        public void ConvertFrom(Entity e, bool transferId)
        {
            if (e is Polyline2d p2) { foreach (var v in p2.Vertices()) AddVertexAt(NumberOfVertices, new Point2d(v.Position.X, v.Position.Y), v.Bulge, v.StartWidth, v.EndWidth); Closed = p2.Closed; SetPropertiesFrom(e); }
        }
        public Polyline2d ConvertTo(bool transferId) { var p = new Polyline2d(); p.SetPropertiesFrom(this); p.Closed = closed; for (int i = 0; i < Pts.Count; i++) p.AppendVertex(new Vertex2d(GetPoint3dAt(i), Bulges[i], StartWidths[i], EndWidths[i], 0)); return p; }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(90, Pts.Count); yield return new TypedValue(70, closed ? 1 : 0); foreach (var p in Pts) yield return new TypedValue(10, new Point3d(p.X, p.Y, Elevation)); }
    }
    public enum SegmentType { Line = 0, Arc = 1, Coincident = 2, Point = 3, Empty = 4 }

    /// <summary>Old-style POLYLINE: owns its vertices.</summary>
    public class Polyline2d : Curve, IEnumerable
    {
        internal List<Vertex2d> Verts = new List<Vertex2d>();
        bool closed;
        public Polyline2d() { }
        public Polyline2d(Poly2dType type, Point3dCollection vertices, double elevation, bool closed, double startWidth, double endWidth, DoubleCollection bulges)
        {
            PolyType = type; Elevation = elevation; this.closed = closed;
            for (int i = 0; i < vertices.Count; i++) Verts.Add(new Vertex2d(vertices[i], bulges != null && i < bulges.Count ? bulges[i] : 0, startWidth, endWidth, 0));
        }
        public Poly2dType PolyType { get; set; }
        public Matrix3d Ecs => Matrix3d.PlaneToWorld(Normal) * Matrix3d.Displacement(new Vector3d(0, 0, Elevation));
        public override bool Closed { get => closed; set => closed = value; }
        public double Elevation { get; set; }
        public double Thickness { get; set; }
        public double DefaultStartWidth { get; set; }
        public double DefaultEndWidth { get; set; }
        public double Length => S.Sum(s => s.Length);
        public ObjectId AppendVertex(Vertex2d v) { Verts.Add(v); if (Db != null && v.Db == null) Db.AddObject(v, H); return v.ObjectId; }
        internal IEnumerable<Vertex2d> Vertices() => Verts;
        public IEnumerator GetEnumerator()
        {
            foreach (var v in Verts) if (Db != null && v.Db == null) Db.AddObject(v, H);
            return Verts.Select(v => v.ObjectId).ToList().GetEnumerator();
        }
        internal override void OnAppended() { foreach (var v in Verts) if (v.Db == null) Db.AddObject(v, H); }
        internal override IEnumerable<Seg> Segs()
        {
            int n = closed ? Verts.Count : Verts.Count - 1;
            for (int i = 0; i < n; i++) yield return Seg.Bulge(Verts[i].Position, Verts[(i + 1) % Verts.Count].Position, Verts[i].Bulge, Normal);
        }
        public override void TransformBy(Matrix3d m) { foreach (var v in Verts) v.Position = v.Position.TransformBy(m); }
        public override void Explode(DBObjectCollection set) { foreach (var s in S) { Entity e = s.Arc ? (Entity)Polyline.ArcFrom(s) : new Line(s.A, s.B); e.SetPropertiesFrom(this); set.Add(e); } }
        /// <summary>
        /// Only the type changes in this stub. AutoCAD also recomputes the fit or spline vertices,
        /// and Straighten removes them.
        /// </summary>
        public void ConvertToPolyType(Poly2dType type) { PolyType = type; }
        public void Straighten() { PolyType = Poly2dType.SimplePoly; }
        internal override IEnumerable<long> OwnedHandles() => base.OwnedHandles().Concat(Verts.Where(v => v.H != 0).Select(v => v.H));
    }

    public class Vertex2d : Entity
    {
        public Vertex2d() { }
        public Vertex2d(Point3d position, double bulge, double startWidth, double endWidth, double tangent) { Position = position; Bulge = bulge; StartWidth = startWidth; EndWidth = endWidth; Tangent = tangent; }
        public Point3d Position { get; set; }
        public double Bulge { get; set; }
        public double StartWidth { get; set; }
        public double EndWidth { get; set; }
        public double Tangent { get; set; }
        public Vertex2dType VertexType { get; set; }
        internal override IEnumerable<Point3d> Points() { yield return Position; }
    }

    public class PolylineVertex3d : Entity
    {
        public PolylineVertex3d() { }
        public PolylineVertex3d(Point3d position) { Position = position; }
        public Point3d Position { get; set; }
        internal override IEnumerable<Point3d> Points() { yield return Position; }
    }

    public class Polyline3d : Curve, IEnumerable
    {
        internal List<PolylineVertex3d> Verts = new List<PolylineVertex3d>();
        bool closed;
        public Polyline3d() { }
        public Polyline3d(Poly3dType type, Point3dCollection vertices, bool closed) { PolyType = type; this.closed = closed; foreach (Point3d p in vertices) Verts.Add(new PolylineVertex3d(p)); }
        public Poly3dType PolyType { get; set; }
        public override bool Closed { get => closed; set => closed = value; }
        public double Length => S.Sum(s => s.Length);
        public ObjectId AppendVertex(PolylineVertex3d v) { Verts.Add(v); if (Db != null && v.Db == null) Db.AddObject(v, H); return v.ObjectId; }
        public IEnumerator GetEnumerator() { foreach (var v in Verts) if (Db != null && v.Db == null) Db.AddObject(v, H); return Verts.Select(v => v.ObjectId).ToList().GetEnumerator(); }
        internal override void OnAppended() { foreach (var v in Verts) if (v.Db == null) Db.AddObject(v, H); }
        internal override IEnumerable<Seg> Segs() { int n = closed ? Verts.Count : Verts.Count - 1; for (int i = 0; i < n; i++) yield return Seg.Line(Verts[i].Position, Verts[(i + 1) % Verts.Count].Position); }
        public override void TransformBy(Matrix3d m) { foreach (var v in Verts) v.Position = v.Position.TransformBy(m); }
        public override void Explode(DBObjectCollection set) { foreach (var s in S) { var l = new Line(s.A, s.B); l.SetPropertiesFrom(this); set.Add(l); } }
        internal override IEnumerable<long> OwnedHandles() => base.OwnedHandles().Concat(Verts.Where(v => v.H != 0).Select(v => v.H));
    }

    public class DBPoint : Entity
    {
        public DBPoint() { }
        public DBPoint(Point3d p) { Position = p; }
        public Point3d Position { get; set; }
        public Vector3d Normal { get; set; } = Vector3d.ZAxis;
        public double Thickness { get; set; }
        internal override IEnumerable<Point3d> Points() { yield return Position; }
        public override void TransformBy(Matrix3d m) { Position = Position.TransformBy(m); }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(10, Position); }
    }

    public class Solid : Entity
    {
        readonly Point3d[] pts = new Point3d[4];
        public Solid() { }
        public Solid(Point3d a, Point3d b, Point3d c) : this(a, b, c, c) { }
        public Solid(Point3d a, Point3d b, Point3d c, Point3d d) { pts[0] = a; pts[1] = b; pts[2] = c; pts[3] = d; }
        public Point3d GetPointAt(short i) => pts[i];
        public void SetPointAt(short i, Point3d p) => pts[i] = p;
        internal override IEnumerable<Point3d> Points() => pts;
        public override void TransformBy(Matrix3d m) { for (int i = 0; i < 4; i++) pts[i] = pts[i].TransformBy(m); }
    }

    public class Face : Entity
    {
        readonly Point3d[] pts = new Point3d[4];
        public Face() { }
        /// <summary>
        /// The four edge-visibility flags are ignored in this stub, whereas AutoCAD stores them on
        /// the face.
        /// </summary>
        public Face(Point3d a, Point3d b, Point3d c, Point3d d, bool e0, bool e1, bool e2, bool e3) { pts[0] = a; pts[1] = b; pts[2] = c; pts[3] = d; }
        public Point3d GetVertexAt(short i) => pts[i];
        internal override IEnumerable<Point3d> Points() => pts;
        public override void TransformBy(Matrix3d m) { for (int i = 0; i < 4; i++) pts[i] = pts[i].TransformBy(m); }
    }
}
