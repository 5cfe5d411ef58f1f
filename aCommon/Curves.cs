/*
 * Tests whether a point lies on a curve in two ways: GetDistAtPoint throwing means off the curve,
 * or the gap to the closest point is within the global EqualPoint tolerance.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace aCommon {
    public class Curves {
        public bool isPointOnCurveGDAP(Curve cv, Point3d pt) {
            try {
                cv.GetDistAtPoint(pt);
                return true;
            } catch {
                return false;
            }
        }
        public bool isPointOnCurveGCP(Curve cv, Point3d pt) {
            try {
                Vector3d vDif = cv.GetClosestPointTo(pt, false) - pt;
                double dLen = vDif.Length;
                Tolerance fTol = Tolerance.Global;
                return dLen <= fTol.EqualPoint;
            } catch {
                return false;
            }
        }
    }
}
