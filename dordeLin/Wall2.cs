/*
 * Lets a user draw double-line walls in the active AutoCAD drawing. WallMethod first loads the
 * last-used width, height, justification, end-cap, break and layer settings and shows the settings
 * form. It then loops over a start-point prompt and a WallJig2 drag. Each accepted point goes into
 * the shared cursorPoints list, and createAndAddWalls turns the last two points into a pair of
 * side lines kept in the parallel leftLines and rightLines arrays, joined to the previous pair.
 * After the loop, the first and last walls get end caps, split an existing wall they start or end
 * on, or are mitered together when the path closes. All state is static, so WallMethod resets it
 * at the start of every run.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Common;
using selectionSetTools;
using aCommon;
using dictionaryTools;
using layerTools;
using dordeLin.Properties;
using System;
using System.Windows.Forms;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;
using Exception = Autodesk.AutoCAD.Runtime.Exception;
using Settings = dordeLin.Properties.Settings;
using psCommon;
namespace dordeLin
{
    /// <summary>
    /// Holds the whole wall command as static members, so values from one run stay in the fields
    /// until WallMethod resets them; only one wall command can use them at a time.
    /// </summary>
    public class Wall2
    {
        /// <summary>
        /// Read once when the class is first touched. When true, WallMethod writes progress
        /// messages and createAndAddWalls gives each new side line its own color index so the drawn
        /// segments can be told apart.
        /// </summary>
        public static bool dev = registry.pmDebugMessagesValueGet();
        /// <summary>
        /// Registry key below which the settings form values are stored; readLast05, readLast and
        /// saveLast all take it as the folder for the named values such as cmbbxWidth and
        /// rdBtnJustify.
        /// </summary>
        public static string regFolder = string.Format(@"Software\{0}\{1}", psCommon.Methods.companyName, Commands.psDrawWallsSoftwareName);

        /// <summary>
        /// Filled by WallMethod from the registry with recent width values. Element 0 becomes
        /// wallWidth, and an empty result is replaced by a one-item list holding the default width.
        /// </summary>
        public static string[] prevWallWidthValuesAsStrings;
        /// <summary>
        /// Same as the width list but for heights; element 0 becomes wallHeight, and an empty
        /// result falls back to the default height of 132.
        /// </summary>
        public static string[] prevWallHeightValuesAsStrings;

        /*Preview Wall Width Variables */
        //default wall width values by wall material
        public static double wallWidth = 0.0;
        /// <summary>
        /// The nine widths are the three material groups below laid end to end: half-inch drywall,
        /// five-eighth drywall, then four-, six- and eight-inch block.
        /// </summary>
        public static double[] defaultWallWidths = { 4.5, 6.5, 8.25, 4.75, 6.75, 9.5, 3.625, 5.625, 7.625 };
        public static double[] halfInchDrywall = { 4.5, 6.5, 8.25 };
        public static double[] fiveEighthDrywall = { 4.75, 6.75, 9.5 };
        public static double[] fourInchBlock = { 3.625 };
        public static double[] sixInchBlock = { 5.625 };
        public static double[] eightInchBlock = { 7.625 };

        //default labels for default wall width values by wall material
        public static string halfInchDrywallLabel = @" (1/2 Drywall)";
        public static string fiveEighthDrywallLabel = @" (5/8 Drywall)";
        public static string fourInchBlockLabel = @" (4"" Block)";
        public static string sixInchBlockLabel = @" (6"" Block)";
        public static string eightInchBlockLabel = @" (8"" Block)";

        /*Preview Wall Height Variables */
        public static double wallHeight = 96;
        /// <summary>
        /// Heights from 96 to 132 in steps of 6, the same units as the widths.
        /// </summary>
        public static double[] defaultWallHeights = { 96, 102, 108, 114, 120, 126, 132 };
        
        /*Preview Justify Wall Variables */
        public static int wallJustification = 0;

        /*Preview End Cap Variables */
        public static int wallEndCap = 0;

        /*Preview Wall Intersections Variables */
        public static bool wallIntersections = true;

        /*Preview Wall Pick Size Variables */
        public static int wallPickSize = 0;

        //Dynamic Properties

        //Endpoint circles
        public static SelectionSet startPointSelectionSetCursor;
        /// <summary>
        /// Together with the other selection-set fields, cleared to null at the start of each
        /// WallMethod run so no set from a previous command is reused.
        /// </summary>
        public static SelectionSet startPointSelectionSetLeft;
        public static SelectionSet startPointSelectionSetRight;
        public static SelectionSet endPointSelectionSetCursor;
        public static SelectionSet endPointSelectionSetLeft;
        public static SelectionSet endPointSelectionSetRight;

        /// <summary>
        /// Set by isStartedOnWall to the entities found at the path's first point after the first
        /// left and right side lines are taken out; the start split loop walks every id in it.
        /// </summary>
        public static ObjectId[] idsStartCursor;
        public static ObjectId[] idsStartLeft;
        public static ObjectId[] idsStartRight;

        /// <summary>
        /// Set by isEndedOnWall the same way for the path's last point; the end split step reads
        /// only element 0.
        /// </summary>
        public static ObjectId[] idsEndCursor;
        public static ObjectId[] idsEndLeft;
        public static ObjectId[] idsEndRight;

        public static Point3d[] intersStartLeft;
        public static Point3d[] intersStartRight;
        public static Point3d[] intersEndLeft;
        public static Point3d[] intersEndRight;

        /* Preview Existing Side Wall Variables */
        private static Line[] leftLines = new Line[0]; // gets redimensioned as new walls get created
        /// <summary>
        /// Parallel to leftLines: index i of both arrays holds the two sides of the same segment.
        /// Undo, trimming and capping all index the two arrays by the same position, so they must
        /// grow and shrink together.
        /// </summary>
        private static Line[] rightLines = new Line[0]; // gets redimensioned as new walls get created
        /// <summary>
        /// Points of the current freehand path in picking order. createAndAddWalls builds a segment
        /// from the last two, and it and the undo branch keep the list one longer than leftLines
        /// once walls exist.
        /// </summary>
        private static Point3dCollection cursorPoints = new Point3dCollection();

        /// <summary>
        /// Point picked for the RightEnd option; the last wall is ended there. Undo while that
        /// option is active sets it back to the origin.
        /// </summary>
        public static Point3d rightEndPoint;
        public static double alignWallLineAngle;
        /// <summary>
        /// Layer that every side line, cap line and split piece is put on; WallMethod takes it from
        /// the saved wall layer or, if there is none, from the current layer.
        /// </summary>
        private static LayerTableRecord wallLayer = null;
        /// <summary>
        /// Next color index used in dev mode; WallMethod starts it at 1 and each segment uses two
        /// values.
        /// </summary>
        private static int colorIndx = 0;
        /// <summary>
        /// Set by the Corners keyword. The jig is told about it, and when it is set the cap and
        /// split step after the loop is skipped.
        /// </summary>
        public static bool bCorners = false;
        public static bool bRightEnd = false;
        /// <summary>
        /// Angle of the existing line picked during RightEnd, read from Line.Angle in radians.
        /// </summary>
        public static double endWallLineAngle = 0;

        /// <summary>
        /// Keyword text for the settings option. The start prompt matches it with StartsWith, while
        /// the drag result is compared to it exactly.
        /// </summary>
        private static string sSettings = Settings.Default.sSettings;
        /// <summary>
        /// Text placed inside justificationString, so the toggle keyword name depends on this
        /// setting.
        /// </summary>
        private static string sJustifcation = Settings.Default.sJustification;
        /* Start AutoCAD command methods */
        public static void WallMethod()
        {
            // Runs the wall command from start to finish. It resets shared state, reads saved
            // settings, shows the form, then loops over prompts and drags until End, cancel, auto
            // close, a corner box or a right-end finish. The cap step afterwards uses the lines
            // collected in leftLines and rightLines. Any exception ends the command with a message
            // box.
            try
            {
                // Get the current document
                Document acActiveDoc = Application.DocumentManager.MdiActiveDocument;
                Editor acCurEd = acActiveDoc.Editor;
                Database acCurDb = acActiveDoc.Database;

                // Set distance input form to true to show distance input form
                aCommon.DistanceInput.bDistanceInputForm = true;

                //reset for fresh use
                leftLines = new Line[0];
                // Static arrays survive between commands, so without this reset undo, trimming and
                // capping would act on lines drawn by an earlier run.
                rightLines = new Line[0];
                cursorPoints = new Point3dCollection();

                wallLayer = null;
                colorIndx = 0;
                rightEndPoint = new Point3d();
                alignWallLineAngle = 0;
                bRightEnd = false;
                endWallLineAngle = 0;
                bCorners = false;

                startPointSelectionSetCursor = null;
                startPointSelectionSetLeft = null;
                startPointSelectionSetRight = null;
                endPointSelectionSetCursor = null;
                endPointSelectionSetLeft = null;
                endPointSelectionSetRight = null;

                BlockTableRecord space;
                idsStartLeft = null;
                idsStartRight = null;
                idsEndLeft = null;
                idsEndRight = null;

                // Local results of the start and end intersection tests; inters and inters2 belong
                // to the start split, inters3 and inters4 to the end split.
                Point3d[] inters = null;
                Point3d[] inters2 = null;
                Point3d[] inters3 = null;
                Point3d[] inters4 = null;

                // bEscape stops the loop and skips the cap step after a cancelled start prompt;
                // bSettings asks for the form to be shown on the next pass; bUndo holds the jig's
                // undo flag until the next pass clears it.
                bool bEscape = false;
                bool bSettings = false;
                bool bUndo = false;

                //Get previous wall width values from registry and set wallWidth to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous wall width values ****"); };
                prevWallWidthValuesAsStrings = Common.Methods.readLast05(regFolder, @"cmbbxWidth");
                if (prevWallWidthValuesAsStrings.Length == 0)
                {
                    prevWallWidthValuesAsStrings = new string[] { defaultWallWidthValue().ToString() };
                };
                wallWidth = Convert.ToDouble(prevWallWidthValuesAsStrings[0]);
                if (dev) { acCurEd.WriteMessage("\n **** Done getting previous wall width values ****"); };

                //Get previous wall height values from registry and set wallHeight to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous wall height values ****"); };
                // With nothing stored, the list becomes the default height and wallHeight is 132.
                prevWallHeightValuesAsStrings = Common.Methods.readLast05(regFolder, @"cmbbxHeight");
                if (prevWallHeightValuesAsStrings.Length == 0)
                {
                    prevWallHeightValuesAsStrings = new string[] { defaultWallHeightValue().ToString() };
                };
                wallHeight = Convert.ToDouble(prevWallHeightValuesAsStrings[0]);
                if (dev) { acCurEd.WriteMessage("\n **** Done getting previous wall height values ****"); };

                //Get previous Justify value from registry and set wallJustification to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous Justify value ****"); };
                string sJustify = Common.Methods.readLast(regFolder, "rdBtnJustify");
                if (sJustify != null)
                {
                    // The stored text is parsed with Convert.ToInt16 and then checked against the
                    // 0 to 2 range; a value outside it is replaced with the default.
                    wallJustification = Convert.ToInt16(sJustify);
                    if (!isValidWallJustificationValue()) { wallJustification = defaultWallJustificationValue(); }
                }
                else
                {
                    wallJustification = defaultWallJustificationValue();
                };
                if (dev) { acCurEd.WriteMessage("\n **** End getting previous Justify value ****"); };

                //Get previous EndCap value from registry and set wallEndCap to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous EndCap value ****"); };
                string sEndCap = Common.Methods.readLast(regFolder, "rdBtnEndCaps");
                if (sEndCap != null)
                {
                    // The end-cap value must lie in 0 to 4, otherwise it is replaced with the
                    // default of 2.
                    wallEndCap = Convert.ToInt16(sEndCap);
                    if (!isValidWallEndCapValue()) { wallEndCap = defaultWallEndCapValue(); }
                }
                else
                {
                    wallEndCap = defaultWallEndCapValue();
                };
                if (dev) { acCurEd.WriteMessage("\n **** End getting previous EndCap value ****"); };

                //Get previous Wall Intersection Break from registry and set wallIntersection to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous Wall Intersection Break value ****"); };
                string sWallIntersectionsBreak = Common.Methods.readLast(regFolder, "chkbxBreak");
                if (sWallIntersectionsBreak != null)
                {
                    // Only the exact text "1" turns breaking on; any other stored text turns it
                    // off.
                    if (sWallIntersectionsBreak == "1")
                    { wallIntersections = true; }
                    else { wallIntersections = false; }
                    if (!isValidWallJustificationValue()) { wallIntersections = defaultWallIntersectionValue(); }
                }
                else
                {
                    wallIntersections = defaultWallIntersectionValue();
                };
                if (dev) { acCurEd.WriteMessage("\n **** End getting previous Wall Intersection Break value ****"); };

                //Get previous Pick Size value from registry and set wallPickSize to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous Wall Pick Size value ****"); };
                string sPickSize = Common.Methods.readLast(regFolder, "trkBrPickSize");
                if (sPickSize != null)
                {
                    wallPickSize = Convert.ToInt16(sPickSize);
                    // The range check called here tests the end cap, and both fallbacks use the
                    // end-cap default, so the pick size falls back to 2 when nothing is stored.
                    if (!isValidWallEndCapValue()) { wallPickSize = defaultWallEndCapValue(); }
                }
                else
                {
                    wallPickSize = defaultWallEndCapValue();
                };
                if (dev) { acCurEd.WriteMessage("\n **** End getting previous Wall Pick Size value ****"); };

                //Get previous Wall Layer value from registry and set wallLayer to the last one in list
                if (dev) { acCurEd.WriteMessage("\n **** Start getting previous Wall Layer value ****"); };
                // If no wall layer is found, the layer named by the CLAYER system variable is
                // used, so lines then go on whatever layer is current.
                wallLayer = layers.wallLayer();
                if (wallLayer == null)
                { wallLayer = layerTools.Methods.getLayer(aCommon.SysVarsGet.getCLayer()); };
                if (dev) { acCurEd.WriteMessage("\n **** End getting previous Wall Layer value ****"); };

////************* ------------ Start Main While Loop ------------ ****************//
                PromptResult prResult = null;
                // Dev coloring starts at index 1, so the first segment's sides get indexes 1 and
                // 2.
                colorIndx = 1;
                SelectionSet pointSS = null;
                // Any result other than OK, such as closing the form, ends the command before a
                // single point is asked for.
                if (showForm() != DialogResult.OK) { return; }

                //Define Point Options
                PromptPointOptions startPtPointOpts = new PromptPointOptions("Enter wall start point: ");
                // The settings keyword shows the current width, height and justification through
                // settingsString; the justification toggle, Corners and From keywords follow.
                startPtPointOpts.Keywords.Add(sSettings, sSettings, settingsString());
                startPtPointOpts.Keywords.Add(justificationString());
                startPtPointOpts.Keywords.Add("Corners");
                startPtPointOpts.Keywords.Add("From");
                startPtPointOpts.AllowNone = false;
                startPtPointOpts.AllowArbitraryInput = false;
                startPtPointOpts.AppendKeywordsToMessage = true;

                //Start do while loop to draw walls
                if (dev) { acCurEd.WriteMessage("\n **** Start Do/While Loop ****"); };
                // The loop repeats while bDoLoop is true; End, a cancelled prompt or drag, auto
                // close, a finished corner box and a finished right-end wall set it false.
                bool bDoLoop = true;
                do
                {
                    // The undo flag copied from the previous drag is cleared at the top of each
                    // pass.
                    if (bUndo)
                    { bUndo = false; }

                    // The start prompt is shown only when no point is held, so it comes back after
                    // undo has removed every point.
                    if (cursorPoints.Count == 0)
                    {
                        PromptPointResult startPtResult = acCurEd.GetPoint(startPtPointOpts);
                        //if the input is a point then store start point in point list to make later calculations
                        if (startPtResult.Status == PromptStatus.OK)
                        {
                            // The first point of the path; later drags take their base point from
                            // the last entry.
                            cursorPoints.Add(startPtResult.Value);
                            bDoLoop = true;
                        }
                        else if (startPtResult.Status == PromptStatus.Cancel || startPtResult.Status == PromptStatus.None)
                        {
                            // Cancel or an empty reply at the start prompt ends the loop, and
                            // bEscape also skips the cap step.
                            bDoLoop = false;
                            bEscape = true;
                        }
                        else if (startPtResult.Status == PromptStatus.Keyword && startPtResult.StringResult == @"Corners")
                        {
                            // No point is stored, so the following drag runs with bCorners set and
                            // zero points.
                            bCorners = true;
                        }
                        else if (startPtResult.Status == PromptStatus.Keyword && startPtResult.StringResult.StartsWith(sSettings))
                        {   //settings input form
                            bSettings = true;
                        }
                        else if (startPtResult.StringResult.Equals(justificationString()))
                        {   //justify input form
                            // Cycles the justification and saves it right away; the drag in this
                            // same pass then runs with no points stored.
                            incrementJustification();
                        }
                        else if (startPtResult.Status == PromptStatus.Keyword && startPtResult.StringResult == "From")
                        {
                            // Methods.fromPoint returns the origin when no point is given, and the
                            // origin is taken as no point, so nothing is added in that case.
                            Point3d fromPoint = Methods.fromPoint();
                            if (fromPoint != Point3d.Origin)
                            {
                                cursorPoints.Add(fromPoint);
                            }//end if
                            bDoLoop = true;
                        }//end if
                    }//end if prResults.Status == PromptStatus.OK - startPoint input

                    if (!bEscape)
                    {
                        // The form is shown again when settings were asked for; its result is not
                        // checked, and the loop goes on with whatever the form saved.
                        if ((prevWallWidthValuesAsStrings == null && prevWallHeightValuesAsStrings == null) || bSettings)
                        {
                            showForm();
                            bSettings = false;
                        }
                        else
                        {
                            // A new jig is made on every pass and given the current flags and
                            // point count, then cleaned up at the end of the pass.
                            WallJig2 wallJig = new WallJig2();
                            try
                            {
                                //Declare wallJig constants
                                wallJig.bCorners = bCorners;
                                wallJig.cPoints = cursorPoints.Count;
                                wallJig.bSettings = false;
                                wallJig.bRightEnd = bRightEnd;

                                prResult = null;
                                //Run Jig
                                if (cursorPoints.Count > 0)
                                {
                                    // The jig draws from the last stored point; with no points the
                                    // base point is left as the jig sets it.
                                    wallJig.basePoint = cursorPoints[cursorPoints.Count - 1];
                                }
                                // Returns OK with the jig's cursor point or Keyword with the
                                // chosen keyword; any other status ends the loop below.
                                prResult = acCurEd.Drag(wallJig);


                                if (prResult.Status == PromptStatus.OK || prResult.Status == PromptStatus.Keyword)
                                {
                                    if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == "Undo" && cursorPoints.Count > 0 && !bRightEnd)
                                    {   //remove from value cursorPoints
                                        // Outside right-end mode, Undo removes the last point and,
                                        // if points remain, erases the last pair of side lines
                                        // from the drawing and from both arrays.
                                        bUndo = wallJig.bUndo;
                                        bDoLoop = true;
                                        // The last point is removed by its index, so a path that
                                        // revisits an earlier point keeps that earlier one.
                                        cursorPoints.RemoveAt(cursorPoints.Count - 1);
                                        if (cursorPoints.Count > 0)
                                        {
                                            using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                                            {
                                                space = (BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);
                                                //remove last points from wall lists
                                                if (leftLines.Length != 0 && rightLines.Length != 0)
                                                {
                                                    Line removeLineLeft = (Line)tr.GetObject(leftLines[leftLines.Length - 1].ObjectId, OpenMode.ForWrite);
                                                    Line removeLineRight = (Line)tr.GetObject(rightLines[rightLines.Length - 1].ObjectId, OpenMode.ForWrite);
                                                    removeLineLeft.Erase();
                                                    removeLineRight.Erase();
                                                    // The last slots are cleared before both arrays are
                                                    // shrunk by one, keeping leftLines and rightLines
                                                    // the same length.
                                                    leftLines[leftLines.Length - 1] = null;
                                                    rightLines[rightLines.Length - 1] = null;
                                                    leftLines = (Line[])Common.Methods.ResizeArray(leftLines, leftLines.Length - 1);
                                                    rightLines = (Line[])Common.Methods.ResizeArray(rightLines, rightLines.Length - 1);
                                                }
                                                tr.Commit();
                                            }
                                        }
                                    }
                                    else if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == "Undo" && cursorPoints.Count > 0 && bRightEnd)
                                    {
                                        // Undo in right-end mode only leaves that mode; no point
                                        // or line is removed.
                                        bRightEnd = false;
                                        rightEndPoint = Point3d.Origin;
                                    }
                                    else if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == sSettings)
                                    {   //settings input form
                                        bSettings = wallJig.bSettings;
                                    }
                                    else if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == "End")
                                    {   //end the do while loop yet continue
                                        // End stops the loop without setting bEscape, so the cap
                                        // step still runs on the walls drawn so far.
                                        bDoLoop = false;
                                    }
                                    else if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == "COrners")
                                    {   //get next two corners
                                        // The drag keyword differs from the start prompt's
                                        // "Corners" and is matched exactly as "COrners".
                                        bCorners = true;
                                        bDoLoop = true;
                                    }
                                    else if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == justificationString())
                                    {   //continue in loop to get new points
                                        // The loop continues and the next jig is built with the
                                        // justification as it now stands.
                                        bDoLoop = true;
                                    }
                                    else if (prResult.Status == PromptStatus.Keyword && prResult.StringResult == "RightEnd")
                                    {//right end point of wall aligned with existing wall
                                        // Right-end mode asks for the point the wall must end at,
                                        // then finds the existing line there so its angle can be
                                        // used for the end of the wall.
                                        bRightEnd = true;
                                        //Ask for point to align with or line to align with
                                        PromptPointOptions opts = new PromptPointOptions("Enter wall end point to align with: ");
                                        opts.Keywords.Add("From");
                                        opts.Keywords.Add("Undo");
                                        PromptPointResult ptRes = acCurEd.GetPoint(opts);
                                        if (ptRes.Status == PromptStatus.OK)
                                        { //if a point
                                            rightEndPoint = ptRes.Value;
                                        }
                                        else if (ptRes.Status == PromptStatus.Keyword && ptRes.StringResult == "From")
                                        {   //if from keyword
                                            Point3d fromPt = Methods.fromPoint();
                                            if (fromPt != Point3d.Origin)
                                            {
                                                rightEndPoint = fromPt;
                                            }//end if
                                        }
                                        else if (ptRes.Status == PromptStatus.Keyword && ptRes.StringResult == "Undo")
                                        {   //if undo keyword
                                            bRightEnd = false;
                                        }
                                        //Get line to align wall end perpendicular to
                                        if (bRightEnd)
                                        {
                                            // Looks for wall segment lines at the picked point. A
                                            // single hit that is a wall segment is used directly;
                                            // several hits, or one that is not a wall segment,
                                            // make the user pick the line.
                                            pointSS = Methods.ssGetWallSegmentLineAtPoint(rightEndPoint, (int)SSCommonMethods.pickboxSizes.Suprs);
                                            ObjectId selectedLineId = ObjectId.Null;
                                            if (pointSS != null && pointSS.Count > 0)
                                            {
                                                if (pointSS.Count > 1 || (pointSS.Count > 0 && !Methods.isWallSegment(pointSS.GetObjectIds()[0])))
                                                {
                                                    PromptEntityResult selLineResult = Methods.getWallLine("Select line end wall is to be perpendicular to: ");
                                                    if (selLineResult.Status == PromptStatus.OK)
                                                    {
                                                        selectedLineId = selLineResult.ObjectId;
                                                    }//end if
                                                }//end if
                                                else
                                                {
                                                    selectedLineId = pointSS.GetObjectIds()[0];
                                                }//end if
                                            }
                                            if (selectedLineId != ObjectId.Null)
                                            {
                                                using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                                                {
                                                    // The chosen entity is cast to Line, so a non-line
                                                    // selection throws and the exception is shown by the
                                                    // catch of this pass.
                                                    endWallLineAngle = ((Line)tr.GetObject(selectedLineId, OpenMode.ForRead)).Angle;
                                                    tr.Commit();
                                                }
                                            }
                                        }//end if bAlignWithLine
                                        // The loop continues so the next drag runs with bRightEnd
                                        // set and uses rightEndPoint.
                                        bDoLoop=true;
                                    }
                                    else if (bRightEnd && wallJig.intersectionPoint != null && wallJig.linePoints != null && wallJig.linePoints.Count == 8)
                                    {
                                        //Create first line that has end perpendicular to insection point
                                        cursorPoints.Add(wallJig.intersectionPoint[0]); // add intersection point to cursorpoints list
                                        // Builds the segment from the last point to the jig's
                                        // intersection point; the second call then adds the
                                        // segment to rightEndPoint and joins it to the first, and
                                        // the loop ends.
                                        createAndAddWalls(acActiveDoc, acCurDb);

                                        //Create wall from intersection point to aligned line point
                                        cursorPoints.Add(rightEndPoint);// add intersection point to cursorpoints list     
                                        createAndAddWalls(acActiveDoc, acCurDb);
                                        bDoLoop = false;
                                    }
                                    else if (bCorners && wallJig.linePoints != null && wallJig.linePoints.Count == 16)
                                    {
                                        // The jig supplied 16 points, four walls with two side
                                        // lines each; they are added straight to the drawing, not
                                        // to leftLines or rightLines, so undo and the cap step do
                                        // not touch them.
                                        createBoxWalls(acActiveDoc, acCurDb, wallJig);
                                        bDoLoop = false;
                                    }
                                    else
                                    {
                                        //add auto close functionality
                                        if (wallJig.bClose)
                                        {
                                            // Auto close adds the first point again. The last
                                            // segment then ends where the path began, and the cap
                                            // step takes its closed-path branch because the first
                                            // and last points are equal.
                                            cursorPoints.Add(cursorPoints[0]);
                                            pointSS = null;
                                            bDoLoop = false;
                                        }
                                        else
                                        {
                                            // A plain pick adds the jig's cursor point;
                                            // createAndAddWalls may remove it again if the segment
                                            // has no length.
                                            cursorPoints.Add(wallJig.cursorPoint);
                                        }

                                        //Create and add wall methods
                                        createAndAddWalls(acActiveDoc, acCurDb);
                                    }
                                }
                                else
                                {
                                    // Exit the loop, end point is null
                                    bDoLoop = false;
                                }

                                // Runs after every handled drag; if an exception is thrown first
                                // it is skipped and the catch below shows the error.
                                wallJig.Cleanup();
                                wallJig = null;
                            }
                            catch (Exception ex)
                            {
                                // An error in one pass is shown and the loop goes on with bDoLoop
                                // as it stood.
                                MessageBox.Show(ex.ToString() + @" " + ex.Message, "Debug - WallMethod Drag Jig");
                            }
                            catch (System.Exception ex)
                            {
                                MessageBox.Show(ex + Environment.NewLine + ex.Message, "Debug - WallMethod Drag Jig");
                            }
                        }//end if  bSettings
                    }//end if !bEscape
                } while (bDoLoop);
////************** ------------ End Main While Loop ------------------ ****************//

                //Create end cap for last wall
                if (bUndo == false && bEscape == false && bCorners == false)
                {
                    //Start and End follow
                    if (leftLines.Length != 0 && rightLines.Length != 0 && cursorPoints[0] != cursorPoints[cursorPoints.Count - 1])
                    {
                        // Open path: each end either splits an existing wall it lies on, when
                        // breaking is on, or gets a cap line across the two side ends, as the
                        // end-cap setting allows.
                        Line capStartLine = null;
                        Line capEndLine = null;

                        // The first segment's side lines; their start points are the two corners
                        // at the path's start.
                        Line leftWallStart = leftLines[0];
                        Line rightWallStart = rightLines[0];
                        Point3d cursorPointCollectionFirstPt = cursorPoints[0];
                        Point3d leftWallStartPt = leftWallStart.StartPoint;
                        Point3d rightWallStartPt = rightWallStart.StartPoint;

                        //start cap
                        if (isStartedOnWall(cursorPointCollectionFirstPt, leftWallStart, rightWallStart) && wallIntersections)
                        {   //start is selected wall end - shorten start wall's endpoint and do not add end cap
                            for (int i = 0; i < idsStartCursor.Length; i++)
                            {
                                Line selectedWallLine;
                                using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                                {
                                    selectedWallLine = tr.GetObject(idsStartCursor[i], OpenMode.ForRead) as Line;
                                    tr.Commit();
                                }
                                // Only lines are split; a block or any other entity at the start
                                // point is passed over.
                                if (selectedWallLine == null) continue;

                                // Intersections of the found line with the infinite extensions of
                                // each first side line; only element 0 of each result is used.
                                inters = aCommon.Methods.inters(selectedWallLine.StartPoint, selectedWallLine.EndPoint, leftWallStart.StartPoint, leftWallStart.EndPoint, false);
                                inters2 = aCommon.Methods.inters(selectedWallLine.StartPoint, selectedWallLine.EndPoint, rightWallStart.StartPoint, rightWallStart.EndPoint, false);

                                if (selectedWallLine != null && inters != null && inters2 != null) //has intersections
                                {
                                    // Cuts a gap into the existing wall line between the two
                                    // intersections, then moves the new side lines' starts onto it
                                    // so they meet the existing wall exactly.
                                    breakLine(selectedWallLine, inters[0], inters2[0], wallLayer);

                                    using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                                    {
                                        ((Line)tr.GetObject(leftWallStart.ObjectId, OpenMode.ForWrite)).StartPoint = inters[0];
                                        ((Line)tr.GetObject(rightWallStart.ObjectId, OpenMode.ForWrite)).StartPoint = inters2[0];
                                        tr.Commit();
                                    }
                                }
                            }//end for loop
                        }//end if starts intersection
                        else // if wallCap chosen just to end - start is not selected wall end - do not change start and add cap
                        {
                            // The start cap is a single line from the left start corner to the
                            // right start corner.
                            if (wallEndCap == (int)endCap.Horizontal || wallEndCap == (int)endCap.Both || wallEndCap == (int)endCap.Connect)
                            {
                                capStartLine = new Line(leftWallStartPt, rightWallStartPt);
                            }
                        }//end if wallend for capStartLine

                        // The last segment's side lines; their end points are the corners at the
                        // path's end.
                        Line leftWallLast = leftLines[leftLines.Length - 1];
                        Line rightWallLast = rightLines[leftLines.Length - 1];
                        Point3d cursorPointCollectionLastPt = cursorPoints[cursorPoints.Count - 1];
                        Point3d leftWallLastPt = leftWallLast.EndPoint;
                        Point3d rightWallLastPt = rightWallLast.EndPoint;

                        //end cap
                        if (isEndedOnWall(cursorPointCollectionLastPt, leftWallLast, rightWallLast) && wallIntersections)
                        {   //end is selected wall route start  
                            Line selectedWall;
                            using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                            {
                                // Only the first entity found at the end point, the one checked
                                // as a wall, is split, unlike the start, where all are.
                                selectedWall = (Line)tr.GetObject(idsEndCursor[0], OpenMode.ForRead);
                                tr.Commit();
                            }

                            // Same intersection test as at the start, against the last segment's
                            // two side lines.
                            inters3 = aCommon.Methods.inters(selectedWall.StartPoint, selectedWall.EndPoint, leftWallLast.StartPoint, leftWallLast.EndPoint, false);
                            inters4 = aCommon.Methods.inters(selectedWall.StartPoint, selectedWall.EndPoint, rightWallLast.StartPoint, rightWallLast.EndPoint, false);

                            // A null result from inters, as for a parallel wall, leaves the end
                            // as it is.
                            if (selectedWall != null && inters3 != null && inters4 != null && inters3.Length != 0 && inters4.Length != 0) //has intersections
                            {
                                // Splits the existing wall at the two points and pulls both last
                                // side lines' ends onto them.
                                breakLine(selectedWall, inters3[0], inters4[0], wallLayer);

                                using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                                {
                                    ((Line)tr.GetObject(leftWallLast.ObjectId, OpenMode.ForWrite)).EndPoint = inters3[0];
                                    ((Line)tr.GetObject(rightWallLast.ObjectId, OpenMode.ForWrite)).EndPoint = inters4[0];
                                    tr.Commit();
                                }
                            }
                        }//end if end intersections
                        else // if wallCap chosen just to end - start is not selected wall end - do not change start and add cap
                        {
                            if (wallEndCap == (int)endCap.Vertical || wallEndCap == (int)endCap.Both || wallEndCap == (int)endCap.Connect)
                            {
                                // The end cap joins the two end corners of the last segment.
                                capEndLine = new Line(leftWallLastPt, rightWallLastPt);
                            }//end if endcap
                        }//end if wallend for capEndLine

                        // Set Cap Lines' properties then Add Lines to DB
                        if (capStartLine != null || capEndLine != null)
                        {
                            //Set Layer
                            if (capStartLine != null) capStartLine.Layer = wallLayer.Name;
                            // Caps take the wall layer the same way the side lines do.
                            if (capEndLine != null) capEndLine.Layer = wallLayer.Name;

                            using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                            {
                                space = (BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);
                                if (capStartLine != null)
                                {
                                    space.AppendEntity(capStartLine);
                                    tr.AddNewlyCreatedDBObject(capStartLine, true);
                                    // The handle is read after AppendEntity, when it has been
                                    // assigned. The endCap title is not in the handle list, so
                                    // only the app name, title and height are stored.
                                    applyWallXData(xDataEndCap, capStartLine.Handle.ToString(), wallHeight, capStartLine.ObjectId);
                                }//end if

                                if (capEndLine != null)
                                {
                                    space.AppendEntity(capEndLine);
                                    tr.AddNewlyCreatedDBObject(capEndLine, true);
                                    applyWallXData(xDataEndCap, capEndLine.Handle.ToString(), wallHeight, capEndLine.ObjectId);
                                }//end if

                                tr.Commit();
                            }//end using
                        }//end if
                    }//end if cursorpoints
                    else if (cursorPoints.Count > 1 && cursorPoints[0] == cursorPoints[cursorPoints.Count - 1])
                    {
                        //startpoints
                        Line leftWallStart = leftLines[0];
                        // Closed path: the first and last segments meet at the start point, so
                        // each side's first and last lines are both moved to their shared
                        // intersection to form a clean corner.
                        Line rightWallStart = rightLines[0];
                        Line leftWallLast = leftLines[leftLines.Length - 1];
                        Line rightWallLast = rightLines[rightLines.Length - 1];
                        // Intersections of the first and last lines on each side, taken as
                        // infinite lines; parallel sides give no result and the corner is left as
                        // drawn.
                        Point3d[] leftStartIntersects = aCommon.Methods.inters(leftWallStart.StartPoint, leftWallStart.EndPoint, leftWallLast.StartPoint, leftWallLast.EndPoint, false);
                        Point3d[] rightStartIntersects = aCommon.Methods.inters(rightWallStart.StartPoint, rightWallStart.EndPoint, rightWallLast.StartPoint, rightWallLast.EndPoint, false);
                        if (leftStartIntersects != null && rightStartIntersects != null)//has intersections
                        {
                            using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                            {
                                ((Line)tr.GetObject(leftWallStart.ObjectId, OpenMode.ForWrite)).StartPoint = leftStartIntersects[0];
                                ((Line)tr.GetObject(leftWallLast.ObjectId, OpenMode.ForWrite)).EndPoint = leftStartIntersects[0];
                                ((Line)tr.GetObject(rightWallStart.ObjectId, OpenMode.ForWrite)).StartPoint = rightStartIntersects[0];
                                ((Line)tr.GetObject(rightWallLast.ObjectId, OpenMode.ForWrite)).EndPoint = rightStartIntersects[0];
                                tr.Commit();
                            }
                        }
                    }//end if cursorPoints.Count > 1

                }//end if bUndo/bEscape
////************** ------------ End Set Wall Cap Lines Angle, Layer, Add and Remove Point ------------------ ****************//

                // Have distance input form dissapear
                aCommon.DistanceInput.bDistanceInputForm = false;
            }
            catch (Exception ex)
            {
                // Any AutoCAD or .NET exception ends the command with a message box showing the
                // exception and its message.
                MessageBox.Show(ex.ToString() + Environment.NewLine + ex.Message, "Debug - WallMethod");
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex + Environment.NewLine + ex.Message, "Debug - WallMethod");
            }
        }
        /* End AutoCAD command methods */


        /* Preview Existing Wall Width Methods */
        public static double halfWallWidth()
        {
            // For example, the default width of 7.625 gives 3.8125.
            return wallWidth / 2.0;
        }

        /* Xdata */
        public static string xDataWallSeg = @"wallSegment";
        /// <summary>
        /// Titles written as the second xdata item. Segment and jamb titles also carry the partner
        /// line's handle; endCap does not.
        /// </summary>
        public static string xDataWallOpeningJamb = @"wallOpeningJamb";
        public static string xDataWallWindowJamb = @"wallWindowJamb";
        public static string xDataEndCap = @"endCap";
        /// <summary>
        /// Builds xdata as app name, title, partner handle (only for segment and jamb titles) and
        /// wall height, and writes it only when every input passes the valid checks; otherwise
        /// nothing is written and no error is raised.
        /// </summary>
        public static void applyWallXData(string xDataTitle, string otherWallLineHandle, double wallHeight, ObjectId objectIdToAddXdataTo)
        {
            if (valid.str(xDataTitle) && valid.str(otherWallLineHandle) && valid.dbl(wallHeight) && !objectIdToAddXdataTo.IsNull)
            {
                ResultBuffer xDataObjBuffer = new ResultBuffer();
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, Commands.psDrawWallsSoftwareName));
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTitle));
                if (xDataTitle == xDataWallSeg || xDataTitle == xDataWallOpeningJamb || xDataTitle == xDataWallWindowJamb)
                {
                    xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataHandle, otherWallLineHandle));
                }
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataReal, wallHeight));
                dictionaryTools.Methods.AddXData(objectIdToAddXdataTo, xDataObjBuffer);
            }
        }

        /// <summary>
        /// Same layout with the door height stored as a second real value after the wall height.
        /// </summary>
        public static void applyWallXData(string xDataTitle, string otherWallLineHandle, double wallHeight, double doorHeight, ObjectId objectIdToAddXdataTo)
        {
            if (valid.str(xDataTitle) && valid.str(otherWallLineHandle) && valid.dbl(wallHeight) && valid.dbl(doorHeight) && !objectIdToAddXdataTo.IsNull)
            {
                ResultBuffer xDataObjBuffer = new ResultBuffer();
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, Commands.psDrawWallsSoftwareName));
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTitle));
                if (xDataTitle == xDataWallSeg || xDataTitle == xDataWallOpeningJamb || xDataTitle == xDataWallWindowJamb)
                {
                    xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataHandle, otherWallLineHandle));
                }
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataReal, wallHeight));
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataReal, doorHeight));
                dictionaryTools.Methods.AddXData(objectIdToAddXdataTo, xDataObjBuffer);
            }
        }


        /// <summary>
        /// Same layout with the window head height and then the sill height after the wall height,
        /// in that order.
        /// </summary>
        public static void applyWallXData(string xDataTitle, string otherWallLineHandle, double wallHeight, double windowHeadHeight, double windowSillHeight, ObjectId objectIdToAddXdataTo)
        {
            if (valid.str(xDataTitle) && valid.str(otherWallLineHandle) && valid.dbl(wallHeight) && valid.dbl(windowHeadHeight) && valid.dbl(windowSillHeight) && !objectIdToAddXdataTo.IsNull)
            {
                ResultBuffer xDataObjBuffer = new ResultBuffer();
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, Commands.psDrawWallsSoftwareName));
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTitle));
                if (xDataTitle == xDataWallSeg || xDataTitle == xDataWallOpeningJamb || xDataTitle == xDataWallWindowJamb)
                {
                    xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataHandle, otherWallLineHandle));
                }
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataReal, wallHeight));
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataReal, windowHeadHeight));
                xDataObjBuffer.Add(new TypedValue((int)DxfCode.ExtendedDataReal, windowSillHeight));
                dictionaryTools.Methods.AddXData(objectIdToAddXdataTo, xDataObjBuffer);
            }
        }


        /**************************/

        public static void createAndAddWalls(Document acActiveDoc, Database acCurDb)
        {
            // Builds the segment between the last two cursor points. The first segment uses the
            // plain WallClass; later ones are given the previous side lines so the new lines start
            // at the joint. After a segment is added, the previous pair's ends are moved onto the
            // new pair's starts.
            Line existingDiagLineA = null;
            Line existingDiagLineB = null;
            try
            {
                WallClass wall;
                if (leftLines.Length == 0 && rightLines.Length == 0 && cursorPoints.Count >= 2)
                {
                    // First segment: with points P0 and P1 the wall runs from P0 to P1 at the
                    // current width, with no earlier lines to meet.
                    wall = new WallClass(cursorPoints[cursorPoints.Count - 2], cursorPoints[cursorPoints.Count - 1], wallWidth);
                }
                else if (leftLines.Length != 0 && rightLines.Length != 0)
                {
                    existingDiagLineA = leftLines[leftLines.Length - 1];
                    existingDiagLineB = rightLines[rightLines.Length - 1];
                    wall = new WallClass(cursorPoints[cursorPoints.Count - 2], cursorPoints[cursorPoints.Count - 1], wallWidth, existingDiagLineA, existingDiagLineB);
                }
                else
                {
                    wall = null;
                }

                // A segment whose left or right side has no length, such as a repeated point, is
                // dropped without being added to the lists, and its point is dropped with it.
                if (wall != null && wall.leftLength > 0 && wall.rightLength > 0)
                {
                    Line wallDiagLineA = wall.leftLine;
                    Line wallDiagLineB = wall.rightLine;

                    //Set layer
                    wallDiagLineA.Layer = wallLayer.Name;
                    wallDiagLineB.Layer = wallLayer.Name;

                    //Add wall to wall lists
                    leftLines = (Line[])Common.Methods.ResizeArray(leftLines, leftLines.Length + 1);
                    leftLines[leftLines.Length - 1] = wallDiagLineA;
                    rightLines = (Line[])Common.Methods.ResizeArray(rightLines, rightLines.Length + 1);
                    rightLines[rightLines.Length - 1] = wallDiagLineB;

                    //if dev true - adjust colors
                    if (dev == true)
                    {
                        // In dev mode the first segment's sides get indexes 1 and 2 and the next
                        // segment's 3 and 4.
                        wallDiagLineA.ColorIndex = colorIndx;
                        ++colorIndx;
                        wallDiagLineB.ColorIndex = colorIndx;
                        ++colorIndx;
                    }

                    //append to model
                    if (wallDiagLineA != null && wallDiagLineB != null)
                    {

                        using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                        {
                            BlockTableRecord space = (BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);
                            space.AppendEntity(wallDiagLineA);
                            tr.AddNewlyCreatedDBObject(wallDiagLineA, true);
                            space.AppendEntity(wallDiagLineB);
                            tr.AddNewlyCreatedDBObject(wallDiagLineB, true);
                            // Each side's xdata stores the other side's handle, which exists only
                            // after AppendEntity, so the two lines can find each other later.
                            applyWallXData(xDataWallSeg, wallDiagLineB.Handle.ToString(), wallHeight, wallDiagLineA.ObjectId);
                            applyWallXData(xDataWallSeg, wallDiagLineA.Handle.ToString(), wallHeight, wallDiagLineB.ObjectId);

                            //start end check
                            if (existingDiagLineA != null && existingDiagLineB != null)
                            {
                                Line previousLineA = null;
                                Line previousLineB = null;
                                // Because the new pair is already in the arrays, Length - 3 points
                                // to the segment before the previous one; with fewer than three
                                // segments these stay null.
                                if (leftLines.Length - 3 >= 0 && rightLines.Length - 3 >= 0 && cursorPoints.Count - 3 >= 0)
                                {
                                    previousLineA = leftLines[leftLines.Length - 3];
                                    previousLineB = rightLines[rightLines.Length - 3];
                                }
                                // With points P0, P1, P2 the previous wall runs from P0 to P1 and
                                // the new one from P1 to P2.
                                Point3d existingStartPoint = cursorPoints[cursorPoints.Count - 3];
                                Point3d existingEndPoint = cursorPoints[cursorPoints.Count - 2];
                                // The previous wall is rebuilt against its neighbors, but only the
                                // non-null check on its lines is used; the stored lines are the
                                // ones that get trimmed.
                                WallClass existingWall = new WallClass(existingStartPoint, existingEndPoint, wallWidth, wallDiagLineA, wallDiagLineB, previousLineA, previousLineB);
                                Line existingWallLineA = existingWall.leftLine;
                                Line existingWallLineB = existingWall.rightLine;
                                if (existingWallLineA != null && existingWallLineB != null)
                                {
                                    existingDiagLineA = (Line)tr.GetObject(existingDiagLineA.ObjectId, OpenMode.ForWrite);
                                    existingDiagLineB = (Line)tr.GetObject(existingDiagLineB.ObjectId, OpenMode.ForWrite);

                                    // Ending the previous sides at the new sides' starts closes
                                    // the joint at the corner the new lines were built with.
                                    existingDiagLineA.EndPoint = wallDiagLineA.StartPoint;
                                    existingDiagLineB.EndPoint = wallDiagLineB.StartPoint;
                                }
                            }
                            tr.Commit();
                        }
                    }
                }
                else if (wall != null)
                {
                    // A segment with no length is not drawn, and its point is removed so the next
                    // segment starts from the last good point.
                    cursorPoints.RemoveAt(cursorPoints.Count - 1);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString() + Environment.NewLine + ex.Message, "createAndAddWalls");
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex + Environment.NewLine + ex.Message, "createAndAddWalls");
            }
        }
        /* Create walls in a 0,45 or 90 degree wall rectangle*/
        public static void createBoxWalls(Document acActiveDoc, Database acCurDb, WallJig2 wallJig)
        {
            // All eight lines come from the jig's 16 points taken in pairs: points 0 to 3 give the
            // first wall's two sides, 4 to 7 the second, and so on. Each pair's xdata points at
            // its partner, and everything is committed in one transaction.
            try
            {
                using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
                {
                    //1st set
                    Line line1A = new Line(wallJig.linePoints[0], wallJig.linePoints[1]);
                    Line line2A = new Line(wallJig.linePoints[2], wallJig.linePoints[3]);
                    line1A.Layer = wallLayer.Name;
                    line2A.Layer = wallLayer.Name;
                    //2nd set
                    Line line1B = new Line(wallJig.linePoints[4], wallJig.linePoints[5]);
                    Line line2B = new Line(wallJig.linePoints[6], wallJig.linePoints[7]);
                    line1B.Layer = wallLayer.Name;
                    line2B.Layer = wallLayer.Name;
                    //3rd set
                    Line line1C = new Line(wallJig.linePoints[8], wallJig.linePoints[9]);
                    Line line2C = new Line(wallJig.linePoints[10], wallJig.linePoints[11]);
                    line1C.Layer = wallLayer.Name;
                    line2C.Layer = wallLayer.Name;
                    //4th set
                    Line line1D = new Line(wallJig.linePoints[12], wallJig.linePoints[13]);
                    Line line2D = new Line(wallJig.linePoints[14], wallJig.linePoints[15]);
                    line1D.Layer = wallLayer.Name;
                    line2D.Layer = wallLayer.Name;

                    BlockTableRecord space = (BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);
                    space.AppendEntity(line1A);
                    tr.AddNewlyCreatedDBObject(line1A, true);
                    space.AppendEntity(line2A);
                    tr.AddNewlyCreatedDBObject(line2A, true);
                    applyWallXData(xDataWallSeg, line2A.Handle.ToString(), wallHeight, line1A.ObjectId);
                    applyWallXData(xDataWallSeg, line1A.Handle.ToString(), wallHeight, line2A.ObjectId);

                    space.AppendEntity(line1B);
                    tr.AddNewlyCreatedDBObject(line1B, true);
                    space.AppendEntity(line2B);
                    tr.AddNewlyCreatedDBObject(line2B, true);
                    applyWallXData(xDataWallSeg, line2B.Handle.ToString(), wallHeight, line1B.ObjectId);
                    applyWallXData(xDataWallSeg, line1B.Handle.ToString(), wallHeight, line2B.ObjectId);

                    space.AppendEntity(line1C);
                    tr.AddNewlyCreatedDBObject(line1C, true);
                    space.AppendEntity(line2C);
                    tr.AddNewlyCreatedDBObject(line2C, true);
                    applyWallXData(xDataWallSeg, line2C.Handle.ToString(), wallHeight, line1C.ObjectId);
                    applyWallXData(xDataWallSeg, line1C.Handle.ToString(), wallHeight, line2C.ObjectId);

                    space.AppendEntity(line1D);
                    tr.AddNewlyCreatedDBObject(line1D, true);
                    space.AppendEntity(line2D);
                    tr.AddNewlyCreatedDBObject(line2D, true);
                    applyWallXData(xDataWallSeg, line2D.Handle.ToString(), wallHeight, line1D.ObjectId);
                    applyWallXData(xDataWallSeg, line1D.Handle.ToString(), wallHeight, line2D.ObjectId);

                    tr.Commit();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString() + Environment.NewLine + ex.Message, "createBoxWalls");
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex + Environment.NewLine + ex.Message, "createBoxWalls");
            }
        }


/*Prompt Keyword Methods*/
        public static void incrementJustification()
        {
            // Cycles 0, 1, 2 and back to 0; any other value also goes to 0. The new value is saved
            // right away, so the next command starts with it.
            if (wallJustification == 0) { wallJustification = 1; }
            else if (wallJustification == 1) { wallJustification = 2; }
            else { wallJustification = 0; }
            Common.Methods.saveLast(regFolder, @"rdBtnJustify", wallJustification.ToString());
        }

        private static bool isStartedOnWall(Point3d startCursorPoint, Line startLineLeft, Line startLineRight)
        {
            // Finds entities at the start point, removes the first left and right side lines, and
            // reports true when the first one left is a wall. As a side effect, idsStartCursor is
            // filled for the split step.
            startPointSelectionSetCursor = selectionSetTools.Methods.ssGetAtPoint(startCursorPoint);
            if (startPointSelectionSetCursor != null)
            {
                idsStartCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(startPointSelectionSetCursor, startLineLeft.ObjectId);
                // The right side line is removed only when something remains after removing the
                // left one.
                if (idsStartCursor.Length != 0)
                {
                    idsStartCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(idsStartCursor, startLineRight.ObjectId);
                    if (idsStartCursor != null && idsStartCursor.Length != 0 && Methods.isWall(idsStartCursor[0]))
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        private static bool isEndedOnWall(Point3d endCursorPoint, Line endLineLeft, Line endLineRight)
        {
            // Same test at the end point; both removals always run, and idsEndCursor is kept for
            // the split step.
            endPointSelectionSetCursor = selectionSetTools.Methods.ssGetAtPoint(endCursorPoint);
            if (endPointSelectionSetCursor != null)
            {
                idsEndCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(endPointSelectionSetCursor, endLineLeft.ObjectId);
                idsEndCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(idsEndCursor, endLineRight.ObjectId);
                if (idsEndCursor != null && idsEndCursor.Length != 0 && Methods.isWall(idsEndCursor[0]))
                {
                    return true;
                }//end if idsend
            }//end if end ss
            return false;
        }

        private static void breakLine(Line onWall, Point3d intersLeft, Point3d intersRight, LayerTableRecord wallLayer)
        {
            // Splits an existing wall line around the gap between two points, opening its own
            // transaction on the active document.
            Document acActiveDoc = Application.DocumentManager.MdiActiveDocument;
            Database acCurDb = acActiveDoc.Database;
            using (Transaction tr = acActiveDoc.TransactionManager.StartTransaction())
            {
                Line originalWall = (Line)tr.GetObject(onWall.ObjectId, OpenMode.ForWrite);
                if (originalWall != null)
                {
                    Point2d start2d = originalWall.StartPoint.Convert2d();
                    Point3d end3d = originalWall.EndPoint;
                    Point2d end2d = end3d.Convert2d();
                    Point2d intersLeft2d = intersLeft.Convert2d();
                    Point2d intersRight2d = intersRight.Convert2d();

                    //create split wall
                    Line newWall;
                    // Distances are measured in XY. With a wall from (0,0) to (100,0) and
                    // intersections at x=40 and x=47.625, 40 is nearer to the start, so the
                    // original ends at 40 and a new line runs from 47.625 to 100.
                    if (start2d.GetDistanceTo(intersLeft2d) < start2d.GetDistanceTo(intersRight2d))
                    {
                        originalWall.EndPoint = intersLeft;
                        newWall = new Line(intersRight, end3d);
                    }
                    else
                    {
                        originalWall.EndPoint = intersRight;
                        newWall = new Line(intersLeft, end3d);
                    }//end if

                    //add new split wall        
                    if (newWall != null)
                    {
                        newWall.Layer = wallLayer.Name;
                        BlockTableRecord acBlkTbl = (BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);
                        acBlkTbl.AppendEntity(newWall);
                        tr.AddNewlyCreatedDBObject(newWall, true);
                        // The new piece gets segment xdata holding the handle that
                        // getOtherWallLineHandle returns for the original line, so it points at
                        // the same partner.
                        applyWallXData(xDataWallSeg, Methods.getOtherWallLineHandle(onWall.ObjectId), wallHeight, newWall.ObjectId);
                    }//end if
                }//end if
                tr.Commit();
            }//end using
        }

        public static int defaultWallEndCapValue()
        {
            return 2; //0-no endcap 1-start 2-end 3-both 4-closed
        }

        public static double defaultWallHeightValue()
        {
            // Used when no height is stored.
            return 132;
        }

        public static double defaultWallWidthValue()
        {
            // Used when no width is stored; it equals the eight-inch block width.
            return 7.625;
        }

        public static bool defaultWallIntersectionValue()
        {
            // Breaking existing walls at start and end is on by default.
            return true;
        }

        public static int defaultWallJustificationValue()
        {
            return 4; //left justified
        }

        public static bool isValidPickSizeValue()
        {
            if (wallJustification < 0 || wallJustification > 2) { return false; }
            return true;
        }

        public static bool isValidWallEndCapValue()
        {
            // Valid end-cap values are 0 through 4.
            if (wallEndCap < 0 || wallEndCap > 4) { return false; }
            return true;
        }

        public static bool isValidWallJustificationValue()
        {
            // Valid justification values are 0, 1 and 2.
            if (wallJustification < 0 || wallJustification > 2) { return false; }
            return true;
        }

        public static string justificationIntegerToString()
        {
            // 0 gives Right, 1 gives Center, and any other value gives Left.
            switch (wallJustification)
            {
                case 0:
                    return "Right";

                case 1:
                    return "Center";

                default:
                    return "Left";
            }
        }

        public static string justificationString()
        {
            // Depends only on the settings text, so the keyword added to the prompt and the
            // strings compared with results in WallMethod are always the same.
            return $"Toggle{sJustifcation}(TabKey)";
        }

        public static string settingsString()
        {
            // Shows the width and height formatted by ToDistance and the justification name, for
            // example J=Center when wallJustification is 1.
            return $"{sSettings}:W={aCommon.Methods.ToDistance(wallWidth)}H={aCommon.Methods.ToDistance(wallHeight)}J={justificationIntegerToString()}";
        }

/*Form Routines */
        static DialogResult showForm()
        {
            // The form is shown modal over the AutoCAD main window, centered, with its size and
            // position kept between showings; the result tells WallMethod whether to go on.
            WallForm form = new WallForm();
            form.StartPosition = FormStartPosition.CenterParent;
            return Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(
                Application.MainWindow.Handle,
                form,
                true);
        }

    }
}
