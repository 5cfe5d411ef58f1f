// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.Geometry (points, vectors, matrices, planes) with real maths.
using System;
using System.Collections.Generic;

namespace Autodesk.AutoCAD.Geometry
{
    public struct Tolerance
    {
        public Tolerance(double equalVector, double equalPoint) { EqualVector = equalVector; EqualPoint = equalPoint; }
        public double EqualVector { get; }
        public double EqualPoint { get; }
        public static Tolerance Global => new Tolerance(1e-10, 1e-10);
    }

    public struct Vector2d
    {
        public Vector2d(double x, double y) { X = x; Y = y; }
        public double X { get; }
        public double Y { get; }
        public static Vector2d XAxis => new Vector2d(1, 0);
        public static Vector2d YAxis => new Vector2d(0, 1);
        public double Length => Math.Sqrt(X * X + Y * Y);
        public double Angle { get { double a = Math.Atan2(Y, X); return a < 0 ? a + 2 * Math.PI : a; } }
        public Vector2d GetNormal() { double l = Length; return l == 0 ? this : new Vector2d(X / l, Y / l); }
        public double DotProduct(Vector2d v) => X * v.X + Y * v.Y;
        public double GetAngleTo(Vector2d v) => Math.Acos(Math.Max(-1, Math.Min(1, GetNormal().DotProduct(v.GetNormal()))));
        public Vector2d Negate() => new Vector2d(-X, -Y);
        public Vector2d MultiplyBy(double s) => new Vector2d(X * s, Y * s);
        public Vector2d RotateBy(double a) => new Vector2d(X * Math.Cos(a) - Y * Math.Sin(a), X * Math.Sin(a) + Y * Math.Cos(a));
        public Vector2d GetPerpendicularVector() => new Vector2d(-Y, X);
        public bool IsParallelTo(Vector2d v) => Math.Abs(X * v.Y - Y * v.X) < 1e-10 * Math.Max(1, Length * v.Length);
        public Vector3d Convert3d() => new Vector3d(X, Y, 0);
        public static Vector2d operator +(Vector2d a, Vector2d b) => new Vector2d(a.X + b.X, a.Y + b.Y);
        public static Vector2d operator -(Vector2d a, Vector2d b) => new Vector2d(a.X - b.X, a.Y - b.Y);
        public static Vector2d operator -(Vector2d a) => a.Negate();
        public static Vector2d operator *(Vector2d a, double s) => a.MultiplyBy(s);
        public static Vector2d operator *(double s, Vector2d a) => a.MultiplyBy(s);
        public static Vector2d operator /(Vector2d a, double s) => a.MultiplyBy(1 / s);
        public override string ToString() => $"({X},{Y})";
    }

    public struct Point2d
    {
        public Point2d(double x, double y) { X = x; Y = y; }
        public Point2d(double[] xy) { X = xy[0]; Y = xy[1]; }
        public double X { get; }
        public double Y { get; }
        public static Point2d Origin => new Point2d(0, 0);
        public double this[int i] => i == 0 ? X : Y;
        public double DistanceTo(Point2d p) => (p - this).Length;
        public double GetDistanceTo(Point2d p) => (p - this).Length;
        public Point2d MultiplyBy(double s) => new Point2d(X * s, Y * s);
        public Point2d DivideBy(double s) => new Point2d(X / s, Y / s);
        public static Point2d operator *(Point2d p, double s) => p.MultiplyBy(s);
        public static Point2d operator *(double s, Point2d p) => p.MultiplyBy(s);
        public static Point2d operator /(Point2d p, double s) => p.DivideBy(s);
        public Vector2d GetVectorTo(Point2d p) => p - this;
        public Vector2d GetAsVector() => new Vector2d(X, Y);
        public Point2d Add(Vector2d v) => this + v;
        public Point2d Subtract(Vector2d v) => this - v;
        public Point3d Convert3d(Plane pl) => pl.PointOn(X, Y);
        public Point3d Convert3d() => new Point3d(X, Y, 0);
        public bool IsEqualTo(Point2d p) => DistanceTo(p) <= 1e-10;
        public bool IsEqualTo(Point2d p, Tolerance t) => DistanceTo(p) <= t.EqualPoint;
        public Point2d RotateBy(double a, Point2d c) => c + (this - c).RotateBy(a);
        public Point2d TransformBy(Matrix2d m) => m.Apply(this);
        public double[] ToArray() => new[] { X, Y };
        public static Vector2d operator -(Point2d a, Point2d b) => new Vector2d(a.X - b.X, a.Y - b.Y);
        public static Point2d operator +(Point2d a, Vector2d v) => new Point2d(a.X + v.X, a.Y + v.Y);
        public static Point2d operator -(Point2d a, Vector2d v) => new Point2d(a.X - v.X, a.Y - v.Y);
        public static bool operator ==(Point2d a, Point2d b) => a.X == b.X && a.Y == b.Y;
        public static bool operator !=(Point2d a, Point2d b) => !(a == b);
        public override bool Equals(object o) => o is Point2d p && p == this;
        public override int GetHashCode() => X.GetHashCode() ^ Y.GetHashCode() * 31;
        public override string ToString() => $"({X},{Y})";
    }

    public struct Vector3d
    {
        public Vector3d(double x, double y, double z) { X = x; Y = y; Z = z; }
        public Vector3d(double[] xyz) { X = xyz[0]; Y = xyz[1]; Z = xyz.Length > 2 ? xyz[2] : 0; }
        public double X { get; }
        public double Y { get; }
        public double Z { get; }
        public static Vector3d XAxis => new Vector3d(1, 0, 0);
        public static Vector3d YAxis => new Vector3d(0, 1, 0);
        public static Vector3d ZAxis => new Vector3d(0, 0, 1);
        public double this[int i] => i == 0 ? X : i == 1 ? Y : Z;
        public double Length => Math.Sqrt(X * X + Y * Y + Z * Z);
        public double LengthSqrd => X * X + Y * Y + Z * Z;
        public bool IsZeroLength() => Length < 1e-12;
        public Vector3d GetNormal() { double l = Length; return l == 0 ? this : new Vector3d(X / l, Y / l, Z / l); }
        public Vector3d GetNormal(Tolerance t) { double l = Length; return l <= t.EqualVector ? this : new Vector3d(X / l, Y / l, Z / l); }
        public Vector3d Negate() => new Vector3d(-X, -Y, -Z);
        public Vector3d MultiplyBy(double s) => new Vector3d(X * s, Y * s, Z * s);
        public Vector3d DivideBy(double s) => new Vector3d(X / s, Y / s, Z / s);
        public Vector3d Add(Vector3d v) => this + v;
        public Vector3d Subtract(Vector3d v) => this - v;
        public double DotProduct(Vector3d v) => X * v.X + Y * v.Y + Z * v.Z;
        public Vector3d CrossProduct(Vector3d v) => new Vector3d(Y * v.Z - Z * v.Y, Z * v.X - X * v.Z, X * v.Y - Y * v.X);
        public double GetAngleTo(Vector3d v) => Math.Acos(Math.Max(-1, Math.Min(1, GetNormal().DotProduct(v.GetNormal()))));
        public double GetAngleTo(Vector3d v, Vector3d reference)
        {
            double a = GetAngleTo(v);
            return CrossProduct(v).DotProduct(reference) < 0 ? 2 * Math.PI - a : a;
        }
        /// <summary>Angle of the vector projected on the plane of the normal, measured from the plane's X axis.</summary>
        public double AngleOnPlane(Plane plane)
        {
            var cs = plane.GetCoordinateSystem();
            double a = Math.Atan2(DotProduct(cs.Yaxis), DotProduct(cs.Xaxis));
            return a < 0 ? a + 2 * Math.PI : a;
        }
        public Vector2d Convert2d(Plane plane) { var cs = plane.GetCoordinateSystem(); return new Vector2d(DotProduct(cs.Xaxis), DotProduct(cs.Yaxis)); }
        public Vector3d GetPerpendicularVector() => Math.Abs(X) < 0.9 ? CrossProduct(XAxis).GetNormal() : CrossProduct(YAxis).GetNormal();
        public bool IsParallelTo(Vector3d v) => CrossProduct(v).Length <= 1e-10 * Math.Max(1, Length * v.Length);
        public bool IsParallelTo(Vector3d v, Tolerance t) => CrossProduct(v).Length <= t.EqualVector * Math.Max(1, Length * v.Length);
        public bool IsPerpendicularTo(Vector3d v) => Math.Abs(GetNormal().DotProduct(v.GetNormal())) <= 1e-10;
        public bool IsCodirectionalTo(Vector3d v) => IsParallelTo(v) && DotProduct(v) > 0;
        public bool IsEqualTo(Vector3d v) => (this - v).Length <= 1e-10;
        public bool IsEqualTo(Vector3d v, Tolerance t) => (this - v).Length <= t.EqualVector;
        public Vector3d RotateBy(double angle, Vector3d axis) => TransformBy(Matrix3d.Rotation(angle, axis, Point3d.Origin));
        public Vector3d TransformBy(Matrix3d m) => m.ApplyVector(this);
        public double[] ToArray() => new[] { X, Y, Z };
        public static Vector3d operator +(Vector3d a, Vector3d b) => new Vector3d(a.X + b.X, a.Y + b.Y, a.Z + b.Z);
        public static Vector3d operator -(Vector3d a, Vector3d b) => new Vector3d(a.X - b.X, a.Y - b.Y, a.Z - b.Z);
        public static Vector3d operator -(Vector3d a) => a.Negate();
        public static Vector3d operator *(Vector3d a, double s) => a.MultiplyBy(s);
        public static Vector3d operator *(double s, Vector3d a) => a.MultiplyBy(s);
        public static Vector3d operator *(Matrix3d m, Vector3d a) => a.TransformBy(m);
        public static Vector3d operator /(Vector3d a, double s) => a.DivideBy(s);
        public static bool operator ==(Vector3d a, Vector3d b) => a.X == b.X && a.Y == b.Y && a.Z == b.Z;
        public static bool operator !=(Vector3d a, Vector3d b) => !(a == b);
        public override bool Equals(object o) => o is Vector3d v && v == this;
        public override int GetHashCode() => X.GetHashCode() ^ Y.GetHashCode() * 31 ^ Z.GetHashCode() * 17;
        public override string ToString() => $"({X},{Y},{Z})";
    }

    public struct Point3d
    {
        public Point3d(double x, double y, double z) { X = x; Y = y; Z = z; }
        public Point3d(double[] xyz) { X = xyz[0]; Y = xyz[1]; Z = xyz.Length > 2 ? xyz[2] : 0; }
        public Point3d(Plane plane, Point2d p) { this = plane.PointOn(p.X, p.Y); }
        public double X { get; }
        public double Y { get; }
        public double Z { get; }
        public static Point3d Origin => new Point3d(0, 0, 0);
        public double this[int i] => i == 0 ? X : i == 1 ? Y : Z;
        public double DistanceTo(Point3d p) => (p - this).Length;
        public Vector3d GetVectorTo(Point3d p) => p - this;
        public Vector3d GetAsVector() => new Vector3d(X, Y, Z);
        public Point3d Add(Vector3d v) => this + v;
        public Point3d Subtract(Vector3d v) => this - v;
        public Point3d MultiplyBy(double s) => new Point3d(X * s, Y * s, Z * s);
        public Point3d DivideBy(double s) => new Point3d(X / s, Y / s, Z / s);
        public Point2d Convert2d(Plane plane) { var cs = plane.GetCoordinateSystem(); var v = this - cs.Origin; return new Point2d(v.DotProduct(cs.Xaxis), v.DotProduct(cs.Yaxis)); }
        public bool IsEqualTo(Point3d p) => DistanceTo(p) <= 1e-10;
        public bool IsEqualTo(Point3d p, Tolerance t) => DistanceTo(p) <= t.EqualPoint;
        public Point3d TransformBy(Matrix3d m) => m.ApplyPoint(this);
        public Point3d RotateBy(double angle, Vector3d axis, Point3d center) => TransformBy(Matrix3d.Rotation(angle, axis, center));
        public Point3d ScaleBy(double s, Point3d center) => center + (this - center) * s;
        public Point3d Mirror(Plane plane) => TransformBy(Matrix3d.Mirroring(plane));
        public Point3d OrthoProject(Plane plane) => this - plane.Normal * (this - plane.PointOnPlane).DotProduct(plane.Normal);
        /// <summary>
        /// The direction argument is ignored in this stub and the point is always projected along
        /// the plane normal, unlike AutoCAD, which projects the point onto the plane along the
        /// given direction.
        /// </summary>
        public Point3d Project(Plane plane, Vector3d dir) => OrthoProject(plane);
        public double[] ToArray() => new[] { X, Y, Z };
        public static Vector3d operator -(Point3d a, Point3d b) => new Vector3d(a.X - b.X, a.Y - b.Y, a.Z - b.Z);
        public static Point3d operator +(Point3d a, Vector3d v) => new Point3d(a.X + v.X, a.Y + v.Y, a.Z + v.Z);
        public static Point3d operator -(Point3d a, Vector3d v) => new Point3d(a.X - v.X, a.Y - v.Y, a.Z - v.Z);
        public static Point3d operator *(Matrix3d m, Point3d p) => p.TransformBy(m);
        public static Point3d operator *(Point3d p, double s) => p.MultiplyBy(s);
        public static Point3d operator *(double s, Point3d p) => p.MultiplyBy(s);
        public static Point3d operator /(Point3d p, double s) => p.DivideBy(s);
        public static bool operator ==(Point3d a, Point3d b) => a.X == b.X && a.Y == b.Y && a.Z == b.Z;
        public static bool operator !=(Point3d a, Point3d b) => !(a == b);
        public override bool Equals(object o) => o is Point3d p && p == this;
        public override int GetHashCode() => X.GetHashCode() ^ Y.GetHashCode() * 31 ^ Z.GetHashCode() * 17;
        public override string ToString() => $"({X},{Y},{Z})";
    }

    public struct Scale3d
    {
        public Scale3d(double s) { X = Y = Z = s; }
        public Scale3d(double x, double y, double z) { X = x; Y = y; Z = z; }
        public double X { get; }
        public double Y { get; }
        public double Z { get; }
        public double this[int i] => i == 0 ? X : i == 1 ? Y : Z;
        public bool IsProportional() => Math.Abs(X - Y) < 1e-10 && Math.Abs(Y - Z) < 1e-10;
        public static Scale3d operator *(Scale3d a, double s) => new Scale3d(a.X * s, a.Y * s, a.Z * s);
        public override string ToString() => $"({X},{Y},{Z})";
    }

    public struct CoordinateSystem3d
    {
        public CoordinateSystem3d(Point3d origin, Vector3d xAxis, Vector3d yAxis) { Origin = origin; Xaxis = xAxis; Yaxis = yAxis; }
        public Point3d Origin { get; }
        public Vector3d Xaxis { get; }
        public Vector3d Yaxis { get; }
        public Vector3d Zaxis => Xaxis.CrossProduct(Yaxis).GetNormal();
    }

    /// <summary>A 4x4 transform, row major, applied to column vectors.</summary>
    public struct Matrix3d
    {
        readonly double[] m;
        public Matrix3d(double[] values) { m = (double[])values.Clone(); }
        double[] M => m ?? new double[] { 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1 };
        public double this[int row, int col] => M[row * 4 + col];
        public static Matrix3d Identity => new Matrix3d(new double[] { 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1 });
        public static Matrix3d Displacement(Vector3d v) => new Matrix3d(new double[] { 1, 0, 0, v.X, 0, 1, 0, v.Y, 0, 0, 1, v.Z, 0, 0, 0, 1 });
        public static Matrix3d Scaling(double s, Point3d c) => Displacement(c.GetAsVector()) * new Matrix3d(new double[] { s, 0, 0, 0, 0, s, 0, 0, 0, 0, s, 0, 0, 0, 0, 1 }) * Displacement(-c.GetAsVector());
        public static Matrix3d Rotation(double a, Vector3d axis, Point3d c)
        {
            var u = axis.GetNormal(); double cs = Math.Cos(a), sn = Math.Sin(a), t = 1 - cs;
            var r = new Matrix3d(new double[] {
                t*u.X*u.X+cs, t*u.X*u.Y-sn*u.Z, t*u.X*u.Z+sn*u.Y, 0,
                t*u.X*u.Y+sn*u.Z, t*u.Y*u.Y+cs, t*u.Y*u.Z-sn*u.X, 0,
                t*u.X*u.Z-sn*u.Y, t*u.Y*u.Z+sn*u.X, t*u.Z*u.Z+cs, 0, 0, 0, 0, 1 });
            return Displacement(c.GetAsVector()) * r * Displacement(-c.GetAsVector());
        }
        public static Matrix3d Mirroring(Plane p)
        {
            var n = p.Normal.GetNormal(); var o = p.PointOnPlane.GetAsVector();
            var r = new Matrix3d(new double[] { 1-2*n.X*n.X, -2*n.X*n.Y, -2*n.X*n.Z, 0, -2*n.X*n.Y, 1-2*n.Y*n.Y, -2*n.Y*n.Z, 0, -2*n.X*n.Z, -2*n.Y*n.Z, 1-2*n.Z*n.Z, 0, 0, 0, 0, 1 });
            return Displacement(o) * r * Displacement(-o);
        }
        public static Matrix3d Mirroring(LinearEntity3d l) => Rotation(Math.PI, l.Direction, l.PointOnLine);
        public static Matrix3d Mirroring(Point3d p) => Scaling(-1, p);
        public static Matrix3d AlignCoordinateSystem(Point3d fo, Vector3d fx, Vector3d fy, Vector3d fz, Point3d to, Vector3d tx, Vector3d ty, Vector3d tz)
            => CoordinateSystem(to, tx, ty, tz) * CoordinateSystem(fo, fx, fy, fz).Inverse();
        static Matrix3d CoordinateSystem(Point3d o, Vector3d x, Vector3d y, Vector3d z)
            => new Matrix3d(new double[] { x.X, y.X, z.X, o.X, x.Y, y.Y, z.Y, o.Y, x.Z, y.Z, z.Z, o.Z, 0, 0, 0, 1 });
        public static Matrix3d PlaneToWorld(Vector3d normal) => PlaneToWorld(new Plane(Point3d.Origin, normal));
        public static Matrix3d PlaneToWorld(Plane p) { var cs = p.GetCoordinateSystem(); return CoordinateSystem(cs.Origin, cs.Xaxis, cs.Yaxis, cs.Zaxis); }
        public static Matrix3d WorldToPlane(Vector3d normal) => PlaneToWorld(normal).Inverse();
        public static Matrix3d WorldToPlane(Plane p) => PlaneToWorld(p).Inverse();
        public CoordinateSystem3d CoordinateSystem3d => new CoordinateSystem3d(Translation.GetAsPoint(), ApplyVector(Vector3d.XAxis), ApplyVector(Vector3d.YAxis));
        public Vector3d Translation => new Vector3d(M[3], M[7], M[11]);
        /// <summary>
        /// Always returns true in this stub, whatever the matrix holds, whereas AutoCAD's
        /// IsUniscaledOrtho actually tests whether the matrix is orthogonal with a uniform scale,
        /// so a skewed or non-uniformly scaled matrix passes here but fails in AutoCAD.
        /// </summary>
        public bool IsUniscaledOrtho() => true;
        public double GetScale() => ApplyVector(Vector3d.XAxis).Length;
        public Matrix3d PostMultiplyBy(Matrix3d o) => this * o;
        public Matrix3d PreMultiplyBy(Matrix3d o) => o * this;
        public Matrix3d Transpose() { var a = M; var r = new double[16]; for (int i = 0; i < 4; i++) for (int j = 0; j < 4; j++) r[i * 4 + j] = a[j * 4 + i]; return new Matrix3d(r); }
        public double[] ToArray() => (double[])M.Clone();
        public Matrix3d Inverse()
        {
            var a = new double[4, 8]; var s = M;
            for (int i = 0; i < 4; i++) { for (int j = 0; j < 4; j++) a[i, j] = s[i * 4 + j]; a[i, i + 4] = 1; }
            for (int c = 0; c < 4; c++)
            {
                int p = c; for (int r = c + 1; r < 4; r++) if (Math.Abs(a[r, c]) > Math.Abs(a[p, c])) p = r;
                for (int j = 0; j < 8; j++) { var t = a[c, j]; a[c, j] = a[p, j]; a[p, j] = t; }
                double d = a[c, c]; if (d == 0) return Identity;
                for (int j = 0; j < 8; j++) a[c, j] /= d;
                for (int r = 0; r < 4; r++) if (r != c) { double f = a[r, c]; for (int j = 0; j < 8; j++) a[r, j] -= f * a[c, j]; }
            }
            var res = new double[16]; for (int i = 0; i < 4; i++) for (int j = 0; j < 4; j++) res[i * 4 + j] = a[i, j + 4];
            return new Matrix3d(res);
        }
        internal Point3d ApplyPoint(Point3d p) { var a = M; return new Point3d(a[0]*p.X+a[1]*p.Y+a[2]*p.Z+a[3], a[4]*p.X+a[5]*p.Y+a[6]*p.Z+a[7], a[8]*p.X+a[9]*p.Y+a[10]*p.Z+a[11]); }
        internal Vector3d ApplyVector(Vector3d p) { var a = M; return new Vector3d(a[0]*p.X+a[1]*p.Y+a[2]*p.Z, a[4]*p.X+a[5]*p.Y+a[6]*p.Z, a[8]*p.X+a[9]*p.Y+a[10]*p.Z); }
        public static Matrix3d operator *(Matrix3d x, Matrix3d y)
        {
            var a = x.M; var b = y.M; var r = new double[16];
            for (int i = 0; i < 4; i++) for (int j = 0; j < 4; j++) { double s = 0; for (int k = 0; k < 4; k++) s += a[i * 4 + k] * b[k * 4 + j]; r[i * 4 + j] = s; }
            return new Matrix3d(r);
        }
        public override string ToString() => string.Join(",", M);
    }

    public static class PointExtensions
    {
        public static Point3d GetAsPoint(this Vector3d v) => new Point3d(v.X, v.Y, v.Z);
    }

    public struct Matrix2d
    {
        readonly double a, b, c, d, e, f;
        Matrix2d(double a, double b, double c, double d, double e, double f) { this.a = a; this.b = b; this.c = c; this.d = d; this.e = e; this.f = f; }
        public static Matrix2d Identity => new Matrix2d(1, 0, 0, 0, 1, 0);
        public static Matrix2d Displacement(Vector2d v) => new Matrix2d(1, 0, v.X, 0, 1, v.Y);
        public static Matrix2d Rotation(double ang, Point2d c) { double cs = Math.Cos(ang), sn = Math.Sin(ang); return new Matrix2d(cs, -sn, c.X - cs * c.X + sn * c.Y, sn, cs, c.Y - sn * c.X - cs * c.Y); }
        public static Matrix2d Scaling(double s, Point2d c) => new Matrix2d(s, 0, c.X - s * c.X, 0, s, c.Y - s * c.Y);
        internal Point2d Apply(Point2d p) => new Point2d(a * p.X + b * p.Y + c, d * p.X + e * p.Y + f);
    }

    public class Plane
    {
        public Plane() : this(Point3d.Origin, Vector3d.ZAxis) { }
        public Plane(Point3d origin, Vector3d normal) { PointOnPlane = origin; Normal = normal.GetNormal(); }
        public Plane(Point3d origin, Vector3d u, Vector3d v) : this(origin, u.CrossProduct(v)) { xAxis = u.GetNormal(); }
        Vector3d? xAxis;
        public Point3d PointOnPlane { get; }
        public Vector3d Normal { get; }
        public CoordinateSystem3d GetCoordinateSystem()
        {
            var n = Normal; Vector3d x;
            if (xAxis.HasValue) x = xAxis.Value;
            else
            {   // the arbitrary axis rule of drawing files
                x = (Math.Abs(n.X) < 1.0 / 64 && Math.Abs(n.Y) < 1.0 / 64) ? Vector3d.YAxis.CrossProduct(n).GetNormal() : Vector3d.ZAxis.CrossProduct(n).GetNormal();
            }
            return new CoordinateSystem3d(PointOnPlane, x, n.CrossProduct(x).GetNormal());
        }
        internal Point3d PointOn(double u, double v) { var cs = GetCoordinateSystem(); return cs.Origin + cs.Xaxis * u + cs.Yaxis * v; }
        public double DistanceTo(Point3d p) => Math.Abs((p - PointOnPlane).DotProduct(Normal));
        public Point3d ClosestPointTo(Point3d p) => p.OrthoProject(this);
    }

    public abstract class Entity3d { }
    public abstract class Curve3d : Entity3d
    {
        public abstract Point3d StartPoint { get; }
        public abstract Point3d EndPoint { get; }
        /// <summary>
        /// Returns the query point itself in this stub unless a subclass overrides it, unlike
        /// AutoCAD, which computes the real closest point on the curve; CircularArc3d does not
        /// override it, so IsOn is always true for arcs here.
        /// </summary>
        public virtual Point3d GetClosestPointTo(Point3d p) => p;
        public bool IsOn(Point3d p) => GetClosestPointTo(p).DistanceTo(p) <= 1e-8;
        public bool IsOn(Point3d p, Tolerance t) => GetClosestPointTo(p).DistanceTo(p) <= t.EqualPoint;
    }

    public abstract class LinearEntity3d : Curve3d
    {
        public Point3d PointOnLine { get; protected set; }
        public Vector3d Direction { get; protected set; }
        public virtual bool Bounded => false;
        public override Point3d StartPoint => PointOnLine;
        public override Point3d EndPoint => PointOnLine + Direction;
        public double ParamOf(Point3d p) { double l = Direction.LengthSqrd; return l == 0 ? 0 : (p - PointOnLine).DotProduct(Direction) / l; }
        public override Point3d GetClosestPointTo(Point3d p) { double t = ParamOf(p); if (Bounded) t = Math.Max(0, Math.Min(1, t)); return PointOnLine + Direction * t; }
        public Point3d[] IntersectWith(LinearEntity3d o)
        {
            var d1 = Direction; var d2 = o.Direction; var n = d1.CrossProduct(d2);
            if (n.Length < 1e-12) return null;
            var w = o.PointOnLine - PointOnLine;
            double t = w.CrossProduct(d2).DotProduct(n) / n.LengthSqrd, s = w.CrossProduct(d1).DotProduct(n) / n.LengthSqrd;
            var p = PointOnLine + d1 * t; var q = o.PointOnLine + d2 * s;
            if (p.DistanceTo(q) > 1e-8) return null;
            if ((Bounded && (t < -1e-10 || t > 1 + 1e-10)) || (o.Bounded && (s < -1e-10 || s > 1 + 1e-10))) return null;
            return new[] { p };
        }
    }

    public class Line3d : LinearEntity3d
    {
        public Line3d() { }
        public Line3d(Point3d a, Point3d b) { PointOnLine = a; Direction = b - a; }
        public Line3d(Point3d a, Vector3d dir) { PointOnLine = a; Direction = dir; }
    }

    public class LineSegment3d : LinearEntity3d
    {
        public LineSegment3d() { }
        public LineSegment3d(Point3d a, Point3d b) { PointOnLine = a; Direction = b - a; }
        public override bool Bounded => true;
        public double Length => Direction.Length;
        public Point3d MidPoint => PointOnLine + Direction * 0.5;
        public void Set(Point3d a, Point3d b) { PointOnLine = a; Direction = b - a; }
    }

    public class LineSegment2d
    {
        public LineSegment2d() { }
        public LineSegment2d(Point2d a, Point2d b) { StartPoint = a; EndPoint = b; }
        public Point2d StartPoint { get; set; }
        public Point2d EndPoint { get; set; }
        public double Length => StartPoint.DistanceTo(EndPoint);
        public Point2d MidPoint => new Point2d((StartPoint.X + EndPoint.X) / 2, (StartPoint.Y + EndPoint.Y) / 2);
        public Vector2d Direction => EndPoint - StartPoint;
        public Point2d[] IntersectWith(LineSegment2d o)
        {
            var r = Direction; var s = o.Direction; double d = r.X * s.Y - r.Y * s.X;
            if (Math.Abs(d) < 1e-12) return null;
            var w = o.StartPoint - StartPoint; double t = (w.X * s.Y - w.Y * s.X) / d, u = (w.X * r.Y - w.Y * r.X) / d;
            if (t < -1e-10 || t > 1 + 1e-10 || u < -1e-10 || u > 1 + 1e-10) return null;
            return new[] { StartPoint + r * t };
        }
    }

    public class CircularArc2d
    {
        public CircularArc2d() { }
        public CircularArc2d(Point2d center, double radius) { Center = center; Radius = radius; EndAngle = 2 * Math.PI; }
        /// <summary>The arc through three points.</summary>
        public CircularArc2d(Point2d a, Point2d b, Point2d c)
        {
            double d = 2 * (a.X * (b.Y - c.Y) + b.X * (c.Y - a.Y) + c.X * (a.Y - b.Y));
            double ux = ((a.X * a.X + a.Y * a.Y) * (b.Y - c.Y) + (b.X * b.X + b.Y * b.Y) * (c.Y - a.Y) + (c.X * c.X + c.Y * c.Y) * (a.Y - b.Y)) / d;
            double uy = ((a.X * a.X + a.Y * a.Y) * (c.X - b.X) + (b.X * b.X + b.Y * b.Y) * (a.X - c.X) + (c.X * c.X + c.Y * c.Y) * (b.X - a.X)) / d;
            Center = new Point2d(ux, uy); Radius = Center.DistanceTo(a);
            double sa = (a - Center).Angle, ea = (c - Center).Angle;
            IsClockWise = (b.X - a.X) * (c.Y - a.Y) - (b.Y - a.Y) * (c.X - a.X) < 0;
            StartAngle = IsClockWise ? ea : sa; EndAngle = IsClockWise ? sa : ea;
            StartPoint = a; EndPoint = c;
        }
        /// <summary>The arc between two points with a polyline bulge.</summary>
        public CircularArc2d(Point2d a, Point2d b, double bulge, bool bulgeFlag)
        {
            double ang = 4 * Math.Atan(bulge), chord = a.DistanceTo(b);
            Radius = Math.Abs(chord / (2 * Math.Sin(ang / 2)));
            var mid = new Point2d((a.X + b.X) / 2, (a.Y + b.Y) / 2);
            double h = Radius * Math.Cos(ang / 2) * Math.Sign(bulge);
            var n = (b - a).GetNormal().GetPerpendicularVector();
            Center = mid + n * h; IsClockWise = bulge < 0;
            StartPoint = a; EndPoint = b;
            double sa = (a - Center).Angle, ea = (b - Center).Angle;
            StartAngle = IsClockWise ? ea : sa; EndAngle = IsClockWise ? sa : ea;
        }
        public Point2d Center { get; set; }
        public double Radius { get; set; }
        public double StartAngle { get; set; }
        public double EndAngle { get; set; }
        public bool IsClockWise { get; set; }
        public Point2d StartPoint { get; set; }
        public Point2d EndPoint { get; set; }
        public Vector2d ReferenceVector => Vector2d.XAxis;
    }

    public class CircularArc3d : Curve3d
    {
        public CircularArc3d() { }
        public CircularArc3d(Point3d center, Vector3d normal, double radius) { Center = center; Normal = normal; Radius = radius; EndAngle = 2 * Math.PI; }
        public CircularArc3d(Point3d a, Point3d b, Point3d c)
        {
            var n = (b - a).CrossProduct(c - a).GetNormal(); var pl = new Plane(a, n);
            var arc = new CircularArc2d(a.Convert2d(pl), b.Convert2d(pl), c.Convert2d(pl));
            Center = arc.Center.Convert3d(pl); Normal = n; Radius = arc.Radius; start = a; end = c;
            StartAngle = 0; EndAngle = arc.IsClockWise ? 2 * Math.PI - (arc.EndAngle - arc.StartAngle) : ((c - Center).AngleOnPlane(pl) - (a - Center).AngleOnPlane(pl) + 4 * Math.PI) % (2 * Math.PI);
        }
        Point3d? start, end;
        public Point3d Center { get; set; }
        public Vector3d Normal { get; set; }
        public double Radius { get; set; }
        public double StartAngle { get; set; }
        public double EndAngle { get; set; }
        public override Point3d StartPoint => start ?? new Plane(Center, Normal).PointOn(Radius * Math.Cos(StartAngle), Radius * Math.Sin(StartAngle));
        public override Point3d EndPoint => end ?? new Plane(Center, Normal).PointOn(Radius * Math.Cos(EndAngle), Radius * Math.Sin(EndAngle));
    }

    public class Point3dCollection : System.Collections.ObjectModel.Collection<Point3d>
    {
        public Point3dCollection() { }
        public Point3dCollection(Point3d[] pts) { foreach (var p in pts) Add(p); }
        public void AddRange(IEnumerable<Point3d> pts) { foreach (var p in pts) Add(p); }
        public Point3d[] ToArray() { var a = new Point3d[Count]; CopyTo(a, 0); return a; }
        public new int IndexOf(Point3d p) => base.IndexOf(p);
    }

    public class Point2dCollection : System.Collections.ObjectModel.Collection<Point2d>
    {
        public Point2dCollection() { }
        public Point2dCollection(Point2d[] pts) { foreach (var p in pts) Add(p); }
        public Point2d[] ToArray() { var a = new Point2d[Count]; CopyTo(a, 0); return a; }
    }

    public class DoubleCollection : System.Collections.ObjectModel.Collection<double>
    {
        public DoubleCollection() { }
        public DoubleCollection(double[] v) { foreach (var d in v) Add(d); }
    }

    public class IntegerCollection : System.Collections.ObjectModel.Collection<int> { }
}
