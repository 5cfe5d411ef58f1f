/*
 * A two-dimensional triangle that keeps its corners twice, as the fields m_p0 to m_p2 and as the
 * array m_pts; every constructor and Set overload updates both. Orientation comes from
 * AlgebricArea, which IsClockwise and IsInside rely on. Conversion and transformation return new
 * triangles and leave this one unchanged.
 */
using System;
using AcAp = Autodesk.AutoCAD.ApplicationServices.Application;
using Autodesk.AutoCAD.Geometry;

namespace aCommon
{
    /// <summary>
    /// Triangle Class - 2D
    /// </summary>
    public class Triangle2d
    {
        // Private Member Variables
        private Point2d m_p0;
        /// <summary>
        /// The corners are also kept in m_pts, and each writer must keep the two in step.
        /// </summary>
        private Point2d m_p1;
        private Point2d m_p2;
        /// <summary>
        /// With the empty constructor, this holds three default points, matching the default
        /// fields.
        /// </summary>
        private Point2d[] m_pts = new Point2d[3];
        const double pi = Math.PI;

        #region ctor
        /// <summary>
        /// ctor - empty
        /// </summary>
        public Triangle2d()
        {
        }

        /// <summary>
        /// ctor
        /// </summary>
        public Triangle2d(Point2d[] pts)
        {
            // The array needs at least three elements, and only the first three are read.
            this.m_p0 = pts[0];
            this.m_p1 = pts[1];
            this.m_p2 = pts[2];

            // The caller's array itself is kept, not a copy, so ToArray and the indexer share it
            // with the caller.
            m_pts = pts;
        }

        /// <summary>
        /// ctor
        /// </summary>
        public Triangle2d(Point2d a, Point2d b, Point2d c)
        {
            this.m_p0 = a;
            this.m_p1 = b;
            this.m_p2 = c;

            m_pts = new Point2d[] { m_p0, m_p1, m_p2 };
        }

        /// <summary>
        /// ctor
        /// </summary>
        public Triangle2d(Point2d org, Vector2d v1, Vector2d v2)
        {
            this.m_p0 = org;
            // The vectors are offsets from org; for example, org (1,1) with v1 (2,0) gives a
            // second corner at (3,1).
            this.m_p1 = org + v1;
            this.m_p2 = org + v2;

            m_pts = new Point2d[] { m_p0, m_p1, m_p2 };
        }
        #endregion ctor

        #region Properties

        /// <summary>
        /// The index must be 0, 1 or 2; the setter writes into m_pts and then calls Set, so the
        /// named corner fields match the array.
        /// </summary>
        public Point2d this[int i]
        {
            get
            {
                return m_pts[i];
            }
            set
            {
                m_pts[i] = value;
                Set(m_pts);
            }
        }

        #endregion Properties

        // General Application Methods

        // Property: AlgebricArea is positive if triangle ABC is anti-clockwise, negative if clockwise.
        public double AlgebricArea
        {
            get
            {
                // Half the cross product of the edge vectors from p0; for example,
                // (0,0),(1,0),(0,1) gives (1*1 - 0*0)/2 = 0.5.
                return ((m_p1.X - m_p0.X) * (m_p2.Y - m_p0.Y) - (m_p2.X - m_p0.X) * (m_p1.Y - m_p0.Y)) / 2;
            }
        }

        // Property: Centroid of the triangle
        public Point2d Centroid
        {
            get
            {
                // This adds the other two corners as vectors to p0 and divides by 3; for example,
                // (0,0),(3,0),(0,3) gives (1,1).
                return (m_p0 + m_p1.GetAsVector() + m_p2.GetAsVector()) / 3;
            }
        }

        // Property: Is clockwise?
        public bool IsClockwise
        {
            get
            {
                // A degenerate triangle with zero area counts as not clockwise.
                return AlgebricArea < 0d;
            }
        }
        /// <summary>
        /// Convert3d
        /// </summary>
        public Triangle3d Convert3d(Plane plane)
        {
            // Each corner is mapped through GeomExt.Convert3d with the plane, in array order.
            return new Triangle3d(Array.ConvertAll<Point2d, Point3d>(m_pts,
                x => (GeomExt.Convert3d(x, plane))));
        }

        /// <summary>
        /// Convert3d
        /// </summary>
        public Triangle3d Convert3d(Vector3d normal, double elevation)
        {
            return new Triangle3d(Array.ConvertAll<Point2d, Point3d>(m_pts,
                x => (GeomExt.Convert3d(x, normal, elevation))));
        }

        /// <summary>
        /// GetAngleAt
        /// </summary>
        public double GetAngleAt(int index)
        {
            double angle;
            Point2d p = this[index];
            // The two edges at a vertex run to the next two corners, taken cyclically; index 2
            // uses corners 0 and 1.
            Vector2d p1 = p.GetVectorTo(this[(index + 1) % 3]);
            angle = p1.GetAngleTo(this[index].GetVectorTo(this[(index + 2) % 3]));

            if (angle > 2 * pi)
            {
                return 2 * pi - angle;
            }
            else
            {
                return angle;
            }
        }

        /// <summary>
        /// Inverse
        /// </summary>
        public Triangle2d Inverse()
        {
            // Swapping the last two corners reverses the order, so AlgebricArea changes sign.
            return new Triangle2d(m_p0, m_p2, m_p1);
        }

        /// <summary>
        /// IsInside
        /// </summary>
        public bool IsInside(Point2d pt)
        {
            // build the three triangles
            Triangle2d t1 = new Triangle2d(pt, m_p0, m_p1);
            Triangle2d t2 = new Triangle2d(pt, m_p1, m_p2);
            Triangle2d t3 = new Triangle2d(pt, m_p2, m_p0);

            // The point is inside when all three sub-triangles share one orientation. On an edge,
            // one sub-triangle has zero area and counts as not clockwise, so an edge point is
            // reported inside for a counter-clockwise triangle and outside for a clockwise one.
            return
                (t1.IsClockwise && t2.IsClockwise && t3.IsClockwise) || // all clockwise
                (!t1.IsClockwise && !t2.IsClockwise && !t3.IsClockwise); // all counter clockwise
        }

        /// <summary>
        /// Set
        /// </summary>
        public void Set(Point2d[] pts)
        {
            this.m_p0 = pts[0];
            this.m_p1 = pts[1];
            this.m_p2 = pts[2];
            // As in the array constructor, the passed array is kept by reference.
            m_pts = pts;
        }

        /// <summary>
        /// Set
        /// </summary>
        public void Set(Point2d a, Point2d b, Point2d c)
        {
            this.m_p0 = a;
            this.m_p1 = b;
            this.m_p2 = c;

            m_pts = new Point2d[] { a, b, c };
        }

        /// <summary>
        /// Set
        /// </summary>
        public void Set(Point2d org, Vector2d v1, Vector2d v2)
        {
            this.m_p0 = org;
            this.m_p1 = org + v1;
            this.m_p2 = org + v2;

            m_pts = new Point2d[] { m_p0, m_p1, m_p2 };
        }

        /// <summary>
        /// ToArray
        /// </summary>
        public Point2d[] ToArray()
        {
            // This returns the internal array itself, so writing to it changes m_pts but not the
            // corner fields.
            return m_pts;
        }

        /// <summary>
        /// TransformBy
        /// </summary>
        public Triangle2d TransformBy(Matrix2d mat)
        {
            // ConvertAll builds a fresh array, so the new triangle shares nothing with this one.
            return new Triangle2d(
            Array.ConvertAll<Point2d, Point2d>(
            m_pts, p => p.TransformBy(mat)));
        }
    }
}
