/*
 * Tests whether a point lies on a lightweight polyline by building each arc or line segment as a
 * geometry curve and asking it whether it contains the point.
 */
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.DatabaseServices;

namespace aCommon
{
    /// <summary>
    /// Polylines Helper Class
    /// </summary>
    public class Polylines
    {
        /// <summary>
        /// isPointOnPolyline
        /// </summary>
        public bool isPointOnPolyline(Polyline pl, Point3d pt)
        {
            bool retVal = false;
            // Segment indices run from 0 to NumberOfVertices - 1; segments of any other type get
            // no curve and are skipped.
            for (int i = 0; i < pl.NumberOfVertices; i++)
            {
                Curve3d seg = null;
                SegmentType st = pl.GetSegmentType(i);
                if (st == SegmentType.Arc)
                {
                    seg = pl.GetArcSegmentAt(i);
                }
                else if (st == SegmentType.Line)
                {
                    seg = pl.GetLineSegmentAt(i);
                }

                if (seg != null)
                {
                    retVal = seg.IsOn(pt);
                    // The loop stops at the first hit, so the result is true if any segment holds
                    // the point; a polyline with no vertices returns false.
                    if (retVal)
                    {
                        break;
                    }
                }
            }

            return retVal;
        }
    }
}
