/*
 * Interactive command that draws a demountable wall as rows of closed rectangular panel outlines.
 * A loop asks for a start point, then runs DemountableWallJig for each next point and reads its
 * Undo and Close flags. For each new segment it draws a shorter filler panel at each end with
 * whole panels between, all inside one transaction. Each outline is tagged with extended data, and
 * the lookup helpers read that tag back to tell panels from other entities. Panel sizes are public
 * static fields that the command and the jig both read.
 */
using aCommon;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Angles = Common.Angles;

namespace prideRa
{
    public class DemountableWall
    {
        public static double panelDepth = 3.0;
        public static double panelWidth = 36.0;
        public static double panelHeight = 96.0;
        public static int wallJustification = 0;   // 0 = left, 1 = right
        public static int wallEndCap = 0;          // 0 = plain, 1 = framed
        public static string xDataPanelSeg = "DemountableWallPanel";

        /// <summary>
        /// Set when the jig's Undo removed a point; cleared at the start of the next pass and read
        /// at the end of the loop to decide whether to keep going.
        /// </summary>
        public static bool bUndo = false;

        /// <summary>
        /// Projecting onto the world XY plane drops Z, so panel geometry is built flat from the
        /// picked points.
        /// </summary>
        private static Plane planeXY = new Plane(new Point3d(0.0, 0.0, 0.0), Vector3d.ZAxis);
        /// <summary>
        /// These setting strings compose the alert text of the parameterless isDemountablePanel.
        /// </summary>
        private static string sLnSlctd = prideRa.Properties.Settings.Default.sLineSelected;
        private static string sY = prideRa.Properties.Settings.Default.sYes;
        private static string sN = prideRa.Properties.Settings.Default.sNo;
        private static string sNot = prideRa.Properties.Settings.Default.sNot;

        #region Panel Placement ----------------
        public static void DemountableWallMethod()
        {
            Autodesk.AutoCAD.ApplicationServices.Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = acDoc.Editor;
            Database db = acDoc.Database;

            PromptResult pr = null;   // General return value
            Point3dCollection wallPts = new Point3dCollection();
            BlockTableRecord btrCurSpace;
            SelectionSet ss = null;
            bool bContinue = true;

            // Each pass adds one point, or removes one on Undo, and draws panels between the last
            // two points.
            do
            {
                if (bUndo)
                {
                    bUndo = false;  // Reset undo flag.
                }

                DistanceInput.bDistanceInputForm = true;

                // Reached on the first pass and again whenever Undo has removed every point;
                // cancelling this prompt ends the command with nothing drawn.
                if (wallPts.Count == 0)
                {
                    // Get base point of the panel.
                    //
                    PromptPointOptions pPtOpts = new PromptPointOptions("Wall start point: ");

                    PromptPointResult pPtRes = ed.GetPoint(pPtOpts);

                    if (pPtRes.Status != PromptStatus.OK)
                    {
                        return;
                    }

                    pr = null;    // 120921 Conversion prior to dotnet4.0

                    //
                    // Add first point to point collection
                    //
                    wallPts.Add(pPtRes.Value);  // horizontal point from start point
                }

                DemountableWallJig jig = new DemountableWallJig();
                // The jig offers Undo only when at least one point exists and Close only when more
                // than two exist.
                jig.cPoints = wallPts.Count;

                pr = null;    // 120921 Conversion prior to dotnet4.0

                if (wallPts.Count > 0)
                {
                    // The preview is rubber-banded from the most recent point.
                    jig.basePoint = wallPts[wallPts.Count - 1];
                }

                pr = ed.Drag(jig);

                //
                // 130809 - Clean up the cursor.
                //
                jig.Cleanup();

                // Keyword status means Undo or Close was chosen; both it and a picked point are
                // handled by the switch.
                if ((pr.Status == PromptStatus.OK) ||
                    (pr.Status == PromptStatus.Keyword))
                {
                    switch (jig.bUndo)
                    {
                        case true:

                            //
                            // Remove the last point from the list
                            //
                            if (wallPts.Count > 0)
                            {
                                bUndo = jig.bUndo;

                                // Removing the last point makes the next pass preview from the
                                // point before it; panels committed for that segment are not
                                // erased here.
                                wallPts.Remove(wallPts[wallPts.Count - 1]);

                                //
                                // At an active transaction to complete the cancel the operation begun in this command.
                                //
                                using (Transaction acTrans = acDoc.TransactionManager.StartTransaction())
                                {
                                    btrCurSpace = (BlockTableRecord)acTrans.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                    //
                                    // Save changes to the database.
                                    //
                                    acTrans.Commit();
                                }
                            }
                            break;

                        default:
                            // Close reuses the first point as the new end, so the last segment
                            // runs back to the start.
                            if (jig.bClose)
                            {
                                wallPts.Add(wallPts[0]);
                            }
                            else
                            {
                                wallPts.Add(jig.cursorPoint);
                            }

                            //
                            // The only way for this selection set to have a count greater than 0 
                            // is if the process to draw a panel is using the panel method.
                            //
                            ss = selectionSetTools.Methods.ssGetAtPoint(wallPts[wallPts.Count - 1]);

                            //
                            // At an active transaction to complete the cancel the operation begun in this command.
                            //
                            using (Transaction acTrans = acDoc.TransactionManager.StartTransaction())
                            {
                                // The current space is opened for write so the panel outlines can
                                // be appended to it.
                                btrCurSpace = (BlockTableRecord)acTrans.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                //
                                // Create first panel
                                //
                                // Panel boundary points
                                Point2d basePt = wallPts[wallPts.Count - 2].Convert2d(planeXY);
                                // The segment always runs from the second-to-last point to the
                                // last one just added.
                                Point2d nextPt = wallPts[wallPts.Count - 1].Convert2d(planeXY);

                                double panelD = panelDepth;
                                double panelW = panelWidth;

                                // Angle of the segment in radians; left, back and right are that
                                // angle plus 90, 180 and 270 degrees, so right is the clockwise
                                // perpendicular.
                                double ptAng = (nextPt - basePt).Angle;
                                double wallAngle = ptAng;
                                double leftAngle = ptAng + Angles.radians090;
                                double backAngle = ptAng + Angles.radians180;
                                double rightAngle = ptAng + Angles.radians270;

                                double degWallAngle = Angles.Degrees_Radians_Conversion(wallAngle, true);
                                double degLeftAngle = Angles.Degrees_Radians_Conversion(leftAngle, true);
                                double degBackAngle = Angles.Degrees_Radians_Conversion(backAngle, true);
                                double degRightAngle = Angles.Degrees_Radians_Conversion(rightAngle, true);

                                double distBtwnPts = basePt.GetDistanceTo(nextPt);
                                // Example with a 100 unit segment and 36 wide panels:
                                // Truncate(100/36) = 2 whole panels, 72 total, and (100 - 72) / 2
                                // = 14 left for each end. A 20 unit segment gives 0 panels and two
                                // 10 wide end pieces.
                                double numPanels = System.Math.Truncate(distBtwnPts / panelW);
                                double totalPanelWidth = numPanels * panelW;
                                double leftoverWidth = (distBtwnPts - totalPanelWidth) / 2.0;

                                // The outline starts half the depth to the right of the wall line,
                                // runs forward by the filler width, crosses to the left side by
                                // the full depth, and returns, giving a rectangle centred on the
                                // line.
                                Point2d pt1 = aCommon.GeomExt.Polar(basePt, rightAngle, (panelD / 2.0));
                                Point2d pt2 = aCommon.GeomExt.Polar(pt1, wallAngle, leftoverWidth);
                                Point2d pt3 = aCommon.GeomExt.Polar(pt2, leftAngle, panelD);
                                Point2d pt4 = aCommon.GeomExt.Polar(pt3, backAngle, leftoverWidth);

                                //
                                // build the panel segment
                                //
                                Polyline pline1 = new Polyline(4);
                                pline1.AddVertexAt(0, pt1, 0.0, 0.0, 0.0);
                                pline1.AddVertexAt(1, pt2, 0.0, 0.0, 0.0);
                                pline1.AddVertexAt(2, pt3, 0.0, 0.0, 0.0);
                                pline1.AddVertexAt(3, pt4, 0.0, 0.0, 0.0);
                                // Closing the polyline adds the fourth edge back to pt1.
                                pline1.Closed = true;

                                //
                                // Add to drawing
                                //
                                btrCurSpace.AppendEntity(pline1);
                                acTrans.AddNewlyCreatedDBObject(pline1, true);
                                // The tag lets isDemountablePanel recognize this outline later.
                                applyWallXData(xDataPanelSeg, pline1.ObjectId);

                                //
                                // Create remaining panels
                                //
                                Point2d prevPt = aCommon.GeomExt.Polar(basePt, wallAngle, leftoverWidth);
                                Polyline pline;
                                // Runs numPanels times; with zero whole panels only the two
                                // fillers are drawn.
                                for (int i = 0; i < numPanels; i++)
                                {
                                    pt1 = aCommon.GeomExt.Polar(prevPt, rightAngle, (panelD / 2.0));
                                    pt2 = aCommon.GeomExt.Polar(pt1, wallAngle, panelW);
                                    pt3 = aCommon.GeomExt.Polar(pt2, leftAngle, panelD);
                                    pt4 = aCommon.GeomExt.Polar(pt3, backAngle, panelW);

                                    //
                                    // build the panel segment
                                    //
                                    pline = new Polyline(4);
                                    pline.AddVertexAt(0, pt1, 0.0, 0.0, 0.0);
                                    pline.AddVertexAt(1, pt2, 0.0, 0.0, 0.0);
                                    pline.AddVertexAt(2, pt3, 0.0, 0.0, 0.0);
                                    pline.AddVertexAt(3, pt4, 0.0, 0.0, 0.0);
                                    pline.Closed = true;

                                    //
                                    // Add to drawing
                                    //
                                    btrCurSpace.AppendEntity(pline);
                                    acTrans.AddNewlyCreatedDBObject(pline, true);
                                    applyWallXData(xDataPanelSeg, pline.ObjectId);

                                    // Moves the reference point one panel width along the wall, so
                                    // with the earlier example it sits at 14, 50 and then 86.
                                    prevPt = aCommon.GeomExt.Polar(prevPt, wallAngle, panelW);
                                }

                                //
                                // Create last panel
                                //
                                // Panel boundary points
                                pt1 = aCommon.GeomExt.Polar(prevPt, rightAngle, (panelD / 2.0));
                                // The last filler starts where the whole panels end, so 86 + 14
                                // reaches the segment end at 100.
                                pt2 = aCommon.GeomExt.Polar(pt1, wallAngle, leftoverWidth);
                                pt3 = aCommon.GeomExt.Polar(pt2, leftAngle, panelD);
                                pt4 = aCommon.GeomExt.Polar(pt3, backAngle, leftoverWidth);

                                //
                                // build the panel segment
                                //
                                pline = new Polyline(4);
                                pline.AddVertexAt(0, pt1, 0.0, 0.0, 0.0);
                                pline.AddVertexAt(1, pt2, 0.0, 0.0, 0.0);
                                pline.AddVertexAt(2, pt3, 0.0, 0.0, 0.0);
                                pline.AddVertexAt(3, pt4, 0.0, 0.0, 0.0);
                                pline.Closed = true;

                                //
                                // Add to drawing
                                //
                                btrCurSpace.AppendEntity(pline);
                                acTrans.AddNewlyCreatedDBObject(pline, true);
                                applyWallXData(xDataPanelSeg, pline.ObjectId);

                                // One commit adds the first filler, the whole panels and the last
                                // filler together.
                                acTrans.Commit();
                            }
                            break;
                    }
                }



                //
                // Check for what to do to end or continue the drawing process.
                //  1) If there were items in the selection set then demountable panels were draw from the original point to this point.
                if (ss != null)
                {
                    // Objects found at the new end point end the command after this segment is
                    // drawn.
                    if (ss.Count > 0)
                    {
                        //
                        // Stop drawing process for this command.
                        //
                        bContinue = false;
                    }
                }
                else
                {
                    // An Undo keyword keeps the loop going so the user can pick again from the
                    // previous point.
                    if (bUndo && pr.Status == PromptStatus.Keyword)
                    {
                        bContinue = true;
                    }
                    else if (pr.Status != PromptStatus.OK)
                    {
                        // Undo and end since user pressed Esc, Return, or Right Click
                        // to end the jig sampler process. This canceled the flow
                        // of loop. Do NOT remove the last point or just end the command.
                        //
                        bContinue = false;
                    }
                    else
                    {
                        // Normal operation - (pr.Status == PromptStatus.OK)
                        //
                        if (bUndo ||
                            pr.Status == PromptStatus.OK ||
                            (!bContinue && (wallPts[0] != wallPts[wallPts.Count - 1])))
                        {
                            // A normally picked point keeps the loop running for the next segment.
                            bContinue = true;  // See while() below.
                        }
                    }
                }
            } while (bContinue);
        }

        /// <summary>
        /// Does nothing unless the title passes Common.valid.str and the id is not null.
        /// </summary>
        public static void applyWallXData(string xDataTitle, ObjectId objectIdToAddXdataTo)
        {
            // The registered application name goes first and the title second; isDemountablePanel
            // reads the title from index 1, so the order must be kept.
            if (Common.valid.str(xDataTitle) && !objectIdToAddXdataTo.IsNull)
            {
                ResultBuffer acResBuf = new ResultBuffer();

                //
                // Set xData Application Credentials (name).
                //
                acResBuf.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, Commands.psDemountableWallSoftwareName));

                //
                // Enter Xdata for the area
                //
                acResBuf.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTitle));

                //
                // Add xdata to the objectId provided.
                //
                dictionaryTools.Methods.AddXData(objectIdToAddXdataTo, acResBuf);

            } // End if
        }

        #endregion ------------------------
        #region Common Methods ------------------

        /// <summary>
        /// Only the first selected object is tested; a null set, an empty set or a non-panel gives
        /// ObjectId.Null.
        /// </summary>
        public static ObjectId checkForDemountablePanelInSS(SelectionSet ss)
        {
            if (ss != null)
            {
                if (ss.GetObjectIds().Length > 0)
                {
                    if (isDemountablePanel(ss.GetObjectIds()[0]))
                    {
                        return ss.GetObjectIds()[0];
                    }
                }
            }

            return ObjectId.Null;
        }

        public static ObjectId getDemountablePanel()
        {
            return checkForDemountablePanelInSS(ssGetDemountablePanel());
        }

        /// <summary>
        /// Prompts for one object and shows an alert whose wording depends on whether it carries
        /// the panel tag.
        /// </summary>
        public static void isDemountablePanel()
        {
            ObjectId id = getDemountablePanel();
            bool isDP = isDemountablePanel(id);
            Autodesk.AutoCAD.ApplicationServices.Core.Application.ShowAlertDialog(string.Format("{0},{1}{2} a Demountable Panel.",
                                                                                    isDP ? sY : sN,
                                                                                    sLnSlctd,
                                                                                    isDP ? "" : sNot));
        }

        /// <summary>
        /// True only when the object has extended data under the application name and its second
        /// value equals xDataPanelSeg.
        /// </summary>
        public static bool isDemountablePanel(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDemountableWallSoftwareName);
                if (rb != null)
                {
                    if (rb.AsArray()[1].Value.ToString() == xDataPanelSeg)
                    {
                        return true;
                    }
                }
            }

            return false;
        }

        public static SelectionSet ssGetDemountablePanel()
        {
            return ssGetDemountablePanel("Select demountable wall panel: ");
        }

        /// <summary>
        /// Repeats the prompt while the pick is something other than a panel; it returns on a
        /// panel, an empty set or a null result.
        /// </summary>
        public static SelectionSet ssGetDemountablePanel(string prompt)
        {
            SelectionSet ss;
            do
            {
                ss = selectionSetTools.Methods.ssGetSingleLine(prompt);
            } while (ss != null && ss.GetObjectIds().Length > 0 && !isDemountablePanel(ss.GetObjectIds()[0]));

            return ss;
        }

        #endregion
    }
}
