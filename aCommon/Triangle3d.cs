using Autodesk.AutoCAD.Geometry;

namespace aCommon
{
    /// <summary>
    /// Triangle Class - 3D: the three corners that Triangle2d.Convert3d gives.
    /// </summary>
    public class Triangle3d
    {
        private Point3d[] m_pts;

        /// <summary>
        /// ctor - from an array of three points
        /// </summary>
        public Triangle3d(Point3d[] pts)
        {
            m_pts = pts;
        }
    }
}
