/*
 * Registers two AutoCAD commands that try out the point-based selection in Methods. ssGetAtPoint
 * runs it at the drawing origin and ignores the result; ssGetAtPoint2 asks for a point, selects
 * around it with the Suprs size while leaving a marker polyline, and reports how many entities
 * were found.
 */
using aCommon;
using aCommon.beta;
using aCommon.Extensions;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using Common;

using System;
using System.Linq;

namespace selectionSetTools
{
    public class Commands
    {
        #region COMMAND METHODS
        [Autodesk.AutoCAD.Runtime.CommandMethod("ssGetAtPoint", Autodesk.AutoCAD.Runtime.CommandFlags.UsePickSet)]
        public void ssGetAtPoint()
        {
            // The returned set is discarded, so this command shows nothing to the user.
            Methods.ssGetAtPoint(Point3d.Origin);
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("ssGetAtPoint2", Autodesk.AutoCAD.Runtime.CommandFlags.UsePickSet)]
        public void ssGetAtPoint2()
        {
            PromptPointOptions pOpts = new PromptPointOptions("\nClick a point on a wall:");
            PromptPointResult pRes = Application.DocumentManager.MdiActiveDocument.Editor.GetPoint(pOpts);
            if (pRes.Status == PromptStatus.OK)
            {
                SelectionSet ss = Methods.ssGetAtPoint(pRes.Value, (int)SSCommonMethods.pickboxSizes.Suprs, true);
                // ss is null when the selection fails or finds nothing, so no dialog appears in
                // that case.
                if (ss != null)
                {
                    Application.ShowAlertDialog(string.Format("Entitys at point selected: {0}", ss.GetObjectIds().Count()));
                }
            }
        }
        #endregion // COMMAND METHODS
    }
}
