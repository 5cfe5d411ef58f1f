/*
 * Interactive preview used by DemountableWall while the user picks each next wall point. Sampler
 * reads the cursor and the Undo and Close keywords and records them in public fields, which the
 * caller reads after Editor.Drag returns. WorldDraw outlines the segment from basePoint to the
 * cursor using the same panel width, depth and end-filler rule as the panels the command later
 * draws. The caller must set basePoint and cPoints before dragging.
 */
using System;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.GraphicsSystem;
using aCommon;
using Angles = Common.Angles;

namespace prideRa
{
    public class DemountableWallJig : DrawJig
    {
        public Point3d basePoint = Point3d.Origin;
        public Point3d cursorPoint;
        public int justificationIndex;

        /// <summary>
        /// Number of points already placed; it decides which keywords are offered.
        /// </summary>
        public int cPoints = 0;
        public bool bUndo = false;
        public bool bClose = false;

        private static DemountableWallJig currentJig;

        private static Plane planeXY = new Plane(new Point3d(0.0, 0.0, 0.0), Vector3d.ZAxis);
        /// <summary>
        /// Static initializers run once when the class is first used, so these refer to whichever
        /// document was active then.
        /// </summary>
        private static Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
        private static Database acCurDb = acActiveDoc.Database;
        private static Autodesk.AutoCAD.EditorInput.Editor acActiveDocEd = acActiveDoc.Editor;

        private DBText text;

        protected override SamplerStatus Sampler(JigPrompts prompts)
        {
            JigPromptPointOptions jigOpts = new JigPromptPointOptions();

            // NullResponseAccepted lets Enter end the drag with a status other than OK, which the
            // command treats as finishing.
            jigOpts.UserInputControls = (UserInputControls.GovernedByOrthoMode
                                            | UserInputControls.NullResponseAccepted
                                            | UserInputControls.NoZeroResponseAccepted
                                            | UserInputControls.Accept3dCoordinates
                                            | UserInputControls.GovernedByUCSDetect);


            jigOpts.Message = "\nSelect a wall point: ";

            jigOpts.AppendKeywordsToMessage = true;

            if (cPoints > 0)
            {
                jigOpts.Keywords.Add ( "Undo");
            }
            if (cPoints > 2)
            {
                jigOpts.Keywords.Add ( "Close");
            }

            jigOpts.BasePoint = basePoint;
            jigOpts.UseBasePoint = true;

            PromptPointResult res = prompts.AcquirePoint(jigOpts);
            if (res.Status == PromptStatus.Cancel)
            {
                return SamplerStatus.Cancel;
            }

            // A keyword sets its flag and returns OK without moving cursorPoint; an unmatched
            // keyword falls through to the point check.
            if (res.Status == PromptStatus.Keyword)
            {
                switch (res.StringResult)
                {
                    case "Undo":
                        bUndo = true;
                        return SamplerStatus.OK;
                    case "Close":
                        bClose = true;
                        return SamplerStatus.OK;
                }
            }

            // Returning NoChange when the cursor has not moved avoids redrawing the preview.
            if (res.Value.IsEqualTo(cursorPoint))
            {
                return SamplerStatus.NoChange;
            }
            else
            {
                cursorPoint = res.Value;
            }

            return SamplerStatus.OK;
        }

        /// <summary>
        /// Intercepts a Tab key press, toggles the current jig's justification index, resets the
        /// cursor position to provoke a fresh sample, and swallows the key by returning true.
        /// </summary>
        private class JigMessageFilter : IMessageFilter
        {
            private int WM_KEYDOWN = 0x0100;

            public bool PreFilterMessage(ref Message m)
            {
                if (m.Msg == WM_KEYDOWN && (int)m.WParam == (int)Keys.Tab)
                {
                    DemountableWallJig.currentJig.MoveOffsetIndex();
                    Cursor.Position = Cursor.Position; // Calls MouseMove event
                    return true;
                }
                else
                {
                    return false;
                }
            }
        }

        /// <summary>
        /// Uses the same split as the command: with 100 units and 36 wide panels the cross lines
        /// fall at 0, 14, 50, 86 and 100.
        /// </summary>
        protected override bool WorldDraw(WorldDraw draw)
        {
            double panelD = DemountableWall.panelDepth;
            double panelW = DemountableWall.panelWidth;

            double ptAng = (cursorPoint.Convert2d(planeXY) - basePoint.Convert2d(planeXY)).Angle;
            double wallAngle = ptAng;
            double leftAngle = ptAng + Angles.radians090;
            double backAngle = ptAng + Angles.radians180;
            double rightAngle = ptAng + Angles.radians270;

            double degWallAngle = Angles.Degrees_Radians_Conversion(wallAngle, true);
            double degLeftAngle = Angles.Degrees_Radians_Conversion(leftAngle, true);
            double degBackAngle = Angles.Degrees_Radians_Conversion(backAngle, true);
            double degRightAngle = Angles.Degrees_Radians_Conversion(rightAngle, true);

            double distBtwnPts = basePoint.DistanceTo(cursorPoint);
            double numPanels = System.Math.Truncate(distBtwnPts / panelW);
            double totalPanelWidth = numPanels * panelW;
            double leftoverWidth = (distBtwnPts - totalPanelWidth) / 2.0;

            //
            // Draw APIdrawAidLine
            //
            // Left side
            //
            Point3d pt1 = aCommon.GeomExt.Polar(basePoint, leftAngle, (panelD / 2.0));
            // The two side lines run half the depth to either side of the base-to-cursor line.
            Point3d pt2 = aCommon.GeomExt.Polar(cursorPoint, leftAngle, (panelD / 2.0));
            Line vectorLeftADL = new Line(pt1, pt2);

            draw.Geometry.Draw(vectorLeftADL);

            //
            // Right side
            //
            pt1 = aCommon.GeomExt.Polar(basePoint, rightAngle, (panelD / 2.0));
            pt2 = aCommon.GeomExt.Polar(cursorPoint, rightAngle, (panelD / 2.0));
            Line vectorRightADL = new Line(pt1, pt2);

            draw.Geometry.Draw(vectorRightADL);

            //
            // Along wall panel line from ADLs
            //
            Line vectorWall = new Line(vectorLeftADL.StartPoint, vectorRightADL.StartPoint);
            draw.Geometry.Draw(vectorWall);

            // 
            // Panel lines
            //
            pt1 = aCommon.GeomExt.Polar(vectorLeftADL.StartPoint, wallAngle, leftoverWidth);
            pt2 = aCommon.GeomExt.Polar(vectorRightADL.StartPoint, wallAngle, leftoverWidth);
            vectorWall = new Line(pt1, pt2);
            draw.Geometry.Draw(vectorWall);

            Point3d firstPt = pt1;
            // Each divider starts on the left side line and goes the full depth in the right
            // direction, ending on the right side line.
            for (int i = 0; i < numPanels; i++)
            {
                Point3d prevPt = aCommon.GeomExt.Polar(firstPt, wallAngle, panelW);
                pt2 = aCommon.GeomExt.Polar(prevPt, rightAngle, panelD);

                vectorWall = new Line(prevPt, pt2);
                draw.Geometry.Draw(vectorWall);

                firstPt = prevPt;
            }

            vectorWall = new Line(vectorLeftADL.EndPoint, vectorRightADL.EndPoint);
            draw.Geometry.Draw(vectorWall);

            return true;
        }

        /// <summary>
        /// Flips justificationIndex between 0 and 1.
        /// </summary>
        public void MoveOffsetIndex()
        {
            if (justificationIndex == 0)
            {
                justificationIndex = 1;
            }
            else
            {
                justificationIndex = 0;
            }
        }

        public void Cleanup()
        {
        }
    }
}
