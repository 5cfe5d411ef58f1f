/*
 * Builds a closed four-vertex polyline outline for a jamb from a base point, a width and a depth,
 * then records its corner and side-midpoint positions as properties. Each constructor stores the
 * dimensions, calls createJamb2d with the base point and then setPoints, which reads that
 * outline's vertices and segments, so the two calls must run in that order.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using System.Windows.Forms;
using aCommon;
using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using System.Windows;
using System.Drawing;
using aColor = Autodesk.AutoCAD.Colors.Color;

namespace dordeLin
{
    public class JambClass
    {

        //defined widths and depths
        public static double[] defaultJambWidths = new double[] { 1, 1.5, 2, 2.5, 3 };
        /// <summary>
        /// Preset width and depth values; nothing in this class reads either array.
        /// </summary>
        public static double[] defaultJambDepths = new double[] { 1, 1.5, 2, 2.5, 3, 3.5, 4, 4.5, 5, 5.5, 6 };

        //variables
        public double jambWidth
        {
            get;
            set;
        }

        public double jambDepth
        {
            get;
            set;
        }
        
        public LayerTableRecord jambLayer
        {
            get;
            set;
        }

        private Point3d basePoint
        {
            get;
            set;
        }

        public Polyline jamb2d
        {
            get;
            set;
        }

        public Point3d leftBotPoint
        {
            get;
            set;
        }

        public Point3d leftMidPoint
        {
            get;
            set;
        }

        public Point3d leftTopPoint
        {
            get;
            set;
        }

        public Point3d rightBotPoint
        {
            get;
            set;
        }

        public Point3d rightMidPoint
        {
            get;
            set;
        }

        public Point3d rightTopPoint
        {
            get;
            set;
        }

        /// <summary>
        /// Plane through the origin with a Z-axis normal, used by Convert2d to turn the 3D base
        /// point into the 2D vertex that a Polyline takes.
        /// </summary>
        private Plane planeXY = new Plane(new Point3d(0,0,0), Vector3d.ZAxis);

        //full constructor
        public JambClass(Point3d _basePoint, double _jambWidth, double _jambDepth, LayerTableRecord _jambLayer)
        {
            basePoint = _basePoint;
            jambWidth = _jambWidth;
            jambDepth = _jambDepth;
            jambLayer = _jambLayer;
            // setPoints reads vertices of jamb2d, so the outline is built first; when jambWidth or
            // jambDepth is zero or less, createJamb2d returns null instead of an outline.
            jamb2d = createJamb2d(basePoint);
            setPoints();
        }
        
        //constructor with only jamb dimensions
        public JambClass(double _jambWidth, double _jambDepth)
        {
            jambWidth = _jambWidth;
            jambDepth = _jambDepth;
            basePoint = Point3d.Origin;
            // This constructor leaves jambLayer null, so the outline keeps its default layer.
            jamb2d = createJamb2d(basePoint);
            setPoints();
        }
        

        //function to create polyline object
        private Polyline createJamb2d(Point3d basePoint)
        {
            if(jambWidth > 0 && jambDepth > 0)
            {
                //create a polyline object centered on the 'top' plan endpoint
                //where the top is the outside of a wall and the bottom is the inside of a wall
                Polyline pline = new Polyline(4);
                // Vertex 0 is the base point, vertex 1 is jambWidth from it at angle 0, and
                // vertices 2 and 3 are jambDepth past vertices 1 and 0 at the converted 90; base
                // (0,0) with width 2 and depth 4 gives (0,0),(2,0),(2,4),(0,4) if the conversion
                // yields π/2.
                pline.AddVertexAt(0, basePoint.Convert2d(planeXY), 0, 0, 0);
                pline.AddVertexAt(1, pline.GetPoint2dAt(0).Polar(0, jambWidth), 0, 0, 0);
                pline.AddVertexAt(2, pline.GetPoint2dAt(1).Polar(Common.Angles.Degrees_Radians_Conversion(90, false), jambDepth), 0, 0, 0);
                pline.AddVertexAt(3, pline.GetPoint2dAt(0).Polar(Common.Angles.Degrees_Radians_Conversion(90, false), jambDepth), 0, 0, 0);
                // Closing adds segment 3 from vertex 3 back to vertex 0, which setPoints uses for
                // the left midpoint.
                pline.Closed = true;
                if (jambLayer != null)
                    pline.Layer = jambLayer.Name;
                return pline;
            }
            return null;
        }

        //function to set jamb corners
        private void setPoints()
        {
            //set points jamb
            leftBotPoint = jamb2d.GetPoint3dAt(0);
            // Segment 3 joins vertex 3 to vertex 0 and segment 1 joins vertex 1 to vertex 2, so
            // both midpoints lie halfway along the depth sides, (0,2,0) and (2,2,0) for the
            // example outline.
            leftMidPoint = jamb2d.GetLineSegmentAt(3).MidPoint;
            leftTopPoint = jamb2d.GetPoint3dAt(3);
            rightBotPoint = jamb2d.GetPoint3dAt(1);
            rightMidPoint = jamb2d.GetLineSegmentAt(1).MidPoint;
            rightTopPoint = jamb2d.GetPoint3dAt(2);
        }
    }
}
