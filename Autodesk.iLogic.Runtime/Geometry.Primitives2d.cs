/*
 * Provides small value types for 2D geometry: points, vectors, axis-aligned boxes, and line and
 * polyline curves that find the point on themselves nearest a given point. Points and vectors
 * combine through operators: a point minus a point gives a vector, and a point plus a vector gives
 * a point. GLine2d builds its delta vector from these operators. GPolyline2d finds its nearest
 * vertex, then asks GLine2d for the nearest point on two segments chosen around that vertex, and
 * returns whichever is closer. The close-point searches compare squared distances throughout, so
 * no square root is taken.
 */
namespace Autodesk.iLogic.Runtime
{
   using System;
   using System.Collections.Generic;
   using System.Linq;

   /// <summary>
   /// Two dimensional line.
   /// </summary>
   public class GLine2d : IGCurve2d
   {
      private GPoint2d m_startPoint;
      private GPoint2d m_endPoint;
      /// <summary>
      /// Vector from start to end, computed once in the constructor. The endpoints are private and
      /// never reassigned, so it stays valid.
      /// </summary>
      private GVector2d m_delta;
      /// <summary>
      /// Cached lengths, where -1 means not yet computed because a real length is never negative.
      /// Length and LengthSquared fill them on first read.
      /// </summary>
      private double m_length;
      private double m_lengthSquared;

      public GLine2d(GPoint2d a, GPoint2d b)
      {
         m_startPoint = a;
         m_endPoint = b;
         m_delta = b - a;
         m_length = -1;
         m_lengthSquared = -1;
      }

      public GPoint2d StartPoint
      {
         get { return m_startPoint; }
      }

      public GPoint2d EndPoint
      {
         get { return m_endPoint; }
      }

      public double Length
      {
         get
         {
            if (m_length < 0)
            {
               m_length = m_delta.Length;
            }

            return m_length;
         }
      }

      public double LengthSquared
      {
         get
         {
            if (m_lengthSquared < 0)
            {
               m_lengthSquared = m_delta.LengthSquared;
            }

            return m_lengthSquared;
         }
      }

      public GVector2d Delta
      {
         get { return m_delta; }
      }

      /// <summary>
      /// Projects otherPoint onto the delta vector and clamps the result to the ends, then returns
      /// the squared distance to that point through distanceSquared. Example: segment (0,0)-(4,0)
      /// and point (1,3) give toPoint (1,3), dot 4, LengthSquared 16 and fraction 0.25, so the
      /// projection is (1,0) and distanceSquared is 9.
      /// </summary>
      public GPoint2d GetClosePoint(GPoint2d otherPoint, out double distanceSquared)
      {
         GVector2d toPoint = otherPoint - m_startPoint;

         // The dot product measures how far along delta the point lies, scaled by the segment's
         // length. Comparing it with 0 and with LengthSquared tells whether the projection falls
         // before the segment, past it, or inside it.
         double dotProduct = m_delta.Dot(toPoint);

         // Before the start point ?
         // Use distance to start point.
         if (dotProduct <= 0)
         {
            // A zero-length segment always lands here because its dot product is 0, which keeps
            // the division below from dividing by zero.
            distanceSquared = toPoint.LengthSquared;
            return m_startPoint;
         }

         // Past the end point ?
         // Use distance to end point.
         if (dotProduct >= LengthSquared)
         {
            distanceSquared = otherPoint.DistanceToSquared(m_endPoint);
            return m_endPoint;
         }

         // Project the point onto the line.
         double fraction = dotProduct / LengthSquared;
         // Interpolates between the endpoints with weights (1 - fraction) and fraction. Here
         // fraction lies strictly between 0 and 1.
         GPoint2d projectionOnLine = new GPoint2d(
             (1 - fraction) * m_startPoint.X + fraction * m_endPoint.X,
             (1 - fraction) * m_startPoint.Y + fraction * m_endPoint.Y);

         distanceSquared = otherPoint.DistanceToSquared(projectionOnLine);

         return projectionOnLine;
      }
   }

   /// <summary>
   /// A 2 dimensional point.
   /// </summary>
   public struct GPoint2d
   {
      /// <summary>
      /// X and Y are mutable fields, so the indexer, GBox2d.SetValue and GBox2d's center
      /// constructor can change one coordinate in place.
      /// </summary>
      public double X;
      public double Y;

      public GPoint2d(double x, double y)
      {
         X = x;
         Y = y;
      }

      public GPoint2d(Inventor.Point2d p)
      {
         X = p.X;
         Y = p.Y;
      }

      /// <summary>
      /// Index 0 reads or writes X. Any other index, not only 1, reads or writes Y.
      /// </summary>
      public double this[int i]
      {
         get { return i == 0 ? X : Y; }

         set
         {
            if (i == 0)
            {
               X = value;
            }
            else
            {
               Y = value;
            }
         }
      }

      /// <summary>
      /// Equality is exact on both coordinates with no tolerance, so points that differ only by
      /// rounding error compare unequal.
      /// </summary>
      public static bool operator ==(GPoint2d a, GPoint2d b)
      {
         return a.X == b.X && a.Y == b.Y;
      }

      public static bool operator !=(GPoint2d a, GPoint2d b)
      {
         return a.X != b.X || a.Y != b.Y;
      }

      public override bool Equals(System.Object other)
      {
         return other is GPoint2d && Equals((GPoint2d) other);
      }

      private bool Equals(GPoint2d other)
      {
         return X == other.X && Y == other.Y;
      }

      public override int GetHashCode()
      {
         // Hashes the coordinate sum, so equal points share a hash, and so do points with the same
         // sum, such as (1,2) and (2,1).
         return (X + Y).GetHashCode();
      }

      public double DistanceTo(GPoint2d point)
      {
         double xx = point.X - X;
         double yy = point.Y - Y;
         return Math.Sqrt(xx * xx + yy * yy);
      }

      public double DistanceToSquared(GPoint2d point)
      {
         // Same as DistanceTo without the square root. The line and polyline searches compare
         // these squared values, which order the same way as distances.
         double xx = point.X - X;
         double yy = point.Y - Y;
         return xx * xx + yy * yy;
      }

      public static GPoint2d MidPoint(GPoint2d a, GPoint2d b)
      {
         return new GPoint2d((a.X + b.X) / 2, (a.Y + b.Y) / 2);
      }

      //
      // Operators
      //

      public static GVector2d operator -(GPoint2d a, GPoint2d b)
      {
         // Subtracting b from a gives the vector that leads from b to a.
         return new GVector2d(a.X - b.X, a.Y - b.Y);
      }

      public static GPoint2d operator +(GPoint2d p, GVector2d v)
      {
         return new GPoint2d(p.X + v.X, p.Y + v.Y);
      }

      // 
      // Class version of operators, used in tfl
      //

      public static GVector2d Subtract(GPoint2d a, GPoint2d b)
      {
         // Gives the same results as the - and + operators, as named static methods.
         return new GVector2d(a.X - b.X, a.Y - b.Y);
      }

      public static GPoint2d Add(GPoint2d p, GVector2d v)
      {
         return new GPoint2d(p.X + v.X, p.Y + v.Y);
      }
   }

   /// <summary>
   /// A two dimensional vector.
   /// </summary>
   public struct GVector2d
   {
      /// <summary>
      /// Unlike GPoint2d, the coordinates are readonly, so a vector changes only by building a new
      /// one, as Reverse and RoundToZero do.
      /// </summary>
      public readonly double X;
      public readonly double Y;

      public GVector2d(double x, double y)
      {
         X = x;
         Y = y;
      }

      public double this[int i]
      {
         // Read-only indexer: 0 gives X, and any other index gives Y.
         get { return i == 0 ? X : Y; }
      }

      public static bool operator ==(GVector2d a, GVector2d b)
      {
         return a.X == b.X && a.Y == b.Y;
      }

      public static bool operator !=(GVector2d a, GVector2d b)
      {
         return a.X != b.X || a.Y != b.Y;
      }

      public override bool Equals(System.Object other)
      {
         return other is GVector2d && Equals((GVector2d) other);
      }

      private bool Equals(GVector2d other)
      {
         return X == other.X && Y == other.Y;
      }

      public override int GetHashCode()
      {
         return (X + Y).GetHashCode();
      }

      public double Length
      {
         get { return Math.Sqrt(X * X + Y * Y); }
      }

      public double LengthSquared
      {
         get { return X * X + Y * Y; }
      }

      public bool IsZero
      {
         get { return X == 0 && Y == 0; }
      }

      public GVector2d Reverse()
      {
         return new GVector2d(-X, -Y);
      }

      public GVector2d RoundToZero(double eps)
      {
         // Each component whose magnitude is below eps becomes exactly 0. For example, (1e-9,
         // -2e-8) with eps 1e-6 becomes (0,0), which IsZero then reports as zero.
         return new GVector2d(Math.Abs(X) < eps ? 0 : X, Math.Abs(Y) < eps ? 0 : Y);
      }

      public double Dot(GVector2d other)
      {
         return X * other.X + Y * other.Y;
      }
   }

   /// <summary>
   /// Two dimensional box.
   /// </summary>
   public struct GBox2d
   {
      /// <summary>
      /// Nothing here checks that MinPoint lies below and left of MaxPoint. If the corners are
      /// swapped, Size and Area come out negative.
      /// </summary>
      public GPoint2d MinPoint;
      public GPoint2d MaxPoint;

      public GBox2d(Inventor.Box2d box)
      {
         MinPoint = new GPoint2d(box.MinPoint);
         MaxPoint = new GPoint2d(box.MaxPoint);
      }

      public GBox2d(GPoint2d min, GPoint2d max)
      {
         MinPoint = min;
         MaxPoint = max;
      }

      /// <summary>
      /// Places half the width and half the height on each side of the center. Example: center
      /// (10,5), width 4 and height 2 give (8,4)-(12,6).
      /// </summary>
      public GBox2d(Inventor.Point2d center, double width, double height)
      {
         MinPoint.X = center.X - width / 2;
         MinPoint.Y = center.Y - height / 2;
         MaxPoint.X = center.X + width / 2;
         MaxPoint.Y = center.Y + height / 2;
      }

      public GPoint2d this[int corner]
      {
         // Corner 0 is MinPoint, and any other value is MaxPoint.
         get { return corner == 0 ? MinPoint : MaxPoint; }

         set
         {
            if (corner == 0)
            {
               MinPoint = value;
            }
            else
            {
               MaxPoint = value;
            }
         }
      }

      public static bool operator ==(GBox2d a, GBox2d b)
      {
         return a.MinPoint == b.MinPoint && a.MaxPoint == b.MaxPoint;
      }

      public static bool operator !=(GBox2d a, GBox2d b)
      {
         return a.MinPoint != b.MinPoint || a.MaxPoint != b.MaxPoint;
      }

      public override bool Equals(System.Object other)
      {
         return other is GBox2d && Equals((GBox2d) other);
      }

      private bool Equals(GBox2d other)
      {
         return MinPoint == other.MinPoint && MaxPoint == other.MaxPoint;
      }

      public override int GetHashCode()
      {
         return (MinPoint.X + MinPoint.Y + MaxPoint.X + MaxPoint.Y).GetHashCode();
      }

      public GPoint2d Center
      {
         get { return GPoint2d.MidPoint(MinPoint, MaxPoint); }
      }

      public GVector2d Size
      {
         get { return new GVector2d(MaxPoint.X - MinPoint.X, MaxPoint.Y - MinPoint.Y); }
      }

      public double Area
      {
         get { return (MaxPoint.X - MinPoint.X) * (MaxPoint.Y - MinPoint.Y); }
      }

      public double Diagonal
      {
         get { return Size.Length; }
      }

      public bool ContainsPointFully(GPoint2d pt)
      {
         // Uses strict comparisons, so a point lying on an edge or corner of the box is not
         // contained.
         return pt.X > MinPoint.X && pt.X < MaxPoint.X && pt.Y > MinPoint.Y && pt.Y < MaxPoint.Y;
      }

      /// <summary>
      /// Compute the distance from this box to the other box in axis direction.
      /// </summary>
      /// <param name="ax"> 0 for x, 1 for y</param>
      /// <returns> Positive distance if boxes are separated.
      ///           negative overlap if they are overlapping. </returns>
      public double DistanceInDirection(int ax, GBox2d otherBox)
      {
         // Handle case if they overlap
         double a = otherBox.MinPoint[ax] - MaxPoint[ax];
         // a is the gap from this box's maximum to the other box's minimum, and it is positive
         // when the other box lies wholly beyond this one on the axis. Example on x with this box
         // [0,2] and the other [5,7]: a = 3, which is returned as the separation.
         if (a > 0.0) // we have separation
         {
            return a;
         }
         else
         {
            // b is the gap on the opposite side. If neither gap is positive the boxes overlap, and
            // the larger of the two values is returned. Example: this box [0,4] and the other
            // [3,6] give a = -1 and b = -6, so the result is -1, the overlap width.
            double b = MinPoint[ax] - otherBox.MaxPoint[ax];
            if (b > 0.0) // We have separation
            {
               return b;
            }
            else if (b > a)
            {
               return b;
            }
            else
            {
               return a;
            }
         }
      }

      //
      // Operators
      //

      public void TranslateBy(GVector2d vector)
      {
         // Moves both corners with the point-plus-vector operator, so the size is unchanged.
         // Because GBox2d is a struct, only the variable it is called on changes, not copies held
         // elsewhere.
         MinPoint += vector;
         MaxPoint += vector;
      }

      public void Expand(double distance)
      {
         // Grows the box by distance on every side, so width and height each increase by 2 *
         // distance. A negative distance shrinks it.
         MinPoint.X -= distance;
         MinPoint.Y -= distance;
         MaxPoint.X += distance;
         MaxPoint.Y += distance;
      }

      /// <summary>
      /// Set a minmax (min = 0, max = 1) x (x = 0, y = 1)
      /// </summary>
      /// <param name="side"> min = 0, max = 1</param>
      /// <param name="ax"> x = 0, y = 1 </param>
      public void SetValue(int side, int ax, double value)
      {
         // side 0 picks MinPoint and any other value picks MaxPoint. ax goes to the point indexer,
         // so 0 is X and any other value is Y.
         if (side == 0)
         {
            MinPoint[ax] = value;
         }
         else
         {
            MaxPoint[ax] = value;
         }
      }
   }

   class GPolyline2d : IGCurve2d
   {
      private List<GPoint2d> m_points;

      /// <summary>
      /// points holds coordinates interleaved as x0, y0, x1, y1 and so on, so it needs at least 2 *
      /// pointsCount entries. pointIndex steps by 2 for each vertex.
      /// </summary>
      public GPolyline2d(int pointsCount, double[] points)
      {
         m_points = new List<GPoint2d>(pointsCount);

         int pointIndex = 0;
         for (int i = 0; i < pointsCount; ++i)
         {
            m_points.Add(new GPoint2d(points[pointIndex], points[pointIndex + 1]));
            pointIndex += 2;
         }
      }

      public GPoint2d GetClosePoint(GPoint2d otherPoint, out double distanceSquared)
      {
         int closestIndex = 0;
         // Special case for poly line with 2 points: just a line.
         if (m_points.Count == 2)
         {
            GLine2d line = new GLine2d(m_points[0], m_points[1]);
            return line.GetClosePoint(otherPoint, out distanceSquared);
         }

         int index = 0;
         // The start value is so large that the first ordinary vertex replaces it. The strict <
         // keeps the earliest of equally near vertices.
         double minDist = 1.0e300;
         foreach (GPoint2d point in m_points)
         {
            double dist = otherPoint.DistanceToSquared(point);

            if (dist < minDist)
            {
               minDist = dist;
               closestIndex = index;
            }

            ++index;
         }

         // Get the other closest point that is either on previous
         // or next line.
         int i1 = closestIndex;
         int i2 = closestIndex + 1;
         int i3 = i1 - 1;

         // For an interior vertex k the segments tested are k to k+1 and k to k-1. For the last
         // vertex they are last to last-1 and 0 to 1. For vertex 0 they are 0 to 1 and last to
         // last-1, so both end vertices test the same pair. Example with 5 vertices and nearest
         // vertex 2: segments 2-3 and 2-1.
         if (closestIndex == m_points.Count - 1)
         {
            i2 = closestIndex - 1;
            i1 = 0;
            i3 = 1;
         }
         else if (closestIndex == 0)
         {
            i1 = m_points.Count - 1;
            i3 = i1 - 1;
         }

         GLine2d nextLine = new GLine2d(m_points[closestIndex], m_points[i2]);
         GPoint2d closestPoint = nextLine.GetClosePoint(otherPoint, out distanceSquared);

         GLine2d previousLine = new GLine2d(m_points[i1], m_points[i3]);
         // minDist is reused to receive the second segment's squared distance. On a tie, the first
         // segment's point is kept.
         GPoint2d closestPoint2 = previousLine.GetClosePoint(otherPoint, out minDist);

         if (minDist < distanceSquared)
         {
            distanceSquared = minDist;
            return closestPoint2;
         }

         return closestPoint;
      }
   }
}
