/*
 * Runs an interactive AutoCAD command that draws walls as pairs of parallel lines. A settings
 * dialog runs first, and its results are read from static fields. The user then drags a jig from
 * point to point, and each centreline segment becomes a left and right line built by WallClass and
 * joined to the segment before it. Each line carries xdata naming its partner line and the wall
 * height. When drawing ends, an open run either cuts into an existing wall at each end through
 * breakLine or gets cap lines, and a closed run has its first and last segments joined at the
 * shared corner. isStartedOnWall and isEndedOnWall fill the static id arrays that WallMethod reads
 * right after calling them, so that order must be kept.
 */
using System;
using System.Collections.Generic;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using aCommon;
using dictionaryTools;
using layerTools;
using psCommon;
using selectionSetTools;

namespace dordeLin
{
    /// <summary>
    /// All state is static, so it lasts across calls in a session; WallMethod resets the
    /// per-command fields at its start.
    /// </summary>
    public class Wall
    {
        /// <summary>
        /// Selection sets taken at the run's start and end points; WallMethod clears them each time
        /// it is called.
        /// </summary>
        public static SelectionSet startPointSelectionSetCursor;
        public static SelectionSet startPointSelectionSetLeft;
        public static SelectionSet startPointSelectionSetRight;
        public static SelectionSet endPointSelectionSetCursor;
        public static SelectionSet endPointSelectionSetLeft;
        public static SelectionSet endPointSelectionSetRight;

        /// <summary>
        /// Ids found under the start and end points, minus the new wall's own lines. They are
        /// filled by isStartedOnWall and isEndedOnWall and read by WallMethod right after those
        /// calls.
        /// </summary>
        public static ObjectId[] idsStartCursor;
        public static ObjectId[] idsStartLeft;
        public static ObjectId[] idsStartRight;
        public static ObjectId[] idsEndCursor;
        public static ObjectId[] idsEndLeft;
        public static ObjectId[] idsEndRight;

        /// <summary>
        /// Intersections between an existing line and the new wall's first or last lines, kept from
        /// the last check at each end.
        /// </summary>
        public static Point3d[] intersStartLeft;
        public static Point3d[] intersStartRight;
        public static Point3d[] intersEndLeft;
        public static Point3d[] intersEndRight;

        /// <summary>
        /// When true, each new wall line gets its own colour index so segments can be told apart.
        /// </summary>
        public static Boolean dev = false;
        /// <summary>
        /// Path string under "Software" built from the company name and this command's software
        /// name.
        /// </summary>
        public static String regFolder = "Software\\" + psCommon.Methods.companyName + "\\" + Commands.psDrawWallsSoftwareName;
        /// <summary>
        /// Width stays 0 until set elsewhere, and WallMethod draws nothing unless it is positive.
        /// </summary>
        public static Double wallWidth = 0;
        /// <summary>
        /// Default height matches the first entry of defaultWallHeights.
        /// </summary>
        public static Double wallHeight = 96;
        public static Int32 wallJustification = 0;
        /// <summary>
        /// Compared against endCap values to choose whether a start cap, an end cap or both are
        /// drawn.
        /// </summary>
        public static Int32 wallEndCap = 0;
        /// <summary>
        /// When false, a run that starts or ends on a wall gets caps and leaves the existing wall
        /// uncut.
        /// </summary>
        public static Boolean wallIntersections = true;
        public static Int32 wallPickSize = 0;
        /// <summary>
        /// Set when the last jig action was an undo. Drawing loops on while it is set, and the
        /// end-of-run joins and caps are skipped if it is still set when the loop ends.
        /// </summary>
        public static Boolean bUndo = false;

        /// <summary>
        /// Nine widths in three rows of three, matching halfInchDrywall, fiveEighthDrywall and the
        /// three single-value block arrays in order.
        /// </summary>
        public static Double[] defaultWallWidths = new Double[] { 4.5, 6.5, 8.25,
                                                                  4.75, 6.75, 9.5,
                                                                  3.625, 5.625, 7.625 };
        public static Double[] halfInchDrywall = new Double[] { 4.5, 6.5, 8.25 };
        public static Double[] fiveEighthDrywall = new Double[] { 4.75, 6.75, 9.5 };
        public static Double[] fourInchBlock = new Double[] { 3.625 };
        public static Double[] sixInchBlock = new Double[] { 5.625 };
        public static Double[] eightInchBlock = new Double[] { 7.625 };

        /// <summary>
        /// Suffixes shown next to widths from the matching arrays above.
        /// </summary>
        public static String halfInchDrywallLabel = " (1/2 Drywall)";
        public static String fiveEighthDrywallLabel = " (5/8 Drywall)";
        public static String fourInchBlockLabel = " (4\" Block)";
        public static String sixInchBlockLabel = " (6\" Block)";
        public static String eightInchBlockLabel = " (8\" Block)";

        /// <summary>
        /// Titles written as the xdata string after the application name; only xDataWallSeg also
        /// stores a partner handle.
        /// </summary>
        public static String xDataWallSeg = "wallSegment";
        public static String xDataWallOpeningJamb = "openingJamb";
        public static String xDataEndCap = "endCap";

        /// <summary>
        /// Heights from 96 to 132 in steps of 6.
        /// </summary>
        public static Double[] defaultWallHeights = new Double[] { 96, 102, 108, 114, 120, 126, 132 };

        /// <summary>
        /// Main command. It shows the dialog, lets the user place points in a loop, and then either
        /// joins the ends of a closed run or cuts into existing walls and adds caps for an open
        /// run. ptCol holds centreline points, and lineArrLeft and lineArrRight hold one line per
        /// segment, so the point count stays one more than the array lengths once a segment exists.
        /// </summary>
        public static void WallMethod()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            // Clear what the last call left behind so that stale ids are never used in the
            // end-of-run checks.
            startPointSelectionSetCursor = null;
            startPointSelectionSetLeft = null;
            startPointSelectionSetRight = null;

            endPointSelectionSetCursor = null;
            endPointSelectionSetLeft = null;
            endPointSelectionSetRight = null;

            idsStartCursor = null;
            idsStartLeft = null;
            idsStartRight = null;

            idsEndCursor = null;
            idsEndLeft = null;
            idsEndRight = null;

            intersStartLeft = null;
            intersStartRight = null;

            intersEndLeft = null;
            intersEndRight = null;

            // The dialog is modal, so wallWidth and wallHeight are read only after it closes.
            Application.ShowModalDialog(new WallForm());

            if (wallWidth > 0 && wallHeight > 0)
            {
                // If no wall layer is returned, the current layer from CLAYER is used.
                LayerTableRecord wallLayer = layers.wallLayer();

                if (wallLayer == null)
                {
                    wallLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer());
                }

                PromptResult pr = null;

                Point3dCollection ptCol = new Point3dCollection();
                BlockTableRecord btr;

                // Arrays start empty and grow or shrink by one per segment drawn or undone.
                Line[] lineArrLeft = new Line[0];
                Line[] lineArrRight = new Line[0];
                // In dev mode each segment takes two indices, e.g. first segment left 1, right 2,
                // second segment 3 and 4.
                Int32 color = 1;
                SelectionSet ss = null;

                Boolean bContinue = true;
                do
                {
                    if (bUndo) { bUndo = false; }

                    // Raised for the whole run of drawing and lowered again after the loop.
                    DistanceInput.bDistanceInputForm = true;

                    // A start point is asked for on the first pass and again whenever undo has
                    // removed every point; cancelling here leaves the command.
                    if (ptCol.Count == 0)
                    {
                        PromptPointOptions ppo = new PromptPointOptions("Wall start point: ");
                        PromptPointResult ppr = ed.GetPoint(ppo);

                        if (ppr.Status != PromptStatus.OK)
                        {
                            return;
                        }
                        else
                        {
                            pr = null;
                            ptCol.Add(ppr.Value);
                        }
                    }

                    // The jig is told how many points exist and drags from the last one.
                    WallJig wallJig = new WallJig();
                    wallJig.cPoints = ptCol.Count;
                    pr = null;

                    if (ptCol.Count > 0)
                    {
                        wallJig.basePoint = ptCol[ptCol.Count - 1];
                    }

                    // A keyword result also counts, since undo and close come back as keywords
                    // rather than as a point.
                    pr = ed.Drag(wallJig);

                    if (pr.Status == PromptStatus.OK || pr.Status == PromptStatus.Keyword)
                    {
                        wallJig.Cleanup();

                        // Undo drops the last point and erases that segment's two lines. When only
                        // the start point remains, the arrays are empty and nothing is erased, and
                        // the next pass asks for a new start point.
                        if (wallJig.bUndo && ptCol.Count > 0)
                        {
                            bUndo = wallJig.bUndo;
                            ptCol.RemoveAt(ptCol.Count - 1);

                            using (Transaction myT = doc.TransactionManager.StartTransaction())
                            {
                                btr = (BlockTableRecord)myT.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                                // Both arrays are checked so that the last index exists in each
                                // before erasing.
                                if (lineArrLeft.Length > 0 && lineArrRight.Length > 0)
                                {
                                    Line oLeft = (Line)myT.GetObject(lineArrLeft[lineArrLeft.Length - 1].ObjectId, OpenMode.ForWrite);
                                    Line oRight = (Line)myT.GetObject(lineArrRight[lineArrRight.Length - 1].ObjectId, OpenMode.ForWrite);

                                    oLeft.Erase();
                                    oRight.Erase();

                                    lineArrLeft[lineArrLeft.Length - 1] = null;
                                    lineArrRight[lineArrRight.Length - 1] = null;

                                    // The erased entries are nulled, then the arrays are cut to
                                    // length - 1 so they stay in step with ptCol.
                                    lineArrLeft = (Line[])Common.Methods.ResizeArray(lineArrLeft, lineArrLeft.Length - 1);
                                    lineArrRight = (Line[])Common.Methods.ResizeArray(lineArrRight, lineArrRight.Length - 1);
                                }
                                myT.Commit();
                            }
                        }
                        else
                        {
                            // Closing copies the first point exactly, which is what lets the later
                            // equality test ptCol[0] == last point find a closed run.
                            if (wallJig.bClose)
                            {
                                ptCol.Add(ptCol[0]); /* Close the wall at the last point. */
                            }
                            else
                            {
                                ptCol.Add(wallJig.cursorPoint);
                            }

                            // Taken before the new lines are added, so it shows only what was
                            // already at the new point. A hit there ends the loop below.
                            ss = selectionSetTools.Methods.ssGetAtPoint(ptCol[ptCol.Count - 1]);

                            Line leftLine = null;
                            Line rightLine = null;

                            WallClass wc;

                            // The first segment has no lines before it. Later segments also pass
                            // the previous pair to WallClass.
                            if (lineArrLeft.Length == 0 && lineArrRight.Length == 0)
                            {
                                wc = new WallClass(ptCol[ptCol.Count - 2], ptCol[ptCol.Count - 1], wallWidth);
                            }
                            else
                            {
                                leftLine = lineArrLeft[lineArrLeft.Length - 1];
                                rightLine = lineArrRight[lineArrRight.Length - 1];

                                wc = new WallClass(ptCol[ptCol.Count - 2], ptCol[ptCol.Count - 1], wallWidth, leftLine, rightLine);
                            }

                            // A zero-length side means the new point matched the previous one, or
                            // the segment folded back onto it. Such a segment is skipped and its
                            // point dropped, so nothing is appended and the arrays stay one entry
                            // per point pair.
                            if (!Comparer.Equals(wc.leftLength, 0) && !Comparer.Equals(wc.rightLength, 0)) //Not a duplicate wall
                            {
                                Line leftLineFinal = wc.leftLine;
                                Line rightLineFinal = wc.rightLine;

                                // Both sides go on the wall layer, or on the current layer when
                                // none was found.
                                leftLineFinal.Layer = wallLayer.Name;
                                rightLineFinal.Layer = wallLayer.Name;

                                // The new pair is appended before any database work, so index
                                // Length - 1 is the new segment and Length - 2 the one before it.
                                lineArrLeft = (Line[])Common.Methods.ResizeArray(lineArrLeft, lineArrLeft.Length + 1);
                                lineArrLeft[lineArrLeft.Length - 1] = leftLineFinal;

                                lineArrRight = (Line[])Common.Methods.ResizeArray(lineArrRight, lineArrRight.Length + 1);
                                lineArrRight[lineArrRight.Length - 1] = rightLineFinal;

                                if (dev)
                                {
                                    leftLineFinal.ColorIndex = color;
                                    color += 1;

                                    rightLineFinal.ColorIndex = color;
                                    color += 1;
                                }

                                if (leftLineFinal != null && rightLineFinal != null)
                                {
                                    //Add walls to the current space

                                    using (Transaction myT = doc.TransactionManager.StartTransaction())
                                    {
                                        btr = (BlockTableRecord)myT.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                        btr.AppendEntity(leftLineFinal);
                                        myT.AddNewlyCreatedDBObject(leftLineFinal, true);

                                        btr.AppendEntity(rightLineFinal);
                                        myT.AddNewlyCreatedDBObject(rightLineFinal, true);

                                        // Cross-link the sides: the left line stores the right
                                        // line's handle and the right line stores the left's, both
                                        // with the height. Handles exist only after AppendEntity.
                                        applyWallXData(xDataWallSeg, rightLineFinal.Handle.ToString(), wallHeight, leftLineFinal.ObjectId);
                                        applyWallXData(xDataWallSeg, leftLineFinal.Handle.ToString(), wallHeight, rightLineFinal.ObjectId);

                                        // Only from the second segment on: the previous segment's
                                        // end is reworked to meet the new one.
                                        if (leftLine != null && rightLine != null)
                                        {
                                            Line leftLineOld = null;
                                            Line rightLineOld = null;

                                            // Length - 3 is the segment before the previous one,
                                            // e.g. with segments 0, 1 and 2, segment 1 is reworked
                                            // with 0 and 2 as neighbours. For the second segment
                                            // it stays null.
                                            if (lineArrLeft.Length - 3 >= 0 && lineArrRight.Length - 3 >= 0 && ptCol.Count - 3 >= 0)
                                            {
                                                leftLineOld = lineArrLeft[lineArrLeft.Length - 3];
                                                rightLineOld = lineArrRight[lineArrRight.Length - 3];
                                            }

                                            // ptCol has at least three points here, since a
                                            // previous segment plus the new one needs them.
                                            Point3d prevP1 = ptCol[ptCol.Count - 3];
                                            Point3d prevP2 = ptCol[ptCol.Count - 2];

                                            // Rebuilds the previous segment between its two
                                            // points, with the new lines after it and the older
                                            // lines before it. Only the resulting end points are
                                            // used.
                                            WallClass prevWC = new WallClass(prevP1, prevP2, wallWidth, leftLineFinal, rightLineFinal, leftLineOld, rightLineOld);
                                            Line prevLeft = prevWC.leftLine;
                                            Line prevRight = prevWC.rightLine;

                                            if (prevLeft != null && prevRight != null)
                                            {
                                                Line prevLeftFinal = (Line)myT.GetObject(leftLine.ObjectId, OpenMode.ForWrite);
                                                Line prevRightFinal = (Line)myT.GetObject(rightLine.ObjectId, OpenMode.ForWrite);

                                                // Only the end points of the previous lines change;
                                                // their start points stay as they were.
                                                leftLine.EndPoint = prevLeft.EndPoint;
                                                rightLine.EndPoint = prevRight.EndPoint;
                                            }
                                        }

                                        myT.Commit();
                                    }
                                }
                            }
                            else
                            {
                                // Zero-length segment: its point is removed so ptCol stays one
                                // longer than the line arrays.
                                ptCol.RemoveAt(ptCol.Count - 1);
                            }
                        }
                    }

                    // A selection found at the last placed point decides on its own, and the other
                    // branches are skipped.
                    if (ss != null)
                    {
                        // Any entity at the new point ends drawing, e.g. picking onto an existing
                        // wall line. An empty selection leaves the flag as it was.
                        if (ss.Count > 0) { bContinue = false; }
                    }
                    else if (bUndo && pr.Status == PromptStatus.Keyword)
                    {
                        // After an undo keyword, the loop goes on so the user can place the point
                        // again.
                        bContinue = true;
                    }
                    else if (pr.Status != PromptStatus.OK)
                    {
                        // Escape or any other non-OK result ends drawing, and lines already added
                        // stay in the drawing.
                        bContinue = false;
                    }
                    else if (bUndo || pr.Status == PromptStatus.OK || (!bContinue && ptCol[0] != ptCol[ptCol.Count - 1]))
                    {
                        // Status is OK here, so the loop goes on for the next point.
                        bContinue = true;
                    }
                } while (bContinue);

                // If the loop ended straight after an undo, no joins or caps are made.
                if (!bUndo)
                {
                    // Open run with at least one segment: its first and last centreline points
                    // differ.
                    if (lineArrLeft.Length > 0 && lineArrRight.Length > 0 && ptCol[0] != ptCol[ptCol.Count - 1])
                    {
                        //Adjust the points on new connecting walls and add end caps as necessary.
                        Line startCapLine = null;
                        Line endCapLine = null;

                        Line firstLineLeft = lineArrLeft[0];
                        Line firstLineRight = lineArrRight[0];

                        // Points are read before any end is changed, so a start cap spans the
                        // first segment's original start points.
                        Point3d startCursorPoint = ptCol[0];
                        Point3d prevPoint1 = firstLineLeft.StartPoint;
                        Point3d prevPoint2 = firstLineRight.StartPoint;

                        // isStartedOnWall runs first and fills idsStartCursor, even when
                        // wallIntersections is off, since the loop below depends on it.
                        if (isStartedOnWall(startCursorPoint, firstLineLeft, firstLineRight) && wallIntersections)
                        {
                            for (Int32 i = 0; i < idsStartCursor.Length; i++)
                            {
                                Line processLine;

                                using (Transaction myT = doc.TransactionManager.StartTransaction())
                                {
                                    processLine = myT.GetObject(idsStartCursor[i], OpenMode.ForRead) as Line;
                                    myT.Commit();
                                }
                                // Only lines are split; a block or any other entity at the start
                                // point is passed over.
                                if (processLine == null) continue;

                                // Each line found at the start is intersected with both sides of
                                // the first segment.
                                intersStartLeft = aCommon.Methods.inters(processLine.StartPoint, processLine.EndPoint, firstLineLeft.StartPoint, firstLineLeft.EndPoint, false);
                                intersStartRight = aCommon.Methods.inters(processLine.StartPoint, processLine.EndPoint, firstLineRight.StartPoint, firstLineRight.EndPoint, false);

                                // Both sides must cross the line, and only the first point of each
                                // result is used.
                                if (processLine != null && intersStartLeft != null && intersStartRight != null)
                                {
                                    // Cut the existing line between the two crossings, then pull
                                    // the first segment's start points onto those crossings so the
                                    // new wall meets the cut edges.
                                    breakLine(processLine, intersStartLeft[0], intersStartRight[0], wallLayer);

                                    //Update the left and right line points of the first wall that is being drawn.
                                    using (Transaction myT = doc.TransactionManager.StartTransaction())
                                    {
                                        // The first segment's lines are reopened by ObjectId,
                                        // because the in-memory Line objects came from a
                                        // transaction that was already committed.
                                        Line left = (Line)myT.GetObject(firstLineLeft.ObjectId, OpenMode.ForWrite);
                                        left.StartPoint = intersStartLeft[0];

                                        Line right = (Line)myT.GetObject(firstLineRight.ObjectId, OpenMode.ForWrite);
                                        right.StartPoint = intersStartRight[0];

                                        myT.Commit();
                                    }
                                }
                            }
                        }
                        else if(wallEndCap == (Int32)endCap.Horizontal || wallEndCap == (Int32)endCap.Both || wallEndCap == (Int32)endCap.Connect)
                        {
                            // The cap runs from the first left start point to the first right
                            // start point.
                            startCapLine = new Line(prevPoint1, prevPoint2);
                        }

                        Line lastLineLeft = lineArrLeft[lineArrLeft.Length - 1];
                        // The right array is indexed by the left length, which is safe because the
                        // two arrays always have the same length.
                        Line lastLineRight = lineArrRight[lineArrLeft.Length - 1];

                        Point3d EndCursorPoint = ptCol[ptCol.Count - 1];
                        Point3d p1 = lastLineLeft.EndPoint;
                        Point3d p2 = lastLineRight.EndPoint;

                        // As at the start, the check runs first so that idsEndCursor is filled
                        // before it is read.
                        if (isEndedOnWall(EndCursorPoint, lastLineLeft, lastLineRight) && wallIntersections)
                        {
                            Line processLinePrev;

                            using (Transaction myT = doc.TransactionManager.StartTransaction())
                            {
                                // Only the first entity found under the end point, the one checked
                                // as a wall, is cut. This differs from the start, where every hit
                                // is processed.
                                processLinePrev = (Line)myT.GetObject(idsEndCursor[0], OpenMode.ForRead);
                                myT.Commit();
                            }

                            // Intersect the wall found at the end with both sides of the last
                            // segment.
                            intersEndLeft = aCommon.Methods.inters(processLinePrev.StartPoint, processLinePrev.EndPoint, lastLineLeft.StartPoint, lastLineLeft.EndPoint, false);
                            intersEndRight = aCommon.Methods.inters(processLinePrev.StartPoint, processLinePrev.EndPoint, lastLineRight.StartPoint, lastLineRight.EndPoint, false);

                            // Unlike the start, empty intersection arrays are also ruled out here
                            // before element 0 is read.
                            if (processLinePrev != null && intersEndLeft != null && intersEndRight != null && intersEndLeft.Length > 0 && intersEndRight.Length > 0)
                            {
                                // The same cut as at the start, then the last segment's end points
                                // move onto the crossings.
                                breakLine(processLinePrev, intersEndLeft[0], intersEndRight[0], wallLayer);

                                //Update the left and right line points of the last wall that is being drawn.
                                using (Transaction myT = doc.TransactionManager.StartTransaction())
                                {
                                    Line left = (Line)myT.GetObject(lastLineLeft.ObjectId, OpenMode.ForWrite);
                                    left.EndPoint = intersEndLeft[0];

                                    Line right = (Line)myT.GetObject(lastLineRight.ObjectId, OpenMode.ForWrite);
                                    right.EndPoint = intersEndRight[0];

                                    myT.Commit();
                                }
                            }
                        }
                        else if (wallEndCap == (Int32)endCap.Vertical || wallEndCap == (Int32)endCap.Both || wallEndCap == (Int32)endCap.Connect)
                        {
                            // The end cap runs across the last segment's end points.
                            endCapLine = new Line(p1, p2);
                        }

                        // Both caps share one transaction and go on the wall layer.
                        if (startCapLine != null || endCapLine != null)
                        {
                            if (startCapLine != null) { startCapLine.Layer = wallLayer.Name; }
                            if (endCapLine != null) { endCapLine.Layer = wallLayer.Name; }

                            using (Transaction myT = doc.TransactionManager.StartTransaction())
                            {
                                btr = (BlockTableRecord)myT.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                if (startCapLine != null)
                                {
                                    btr.AppendEntity(startCapLine);
                                    myT.AddNewlyCreatedDBObject(startCapLine, true);

                                    // Caps pass their own handle only so the non-empty check in
                                    // applyWallXData passes; for the endCap title no handle is
                                    // written.
                                    applyWallXData(xDataEndCap, startCapLine.Handle.ToString(), wallHeight, startCapLine.ObjectId);
                                }

                                if (endCapLine != null)
                                {
                                    btr.AppendEntity(endCapLine);
                                    myT.AddNewlyCreatedDBObject(endCapLine, true);

                                    applyWallXData(xDataEndCap, endCapLine.Handle.ToString(), wallHeight, endCapLine.ObjectId);
                                }

                                myT.Commit();
                            }
                        }
                    }
                    else if (ptCol.Count > 1 && ptCol[0] == ptCol[ptCol.Count-1])
                    {
                        // Closed run: the last segment ends at the first point, so each side's
                        // first and last lines are joined where they cross.
                        Line firstLeft = lineArrLeft[0];
                        Line firstRight = lineArrRight[0];
                        Line lastLeft = lineArrLeft[lineArrLeft.Length - 1];
                        Line lastRight = lineArrRight[lineArrRight.Length - 1];

                        //Adjust the start point of the first left.
                        Point3d[] intersStart = aCommon.Methods.inters(firstLeft.StartPoint, firstLeft.EndPoint, lastLeft.StartPoint, lastLeft.EndPoint, false);

                        //Adjust the start point of the first right.
                        Point3d[] intersEnd = aCommon.Methods.inters(firstRight.StartPoint, firstRight.EndPoint, lastRight.StartPoint, lastRight.EndPoint, false);

                        // Both sides must cross. Then the first lines' starts and the last lines'
                        // ends move onto the same corner, e.g. for a square, all four outer and
                        // inner corners close up.
                        if (intersStart != null && intersEnd != null)
                        {
                            using (Transaction myT = doc.TransactionManager.StartTransaction())
                            {
                                Line left = (Line)myT.GetObject(firstLeft.ObjectId, OpenMode.ForWrite);
                                left.StartPoint = intersStart[0];

                                Line cLeft = (Line)myT.GetObject(lastLeft.ObjectId, OpenMode.ForWrite);
                                cLeft.EndPoint = intersStart[0];

                                Line right = (Line)myT.GetObject(firstRight.ObjectId, OpenMode.ForWrite);
                                right.StartPoint = intersEnd[0];

                                Line cRight = (Line)myT.GetObject(lastRight.ObjectId, OpenMode.ForWrite);
                                cRight.EndPoint = intersEnd[0];

                                myT.Commit();
                            }
                        }
                    }
                }
            }

            // Lower the flag raised in the loop; this also runs when the dialog left width or
            // height at 0.
            DistanceInput.bDistanceInputForm = false;
        }

        /// <summary>
        /// E.g. a width of 4.5 gives 2.25.
        /// </summary>
        public static Double halfWallWidth()
        {
            return wallWidth / 2;
        }

        /// <summary>
        /// Writes xdata in this order: application name, title string, partner handle (wall
        /// segments only), and height as a real. Nothing is written if the title, handle or height
        /// fails validation, or if the id is null.
        /// </summary>
        public static void applyWallXData(String xDataTitle, String otherWallLineHandle, Double wallHeight, ObjectId objectIdToAddXdataTo)
        {
            if (Common.valid.str(xDataTitle) && Common.valid.str(otherWallLineHandle) && Common.valid.dbl(wallHeight))
            {
                if (!objectIdToAddXdataTo.IsNull)
                {
                    ResultBuffer rb = new ResultBuffer();
                    rb.Add(new TypedValue((Int32)DxfCode.ExtendedDataRegAppName, Commands.psDrawWallsSoftwareName));
                    rb.Add(new TypedValue((Int32)DxfCode.ExtendedDataAsciiString, xDataTitle));

                    // Only wall segments store a partner handle; caps store only the title and
                    // height.
                    if (xDataTitle == xDataWallSeg)
                    {
                        rb.Add(new TypedValue((Int32)DxfCode.ExtendedDataHandle, otherWallLineHandle));
                    }

                    rb.Add(new TypedValue((int)DxfCode.ExtendedDataReal, wallHeight));

                    dictionaryTools.Methods.AddXData(objectIdToAddXdataTo, rb);
                }
            }
        }

        /// <summary>
        /// Selects at the start point, removes the first segment's own left and right lines, and
        /// returns true only if the first remaining id passes Methods.isWall. idsStartCursor keeps
        /// the remaining ids for the caller.
        /// </summary>
        private static Boolean isStartedOnWall(Point3d startCursorPoint, Line startLineLeft, Line startLineRight)
        {
            startPointSelectionSetCursor = selectionSetTools.Methods.ssGetAtPoint(startCursorPoint);

            if (startPointSelectionSetCursor != null)
            {
                idsStartCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(startPointSelectionSetCursor, startLineLeft.ObjectId);

                if (idsStartCursor.Length > 0)
                {
                    // The right line is removed only when something is left after removing the
                    // left, and the result is checked for null before use.
                    idsStartCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(idsStartCursor, startLineRight.ObjectId);

                    if (idsStartCursor != null && idsStartCursor.Length > 0 && Methods.isWall(idsStartCursor[0]))
                    {
                        return true;
                    }
                }
            }

            return false;
        }

        /// <summary>
        /// Same check as isStartedOnWall for the end point, but both lines are removed before the
        /// remainder is checked, and idsEndCursor keeps the ids found.
        /// </summary>
        private static Boolean isEndedOnWall(Point3d endCursorPoint, Line endLineLeft, Line endLineRight)
        {
            endPointSelectionSetCursor = selectionSetTools.Methods.ssGetAtPoint(endCursorPoint);

            if (endPointSelectionSetCursor != null)
            {
                idsEndCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(endPointSelectionSetCursor, endLineLeft.ObjectId);
                idsEndCursor = selectionSetTools.Methods.ssRemoveEntityFromSS(idsEndCursor, endLineRight.ObjectId);

                if (idsEndCursor != null && idsEndCursor.Length > 0 && Methods.isWall(idsEndCursor[0]))
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Cuts an existing wall line into two pieces that leave a gap between the two crossing
        /// points. The piece nearest the line's start keeps the original entity, and the far piece
        /// is a new line.
        /// </summary>
        private static void breakLine(Line onWall, Point3d intersLeft, Point3d intersRight, LayerTableRecord wallLayer)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;

            using (Transaction myT = doc.TransactionManager.StartTransaction())
            {
                Line processLine = (Line)myT.GetObject(onWall.ObjectId, OpenMode.ForWrite);

                if (processLine != null)
                {
                    Point2d processLinePoint1 = processLine.StartPoint.Convert2d();
                    // The original end is saved before EndPoint is changed, because the new far
                    // piece must reach it.
                    Point3d processLinePoint2 = processLine.EndPoint;
                    Point2d processLinePoint2d = processLinePoint2.Convert2d();
                    Point2d interLeft2d = intersLeft.Convert2d();
                    Point2d interRight2d = intersRight.Convert2d();

                    Line newL;
                    // Distances use 2D points, so Z is ignored. E.g. for a line from (0,0) to
                    // (100,0) with crossings at x=40 (left) and x=44.5 (right), 40 < 44.5, so the
                    // line is cut to end at 40 and a new line runs from 44.5 to 100.
                    if (processLinePoint1.GetDistanceTo(interLeft2d) < processLinePoint1.GetDistanceTo(interRight2d))
                    {
                        processLine.EndPoint = intersLeft;
                        newL = new Line(intersRight, processLinePoint2);
                    }
                    else
                    {
                        processLine.EndPoint = intersRight;
                        newL = new Line(intersLeft, processLinePoint2);
                    }

                    if (newL != null)
                    {
                        // The new piece goes on the wall layer and not on the original line's
                        // layer.
                        newL.Layer = wallLayer.Name;

                        BlockTableRecord btr = (BlockTableRecord)myT.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                        btr.AppendEntity(newL);
                        myT.AddNewlyCreatedDBObject(newL, true);

                        // The new piece is linked to the partner handle found for the original
                        // line and takes the current wallHeight setting. The original piece keeps
                        // its own xdata.
                        applyWallXData(xDataWallSeg, Methods.getOtherWallLineHandle(processLine.ObjectId), wallHeight, newL.ObjectId);
                    }
                }

                myT.Commit();
            }
        }
    }
}
