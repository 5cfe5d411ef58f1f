/*
 * Builds the two parallel edge lines of a straight wall segment from a start point, an end point
 * and a width. Each constructor stores the points and width, then makeLines asks Methods.getPoints
 * for four corner points, passing the imported wallJustification, the segment angle and half the
 * width. Points 0 and 1 form the left edge and points 2 and 3 the right edge. Each edge is then
 * cut or stretched to where it meets the matching edge of a neighbouring wall, when one is given.
 * The width, points and corners are static, so every new instance overwrites the values that
 * earlier instances read.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Common;
using static dordeLin.Wall2;

namespace dordeLin
{
    public class WallClass
    {
        /// <summary>
        /// Static, so it is shared by all instances and holds the width of the most recently
        /// constructed wall.
        /// </summary>
        private static double width { get; set; }
        /// <summary>
        /// Holds the corner points from the latest makeLines call in any instance, not per wall.
        /// </summary>
        public static Point3dCollection rawPoints { get; set; }

        public static Point3d startPoint { get; set; }

        public static Point3d endPoint { get; set; }

        private Point3d leftStartPoint { get; set; }
        private Point3d leftEndPoint { get; set; }
        private Point3d rightStartPoint { get; set; }
        private Point3d rightEndPoint { get; set; }
        /// <summary>
        /// Neighbour edges are optional; a null neighbour leaves that end at its raw corner point.
        /// </summary>
        private Line prevLeftLine { get; set; }
        private Line prevRightLine { get; set; }
        public Line leftLine { get; set; }
        public Line rightLine { get; set; }
        private Line nextLeftLine { get; set; }
        private Line nextRightLine { get; set; }
        public double leftLength { get; set; }
        public double rightLength { get; set; }

        public WallClass(Point3d _startPoint, Point3d _endPoint, double _width)
        {
            startPoint = _startPoint;
            endPoint = _endPoint;
            width = _width;

            makeLines();
        }

        /// <summary>
        /// Joins the new wall only at its start, to the previous wall's edges.
        /// </summary>
        public WallClass(Point3d _startPoint, Point3d _endPoint, double _width, Line _prevLeftLine, Line _prevRightLine)
        {
            startPoint = _startPoint;
            endPoint = _endPoint;
            width = _width;
            prevLeftLine = _prevLeftLine;
            prevRightLine = _prevRightLine;

            makeLines();
        }
        /// <summary>
        /// Joins the new wall at both ends, to the previous and the next wall's edges.
        /// </summary>
        public WallClass(Point3d _startPoint, Point3d _endPoint, double _width, Line _nextLeftLine, Line _nextRightLine, Line _prevLeftLine, Line _prevRightLine)
        {
            startPoint = _startPoint;
            endPoint = _endPoint;
            width = _width;
            nextLeftLine = _nextLeftLine;
            nextRightLine = _nextRightLine;
            prevLeftLine = _prevLeftLine;
            prevRightLine = _prevRightLine;

            makeLines();
        }

        /// <summary>
        /// Requires getPoints to return exactly four points; otherwise lineLeft or lineRight
        /// returns null and reading Length throws a NullReferenceException.
        /// </summary>
        private void makeLines()
        {
            rawPoints = Methods.getPoints(wallJustification, startPoint, endPoint, angleBtwPoints(), halfWallWidth());
            leftLine = lineLeft();
            rightLine = lineRight();
            leftLength = leftLine.Length;
            rightLength = rightLine.Length;
        }

        /// <summary>
        /// For example, a width of 200 gives an offset of 100 on each side.
        /// </summary>
        private double halfWallWidth()
        {
            return width / 2;
        }

        /// <summary>
        /// Subtracts end from start, so the angle is that of the vector pointing from end back to
        /// start in the XY plane; start (0,0) and end (10,0) give (-10,0), an angle of π.
        /// </summary>
        private double angleBtwPoints()
        {
            Plane plane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
            return (startPoint.Convert2d(plane) - endPoint.Convert2d(plane)).Angle;
        }

        private double angle090()
        {
            double degree90 = Angles.Degrees_Radians_Conversion(90, false);
            return angleBtwPoints() + degree90;
        }
        private double angle270()
        {
            double degree270 = Angles.Degrees_Radians_Conversion(270, false);
            return angleBtwPoints() + degree270;
        }

        private Line lineLeft()
        {
            //create line from 0 - 1
            if (rawPoints != null && rawPoints.Count == 4)
            {
                Point3dCollection result = new Point3dCollection();
                result.Add(rawPoints[0]);
                result.Add(rawPoints[1]);

                // The left edge is only ever intersected with the neighbours' left edges.
                Point3dCollection resultInters = getLinePoints(result, prevLeftLine, nextLeftLine);

                if (resultInters != null && resultInters.Count == 2)
                {
                    var line = new Line(resultInters[0], resultInters[1]);
                    return line;
                }
            }

            return null;
        }
        private Line lineRight()
        {
            //create line from 2 - 3
            if (rawPoints != null && rawPoints.Count == 4)
            {
                Point3dCollection result = new Point3dCollection();
                result.Add(rawPoints[2]);
                result.Add(rawPoints[3]);

                // The right edge is likewise matched only to the neighbours' right edges.
                Point3dCollection resultInters = getLinePoints(result, prevRightLine, nextRightLine);

                if (resultInters != null && resultInters.Count == 2)
                {
                    var line = new Line(resultInters[0], resultInters[1]);
                    return line;
                }
            }

            return null;
        }

        /// <summary>
        /// Returns the start and end for one edge, preferring intersections with the neighbour
        /// lines over the raw points; returns null unless given exactly two points.
        /// </summary>
        private Point3dCollection getLinePoints(Point3dCollection points, Line prevLine, Line nextLine)
        {
            if (points != null && points.Count == 2)
            {
                // A default Point3d is the origin, which serves as the "no intersection" marker; a
                // real intersection lying exactly at the origin is therefore replaced by the raw
                // point.
                Point3d inters3d = new Point3d();

                if (prevLine != null)
                {
                    Point3d[] inters = aCommon.Methods.inters(prevLine.StartPoint, prevLine.EndPoint, points[0], points[1], false);

                    //inters with previous line
                    if (inters != null)
                    {
                        // Only the first reported intersection is used.
                        inters3d = inters[0];
                    }
                }

                //use start point
                if (inters3d == Point3d.Origin)
                {
                    inters3d = points[0];
                }

                Point3d inters3dNext = new Point3d();
                if (nextLine != null)
                {
                    Point3d[] inters = aCommon.Methods.inters(nextLine.StartPoint, nextLine.EndPoint, points[0], points[1], false);
                    if (inters != null)
                    {
                        inters3dNext = inters[0];
                    }
                }

                //use end point
                if (inters3dNext == Point3d.Origin)
                {
                    inters3dNext = points[1];
                }

                // Keeps start-then-end order, so the resulting Line runs in the same direction as
                // the raw edge.
                Point3dCollection resultInter = new Point3dCollection();
                resultInter.Add(inters3d);
                resultInter.Add(inters3dNext);

                return resultInter;
            }

            return null;
        }
    }
}
