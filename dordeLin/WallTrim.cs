/*
 * Trims and joins pairs of parallel AutoCAD line entities that stand for wall faces where walls
 * meet: a third line between two parallel lines, L corners, crossings of two pairs, a corner with
 * a third pair, and a closed L end. Each command gets an exact count of wall lines from
 * selectWallLines, which prompts again until the count matches or the prompt ends. It then groups
 * the lines into parallel pairs with aCommon.Methods.areParallel, finds crossings with
 * aCommon.Methods.inters, and moves endpoints inside a transaction on the active document. The
 * static insidePoint is shared state: the point prompt in wallTrimL(ObjectId[]) or wallTrimCloseL
 * sets it, and it must be set before wallTrimL(ObjectId[], bool) runs, because that overload reads
 * it to tell inner lines from outer ones. filletLines and the corner overload start their own
 * transactions, which nest inside the caller's when one is open, so their edits last only when the
 * outer transaction commits.
 */
using System;
using System.Linq;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using Common;
using aCommon;

namespace dordeLin
{
    public class WallTrim
    {
        #region Fields

        /// <summary>
        /// The point picked on the inside of the corner being trimmed.
        /// </summary>
        public static Point3d insidePoint;

        /// <summary>
        /// Both point prompts use this text, so wallTrimL and wallTrimCloseL ask for the inside
        /// point the same way.
        /// </summary>
        static string pickInsidePointPrompt = "Enter a point on the INSIDE of the perpendicular corner to trim: ";

        #endregion

        #region PrivateUtilities

        /// <summary>
        /// Joins two lines at their common intersection by moving, on each line, the endpoint
        /// nearer that point onto it. This shortens a line that crosses past the point and
        /// lengthens one that stops short. Example: lines (0,0)-(5,0) and (10,-3)-(10,3) meet at
        /// (10,0). The first line's start is 10 away and its end 5, so its end moves to (10,0).
        /// Both ends of the second line are 3 away, so the tie moves its start, leaving
        /// (10,0)-(10,3).
        /// </summary>
        private static void filletLines(ObjectId[] ids)
        {
            // Any other count of ids leaves the drawing untouched without a message.
            if (ids.Length == 2)
            {
                ObjectId idA = ids[0];
                ObjectId idB = ids[1];
                Document doc = Application.DocumentManager.MdiActiveDocument;
                // When the corner overload calls this, its transaction is still open, so this one
                // nests inside it and its Commit passes the edits to that outer transaction.
                using (Transaction t = doc.TransactionManager.StartTransaction())
                {
                    Line la = t.GetObject(idA, OpenMode.ForRead) as Line;
                    Line lb = t.GetObject(idB, OpenMode.ForRead) as Line;
                    if (la != null && lb != null)
                    {
                        Point3d[] pts = aCommon.Methods.inters(la.StartPoint, la.EndPoint, lb.StartPoint, lb.EndPoint, false);
                        // The lines are edited only when inters returns exactly one point; an
                        // empty or longer result leaves both lines as they are.
                        if (pts.Length == 1)
                        {
                            Point3d pt = pts[0];
                            // Both lines must be open for write before their endpoints are
                            // assigned below.
                            la.UpgradeOpen();
                            lb.UpgradeOpen();

                            if (la.StartPoint.DistanceTo(pt) > la.EndPoint.DistanceTo(pt))
                            {
                                la.EndPoint = pt;
                            }
                            else
                            {
                                la.StartPoint = pt;
                            }

                            if (lb.StartPoint.DistanceTo(pt) > lb.EndPoint.DistanceTo(pt))
                            {
                                lb.EndPoint = pt;
                            }
                            else
                            {
                                lb.StartPoint = pt;
                            }

                        }
                    }
                    t.Commit();
                }
            }
        }

        #endregion

        #region Public Methods
        /// <summary>
        /// Command to trim two parallel lines that are divided by a third line. The third line is left whole.
        /// </summary>
        public static void wallTrimCloseT()
        {
            wallTrimT(false);
        }

        /// <summary>
        /// Command to trim two parallel lines that are divided by a third line. The third line is opened between the two parallel lines.
        /// </summary>
        public static void wallTrimOpenT()
        {
            wallTrimT(true);
        }

        /// <summary>
        /// Command to trim two parallel lines that are divided by a third line.
        /// </summary>
        /// <param name="open">
        /// True to split the third line between the two parallel lines, false to leave it whole.
        /// </param>
        public static void wallTrimT(bool open)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            // selectWallLines returns an empty array when the user cancels, so this count check
            // ends the command without touching the drawing.
            ObjectId[] ids = WallTrim.selectWallLines(3);
            if (ids.Count() == 3)
            {
                // The code treats the first two entries of the result as the parallel pair and
                // goes on only when both are set.
                ObjectId[] parallelIds = aCommon.Methods.areParallel(ids[0], ids[1], ids[2]);
                if (parallelIds[0] != ObjectId.Null && parallelIds[1] != ObjectId.Null)
                {
                    ObjectId id = ObjectId.Null;
                    // The base is the selected line that is not in the pair. The three branches
                    // cover a pair listed in selection order; for any other order, id stays
                    // ObjectId.Null.
                    if (parallelIds[0] == ids[0] && parallelIds[1] == ids[1])
                    {
                        id = ids[2]; // the line that is the base
                    }
                    else if (parallelIds[0] == ids[0] && parallelIds[1] == ids[2])
                    {
                        id = ids[1]; // the line that is the base
                    }
                    else if (parallelIds[0] == ids[1] && parallelIds[1] == ids[2])
                    {
                        id = ids[0]; // the line that is the base
                    }
                    using (Transaction t = doc.TransactionManager.StartTransaction())
                    {
                        Line lBase = t.GetObject(id, OpenMode.ForRead) as Line;
                        Line lA = t.GetObject(parallelIds[0], OpenMode.ForRead) as Line;
                        Line lB = t.GetObject(parallelIds[1], OpenMode.ForRead) as Line;
                        if (lBase != null && lA != null && lB != null)
                        {
                            // Each parallel line is intersected with the base. Only the first
                            // point of each result is used, and both results must hold at least
                            // one point before any line is changed.
                            Point3d[] intersA = aCommon.Methods.inters(lBase.StartPoint, lBase.EndPoint, lA.StartPoint, lA.EndPoint, false);
                            Point3d[] intersB = aCommon.Methods.inters(lBase.StartPoint, lBase.EndPoint, lB.StartPoint, lB.EndPoint, false);
                            if (intersA.Count() > 0 && intersB.Count() > 0)
                            {
                                Point3d insertA = intersA[0];
                                Point3d insertB = intersB[0];
                                Database db = doc.Database;
                                // The current space is opened for write because it is passed to
                                // setWallLineProperties together with the new line when the base
                                // is split.
                                BlockTableRecord cs = (BlockTableRecord)t.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                                // To use open, split the base line into two(start to insertA and insertB to end)
                                if (open == true)
                                {
                                    Line newLine = new Line();
                                    lBase.UpgradeOpen();
                                    // The crossing nearer the base's start stays the end of lBase,
                                    // and the farther one becomes the start of the new line, which
                                    // leaves a gap between the two parallel lines. Example: base
                                    // (0,0)-(10,0) with insertA (3,0) and insertB (6,0): the new
                                    // line runs (6,0)-(10,0) and lBase becomes (0,0)-(3,0).
                                    if (insertA.DistanceTo(lBase.StartPoint) < insertB.DistanceTo(lBase.StartPoint))
                                    {
                                        newLine = new Line(insertB, lBase.EndPoint);
                                        lBase.EndPoint = intersA[0];
                                    }
                                    else
                                    {
                                        newLine = new Line(insertA, lBase.EndPoint);
                                        lBase.EndPoint = intersB[0];
                                    }
                                    // newLine is not added to the database in this method; it is
                                    // handed to setWallLineProperties with lBase, the open current
                                    // space and the transaction.
                                    Methods.setWallLineProperties(t, cs, newLine, lBase);
                                }
                                // Both parallel lines are opened for write whether or not the base
                                // was split, because each one gets an endpoint moved onto its
                                // crossing.
                                lA.UpgradeOpen();
                                lB.UpgradeOpen();
                                // A plane through the origin with a Z-axis normal, so AngleOnPlane
                                // measures the vector's angle in the XY plane. The comparison
                                // below is an exact double equality with lA.Angle.
                                Plane plane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
                                // Compares lA's own direction with the direction from its start
                                // toward insertA. When they match, each parallel line is cut at
                                // its own intersection with the base. Otherwise each line is
                                // also cut at its own intersection.
                                if (lA.Angle == lA.StartPoint.GetVectorTo(insertA).AngleOnPlane(plane))
                                {
                                    // The endpoint nearer the crossing moves onto it. This removes
                                    // a stub that runs past the base, or extends a line that stops
                                    // short. Example: lA (3,-5)-(3,1) with insertA (3,0): the
                                    // start is 5 away and the end 1, so the end moves to (3,0) and
                                    // the stub past the base is gone.
                                    if (lA.StartPoint.DistanceTo(insertA) < lA.EndPoint.DistanceTo(insertA))
                                    {
                                        lA.StartPoint = insertA;
                                    }
                                    else
                                    {
                                        lA.EndPoint = insertA;
                                    }
                                    if (lB.StartPoint.DistanceTo(insertB) < lB.EndPoint.DistanceTo(insertB))
                                    {
                                        lB.StartPoint = insertB;
                                    }
                                    else
                                    {
                                        lB.EndPoint = insertB;
                                    }
                                }
                                else
                                {
                                    if (lA.StartPoint.DistanceTo(insertA) < lA.EndPoint.DistanceTo(insertA))
                                    {
                                        lA.StartPoint = insertA;
                                    }
                                    else
                                    {
                                        lA.EndPoint = insertA;
                                    }
                                    if (lB.StartPoint.DistanceTo(insertB) < lB.EndPoint.DistanceTo(insertB))
                                    {
                                        lB.StartPoint = insertB;
                                    }
                                    else
                                    {
                                        lB.EndPoint = insertB;
                                    }
                                }
                            }
                        }
                        t.Commit();
                    }
                }
            }
        }

        /// <summary>
        /// Command to trim the end of two perpendicular lines.
        /// </summary>
        public static void wallTrimL()
        {
            // Four wall lines are needed: two parallel pairs that meet at one corner.
            ObjectId[] ids = selectWallLines(4);
            if (ids.Count() == 4)
            {
                wallTrimL(ids);
            }
        }

        /// <summary>
        /// Trim two perpendicular lines.
        /// </summary>
        /// <param name="ids">
        /// ObjectIDs of the two parallel pairs of lines in any order.
        /// </param>
        /// <returns>
        /// ObjectIds of the two outer lines of the corner.
        /// </returns>
        public static ObjectId[] wallTrimL(ObjectId[] ids)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;

            // Starts as two ObjectId.Null entries. Callers get that back when the count or
            // parallel check fails or the point prompt is not OK.
            ObjectId[] trimmedIds = new ObjectId[2];
            if (ids.Count() == 4)
            {
                // The reordered ids are passed on; the corner overload treats entries 0 and 1 as
                // one parallel pair and entries 2 and 3 as the other.
                ObjectId[] idsParallel = aCommon.Methods.areParallel(ids[0], ids[1], ids[2], ids[3]);
                if (idsParallel[0] != ObjectId.Null && idsParallel[1] != ObjectId.Null && idsParallel[2] != ObjectId.Null && idsParallel[3] != ObjectId.Null)
                {
                    PromptPointOptions ppo = new PromptPointOptions(pickInsidePointPrompt);
                    PromptPointResult ppr = ed.GetPoint(ppo);
                    if (ppr.Status == PromptStatus.OK)
                    {
                        // Stored in the static field because the overload reads the point from
                        // there and not from a parameter. wallTrimY also reads it after this call
                        // returns.
                        insidePoint = ppr.Value;
                        trimmedIds = wallTrimL(idsParallel, true);
                    }
                }
            }
            return trimmedIds;
        }

        /// <summary>
        /// Joins the inner lines of an L corner to each other and the outer lines to each other,
        /// using insidePoint to tell inner from outer. insidePoint must already hold a point inside
        /// the corner. Returns the outer pair, or two ObjectId.Null entries when a check fails.
        /// </summary>
        public static ObjectId[] wallTrimL(ObjectId[] idsParallel, bool insidePointSet)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            ObjectId[] trimmedIds = new ObjectId[2];
            // Collects the line of each pair that lies farther from insidePoint; this array is
            // what the method returns.
            ObjectId[] fillets = new ObjectId[2];
            if (idsParallel.Count() == 4 && idsParallel[0] != ObjectId.Null && idsParallel[1] != ObjectId.Null && idsParallel[2] != ObjectId.Null && idsParallel[3] != ObjectId.Null)
            {
                using (Transaction t = doc.TransactionManager.StartTransaction())
                {
                    Line l0 = t.GetObject(idsParallel[0], OpenMode.ForRead) as Line;
                    Line l1 = t.GetObject(idsParallel[1], OpenMode.ForRead) as Line;
                    Line l2 = t.GetObject(idsParallel[2], OpenMode.ForRead) as Line;
                    Line l3 = t.GetObject(idsParallel[3], OpenMode.ForRead) as Line;
                    if (l0 != null && l1 != null && l2 != null && l3 != null)
                    {
                        // A point one unit from insidePoint at l0's angle plus 90 degrees, so the
                        // line from insidePoint through unitPoint0 is square to the first pair.
                        // unitPoint2 does the same for the second pair.
                        Point3d unitPoint0 = aCommon.GeomExt.Polar(insidePoint, l0.Angle + Common.Angles.Degrees_Radians_Conversion(90), 1.0);
                        Point3d unitPoint2 = aCommon.GeomExt.Polar(insidePoint, l2.Angle + Common.Angles.Degrees_Radians_Conversion(90), 1.0);

                        // Each line is intersected with the square line through insidePoint of its
                        // own pair, which gives the foot of the perpendicular from insidePoint
                        // onto that line.
                        Point3d[] intersA = aCommon.Methods.inters(insidePoint, unitPoint0, l0.StartPoint, l0.EndPoint, false);
                        Point3d[] intersB = aCommon.Methods.inters(insidePoint, unitPoint0, l1.StartPoint, l1.EndPoint, false);
                        Point3d[] intersC = aCommon.Methods.inters(insidePoint, unitPoint2, l2.StartPoint, l2.EndPoint, false);
                        Point3d[] intersD = aCommon.Methods.inters(insidePoint, unitPoint2, l3.StartPoint, l3.EndPoint, false);
                        if (intersA != null && intersA.Count() > 0 && intersB != null && intersB.Count() > 0 && intersC != null && intersC.Count() > 0 && intersD != null && intersD.Count() > 0)
                        {
                            Point3d int0 = intersA[0];
                            Point3d int1 = intersB[0];
                            Point3d int2 = intersC[0];
                            Point3d int3 = intersD[0];
                            // The four lines are opened for write here, before filletLines opens
                            // them again by id in its nested transaction.
                            l0.UpgradeOpen();
                            l1.UpgradeOpen();
                            l2.UpgradeOpen();
                            l3.UpgradeOpen();

                            // Within each pair, the line whose foot is nearer insidePoint is the
                            // inner face of the corner and the other is the outer face; on a tie,
                            // the second line counts as inner. Example: pairs y=0, y=2 and x=0,
                            // x=2 with insidePoint (3,3): the feet (3,0) and (3,2) are 3 and 1
                            // away, so y=2 is inner, and by the same test x=2 is inner.
                            if (insidePoint.DistanceTo(int0) < insidePoint.DistanceTo(int1))
                            {
                                trimmedIds[0] = l0.Id;
                                fillets[0] = l1.Id;
                            }
                            else
                            {
                                trimmedIds[0] = l1.Id;
                                fillets[0] = l0.Id;
                            }
                            if (insidePoint.DistanceTo(int2) < insidePoint.DistanceTo(int3))
                            {
                                trimmedIds[1] = l2.Id;
                                fillets[1] = l3.Id;
                            }
                            else
                            {
                                trimmedIds[1] = l3.Id;
                                fillets[1] = l2.Id;
                            }

                            // In the example above, the inner lines are joined at (2,2) and the
                            // outer lines at (0,0). These edits stay pending until t commits
                            // below.
                            filletLines(trimmedIds);

                            filletLines(fillets);
                        }
                    }
                    t.Commit();
                }
            }
            return fillets;
        }

        /// <summary>
        /// Command to trim two corners of two pairs of parallel lines that form the crossroads of a wall.
        /// </summary>
        public static void wallTrimX()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            ObjectId[] ids = WallTrim.selectWallLines(4);
            if (ids.Count() == 4)
            {
                // Entries 0,1 and 2,3 are used as the two parallel pairs that cross each other.
                ObjectId[] idsParallel = aCommon.Methods.areParallel(ids[0], ids[1], ids[2], ids[3]);
                if (idsParallel[0] != ObjectId.Null && idsParallel[1] != ObjectId.Null && idsParallel[2] != ObjectId.Null && idsParallel[3] != ObjectId.Null)
                {
                    using (Transaction t = doc.TransactionManager.StartTransaction())
                    {
                        Line l0 = t.GetObject(idsParallel[0], OpenMode.ForRead) as Line;
                        Line l1 = t.GetObject(idsParallel[1], OpenMode.ForRead) as Line;
                        Line l2 = t.GetObject(idsParallel[2], OpenMode.ForRead) as Line;
                        Line l3 = t.GetObject(idsParallel[3], OpenMode.ForRead) as Line;

                        if (l0 != null && l1 != null && l2 != null && l3 != null)
                        {
                            // i0 to i3 are the points on l0 and l1 where the other pair crosses
                            // them. i4 to i7 pair the same lines with the operands swapped, and
                            // give the crossing points on l2 and l3.
                            Point3d[] i0 = aCommon.Methods.inters(l0.StartPoint, l0.EndPoint, l2.StartPoint, l2.EndPoint, false);
                            Point3d[] i1 = aCommon.Methods.inters(l0.StartPoint, l0.EndPoint, l3.StartPoint, l3.EndPoint, false);
                            Point3d[] i2 = aCommon.Methods.inters(l1.StartPoint, l1.EndPoint, l2.StartPoint, l2.EndPoint, false);
                            Point3d[] i3 = aCommon.Methods.inters(l1.StartPoint, l1.EndPoint, l3.StartPoint, l3.EndPoint, false);
                            Point3d[] i4 = aCommon.Methods.inters(l2.StartPoint, l2.EndPoint, l0.StartPoint, l0.EndPoint, false);
                            Point3d[] i5 = aCommon.Methods.inters(l2.StartPoint, l2.EndPoint, l1.StartPoint, l1.EndPoint, false);
                            Point3d[] i6 = aCommon.Methods.inters(l3.StartPoint, l3.EndPoint, l0.StartPoint, l0.EndPoint, false);
                            Point3d[] i7 = aCommon.Methods.inters(l3.StartPoint, l3.EndPoint, l1.StartPoint, l1.EndPoint, false);
                            // All eight results must hold a point; otherwise no line is opened for
                            // write and no line is changed.
                            if (i0 != null && i0.Count() > 0 && i1 != null && i1.Count() > 0 && i2 != null && i2.Count() > 0 && i3 != null && i3.Count() > 0 && i4 != null && i4.Count() > 0 && i5 != null && i5.Count() > 0 && i6 != null && i6.Count() > 0 && i7 != null && i7.Count() > 0)
                            {
                                Point3d int0 = i0[0];
                                Point3d int1 = i1[0];
                                Point3d int2 = i2[0];
                                Point3d int3 = i3[0];
                                Point3d int4 = i4[0];
                                Point3d int5 = i5[0];
                                Point3d int6 = i6[0];
                                Point3d int7 = i7[0];
                                l0.UpgradeOpen();
                                l1.UpgradeOpen();
                                l2.UpgradeOpen();
                                l3.UpgradeOpen();
                                Database db = doc.Database;
                                BlockTableRecord cs = (BlockTableRecord)t.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                                // OSMODE, the running object snap setting, is saved and set to 0
                                // while the four lines are broken, then set back to the saved
                                // value.
                                int saveOsMode = aCommon.SysVarsGet.getOsMode();
                                aCommon.SysVarsSet.setOsMode(0);
                                // Each line is passed with the two points where the crossing pair
                                // meets it, together with the transaction and the open current
                                // space.
                                Methods.breakWallLine(t, cs, l0, int0, int1);
                                Methods.breakWallLine(t, cs, l1, int2, int3);
                                Methods.breakWallLine(t, cs, l2, int4, int5);
                                Methods.breakWallLine(t, cs, l3, int6, int7);
                                aCommon.SysVarsSet.setOsMode(saveOsMode);
                            }
                        }
                        t.Commit();
                    }
                }
            }
        }

        /// <summary>
        /// Command to trim two corners of two pairs of parallel lines that form the crossroads of a wall. If the wall is a wall end on both sides the ends are trimmed as well.
        /// </summary>
        public static void wallTrimY()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            ObjectId[] ids = WallTrim.selectWallLines(6);
            if (ids.Count() == 6)
            {
                // The six reordered entries are used as three parallel pairs: 0,1, then 2,3, then
                // 4,5.
                ObjectId[] idsParallel = aCommon.Methods.areParallel(ids[0], ids[1], ids[2], ids[3], ids[4], ids[5]);
                if (idsParallel[0] != ObjectId.Null && idsParallel[1] != ObjectId.Null && idsParallel[2] != ObjectId.Null && idsParallel[3] != ObjectId.Null && idsParallel[4] != ObjectId.Null && idsParallel[5] != ObjectId.Null)
                {
                    ObjectId[] cornerIds = new ObjectId[4]; //Any four of the six lines that form two perpendicular corners
                    ObjectId[] postIds = new ObjectId[2]; //The two lines that don't make up cornerIds
                    // The first combination of two pairs that arePerpendicular accepts becomes the
                    // corner, and the pair left over becomes postIds. If no combination is
                    // accepted, both arrays stay at ObjectId.Null and the check below ends the
                    // command.
                    if (aCommon.Methods.arePerpendicular(idsParallel[0], idsParallel[1], idsParallel[2], idsParallel[3]))
                    {
                        cornerIds[0] = idsParallel[0];
                        cornerIds[1] = idsParallel[1];
                        cornerIds[2] = idsParallel[2];
                        cornerIds[3] = idsParallel[3];
                        postIds[0] = idsParallel[4];
                        postIds[1] = idsParallel[5];
                    }
                    else if (aCommon.Methods.arePerpendicular(idsParallel[0], idsParallel[1], idsParallel[4], idsParallel[5]))
                    {
                        cornerIds[0] = idsParallel[0];
                        cornerIds[1] = idsParallel[1];
                        cornerIds[2] = idsParallel[4];
                        cornerIds[3] = idsParallel[5];
                        postIds[0] = idsParallel[2];
                        postIds[1] = idsParallel[3];
                    }
                    else if (aCommon.Methods.arePerpendicular(idsParallel[2], idsParallel[3], idsParallel[4], idsParallel[5]))
                    {
                        cornerIds[0] = idsParallel[2];
                        cornerIds[1] = idsParallel[3];
                        cornerIds[2] = idsParallel[4];
                        cornerIds[3] = idsParallel[5];
                        postIds[0] = idsParallel[0];
                        postIds[1] = idsParallel[1];
                    }
                    if (cornerIds[0] != ObjectId.Null && cornerIds[1] != ObjectId.Null && cornerIds[2] != ObjectId.Null && cornerIds[3] != ObjectId.Null && postIds[0] != ObjectId.Null && postIds[1] != ObjectId.Null)
                    {
                        using (Transaction t = doc.TransactionManager.StartTransaction())
                        {
                            Line l0 = t.GetObject(idsParallel[0], OpenMode.ForRead) as Line;
                            Line l1 = t.GetObject(idsParallel[1], OpenMode.ForRead) as Line;
                            Line l2 = t.GetObject(idsParallel[2], OpenMode.ForRead) as Line;
                            Line l3 = t.GetObject(idsParallel[3], OpenMode.ForRead) as Line;
                            Line l4 = t.GetObject(postIds[0], OpenMode.ForRead) as Line;
                            Line l5 = t.GetObject(postIds[1], OpenMode.ForRead) as Line;
                            if (l0 != null && l1 != null && l2 != null && l3 != null && l4 != null && l5 != null)
                            {
                                // Perpendicular corner trim
                                ObjectId[] filletIds = wallTrimL(cornerIds);

                                // The lines stored in these arrays are only assigned further down,
                                // once the mirrored test line has crossed both post lines.
                                Line[] posts = new Line[2];  // two line segments that are posts that could need trimming depending on face of wall
                                Line[] interiors = new Line[2]; //the two long line segments that are collinear on either side of the short lines that make up the corner pairs

                                // wallTrimL(cornerIds) prompts for insidePoint, joins the corner
                                // and returns its outer pair. l6 and l7 stay null when it returns
                                // ObjectId.Null entries, for example after a cancelled prompt, and
                                // then nothing more is changed.
                                Line l6 = filletIds[0] != ObjectId.Null ? t.GetObject(filletIds[0], OpenMode.ForRead) as Line : null;
                                Line l7 = filletIds[1] != ObjectId.Null ? t.GetObject(filletIds[1], OpenMode.ForRead) as Line : null;
                                if (l6 != null && l7 != null)
                                {
                                    Database db = doc.Database;
                                    BlockTableRecord cs = (BlockTableRecord)t.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                                    // Foot of the perpendicular from insidePoint onto l6, the
                                    // first outer line of the corner.
                                    Point3d[] intersA = aCommon.Methods.inters(l6.StartPoint, l6.EndPoint, insidePoint, aCommon.GeomExt.Polar(insidePoint, l6.Angle + Common.Angles.Degrees_Radians_Conversion(90.0), 1.0), false);
                                    if (intersA.Count() > 0)
                                    {
                                        // Mirrors insidePoint across l6: it goes twice the
                                        // distance to the foot, in the direction getAngleBetween
                                        // gives from insidePoint to the foot. Example: insidePoint
                                        // (3,3) and l6 along y=0 give the foot (3,0) and unitPoint
                                        // (3,-3).
                                        Point3d unitPoint = aCommon.GeomExt.Polar(insidePoint, aCommon.Methods.getAngleBetween(insidePoint, intersA[0]), insidePoint.DistanceTo(intersA[0]) * 2);
                                        // With unitPoint2 one unit along l6's direction, the line
                                        // through both points runs parallel to l6 on its far side,
                                        // and it is intersected with each post line.
                                        Point3d unitPoint2 = aCommon.GeomExt.Polar(unitPoint, l6.Angle, 1.0);
                                        Point3d[] intersB = aCommon.Methods.inters(unitPoint, unitPoint2, l4.StartPoint, l4.EndPoint, false);
                                        Point3d[] intersC = aCommon.Methods.inters(unitPoint, unitPoint2, l5.StartPoint, l5.EndPoint, false);
                                        if (intersB.Count() > 0 && intersC.Count() > 0)
                                        {
                                            Point3d int0 = intersB[0];
                                            Point3d int1 = intersC[0];
                                            posts[0] = l6;
                                            interiors[0] = l7;
                                            // The post line crossed nearer unitPoint is paired
                                            // with l6 as the posts, and the other post line is
                                            // paired with l7 as the interiors; on a tie, l5 goes
                                            // with the posts.
                                            if (unitPoint.DistanceTo(int0) < unitPoint.DistanceTo(int1))
                                            {
                                                posts[1] = l4;
                                                interiors[1] = l5;
                                            }
                                            else
                                            {
                                                posts[1] = l5;
                                                interiors[1] = l4;
                                            }
                                        }
                                    }
                                }

                                if (posts[0] != null && posts[1] != null && interiors[0] != null && interiors[1] != null)
                                {
                                    Point3d[] intRes = aCommon.Methods.inters(posts[0].StartPoint, posts[0].EndPoint, posts[1].StartPoint, posts[1].EndPoint, false);
                                    // A pair is joined only when its lines intersect at a point
                                    // that is not already an endpoint of the first line, so lines
                                    // that already meet at an end of that line are not moved
                                    // again.
                                    if (intRes.Count() > 0 && intRes.Count() > 0 && !aCommon.Methods.arePointsEqual(intRes[0], posts[0].StartPoint) && !aCommon.Methods.arePointsEqual(intRes[0], posts[0].EndPoint))
                                    {
                                        Point3d intersectionResult = intRes[0];
                                        posts[0].UpgradeOpen();
                                        posts[1].UpgradeOpen();
                                        // updateLinePoint gets the shared intersection for each
                                        // line in turn. Both lines were opened for write just
                                        // before this call.
                                        Methods.updateLinePoint(intersectionResult, posts[0]);
                                        Methods.updateLinePoint(intersectionResult, posts[1]);
                                    }
                                    Point3d[] intRes2 = aCommon.Methods.inters(interiors[0].StartPoint, interiors[0].EndPoint, interiors[1].StartPoint, interiors[1].EndPoint, false);
                                    if (intRes2.Count() > 0 && intRes2.Count() > 0 && !aCommon.Methods.arePointsEqual(intRes2[0], interiors[0].StartPoint) && !aCommon.Methods.arePointsEqual(intRes2[0], interiors[0].EndPoint))
                                    {
                                        Point3d intersectionResult2 = intRes2[0];
                                        interiors[0].UpgradeOpen();
                                        interiors[1].UpgradeOpen();
                                        Methods.updateLinePoint(intersectionResult2, interiors[0]);
                                        Methods.updateLinePoint(intersectionResult2, interiors[1]);
                                    }
                                }
                            }
                            t.Commit();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Closes an L end from six wall lines. The two lines that share an angle become the corner
        /// lines, and the other four are split by a distance score into two end lines and two
        /// interior lines. The corner lines and end lines are then joined by the corner overload,
        /// and the interior lines are brought to the corner line it returns.
        /// </summary>
        public static void wallTrimCloseL()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            ObjectId[] ids = WallTrim.selectWallLines(6);
            if (ids.Count() == 6)
            {
                // The extra false argument goes through to areParallel. All six returned entries
                // must be set before the transaction starts.
                ObjectId[] idsParallel = aCommon.Methods.areParallel(ids[0], ids[1], ids[2], ids[3], ids[4], ids[5], false);
                if (idsParallel[0] != ObjectId.Null && idsParallel[1] != ObjectId.Null && idsParallel[2] != ObjectId.Null && idsParallel[3] != ObjectId.Null && idsParallel[4] != ObjectId.Null && idsParallel[5] != ObjectId.Null)
                {
                    using (Transaction t = doc.TransactionManager.StartTransaction())
                    {
                        PromptPointOptions ppo = new PromptPointOptions(pickInsidePointPrompt);
                        PromptPointResult ppr = doc.Editor.GetPoint(ppo);
                        // If the prompt is not OK, the command stops without changing anything.
                        if (ppr.Status != PromptStatus.OK)
                        {
                            return;
                        }
                        insidePoint = ppr.Value;
                        Line l0 = t.GetObject(idsParallel[0], OpenMode.ForRead) as Line;
                        Line l1 = t.GetObject(idsParallel[1], OpenMode.ForRead) as Line;
                        Line l2 = t.GetObject(idsParallel[2], OpenMode.ForRead) as Line;
                        Line l3 = t.GetObject(idsParallel[3], OpenMode.ForRead) as Line;
                        Line l4 = t.GetObject(idsParallel[4], OpenMode.ForRead) as Line;
                        Line l5 = t.GetObject(idsParallel[5], OpenMode.ForRead) as Line;
                        if (l0 != null && l1 != null && l2 != null && l3 != null && l4 != null && l5 != null)
                        {
                            // First determine which lines are the corners and yield two angles - there should be only two angles if the corners were selected
                            Line[] lines = { l0, l1, l2, l3, l4, l5 };
                            // getAngles reports the angles of the lines. When it does not give
                            // exactly two values, baseAngles keeps only the values that match no
                            // other entry.
                            double[] angles = aCommon.Methods.getAngles(lines);
                            if (angles.Count() != 2) angles = baseAngles(angles);
                            Line[] corners = new Line[2]; // the corner lines
                            Line[] verticals = new Line[4]; // the vertical lines
                            if (angles.Count() == 2)
                            {
                                // Counts the lines at angles[0]. When the count is 2, those lines
                                // are the corners; otherwise the lines at angles[1] are. Example:
                                // two lines at 0 and four at 90 degrees give a count of 2 for
                                // angles[0] = 0, so the two lines at 0 become the corners.
                                int lastFilledIndex = 0;
                                for (int i = 0; i < lines.Length; i++)
                                {
                                    if (aCommon.Methods.areSameAngle(lines[i].Angle, angles[0]))
                                    {
                                        lastFilledIndex++;
                                    }
                                }
                                if (lastFilledIndex == 2)
                                {
                                    int i0 = 0;
                                    int iIndex = 0;
                                    for (int i = 0; i < lines.Length; i++)
                                    {
                                        if (aCommon.Methods.areSameAngle(lines[i].Angle, angles[0]))
                                        {
                                            corners[i0] = lines[i];
                                            i0++;
                                        }
                                        else
                                        {
                                            verticals[iIndex] = lines[i];
                                            iIndex++;
                                        }
                                    }
                                }
                                else
                                {
                                    int i0 = 0;
                                    int iIndex = 0;
                                    for (int i = 0; i < lines.Length; i++)
                                    {
                                        if (aCommon.Methods.areSameAngle(lines[i].Angle, angles[1]))
                                        {
                                            corners[i0] = lines[i];
                                            i0++;
                                        }
                                        else
                                        {
                                            verticals[iIndex] = lines[i];
                                            iIndex++;
                                        }
                                    }
                                }

                                if (corners[0] != null && corners[1] != null && verticals[0] != null && verticals[1] != null && verticals[2] != null && verticals[3] != null)
                                {
                                    // A line through insidePoint at verticals[0]'s angle plus
                                    // radians090 is intersected with all four other lines. All
                                    // four results must hold a point, but only posA's point is
                                    // used for the scores below.
                                    Point3d unitP = aCommon.GeomExt.Polar(insidePoint, verticals[0].Angle + Common.Angles.radians090, 1.0);
                                    Point3d[] posA = aCommon.Methods.inters(verticals[0].StartPoint, verticals[0].EndPoint, insidePoint, unitP, false);
                                    Point3d[] posB = aCommon.Methods.inters(verticals[1].StartPoint, verticals[1].EndPoint, insidePoint, unitP, false);
                                    Point3d[] posC = aCommon.Methods.inters(verticals[2].StartPoint, verticals[2].EndPoint, insidePoint, unitP, false);
                                    Point3d[] posD = aCommon.Methods.inters(verticals[3].StartPoint, verticals[3].EndPoint, insidePoint, unitP, false);
                                    if (posA != null && posA.Count() > 0 && posB != null && posB.Count() > 0 && posC != null && posC.Count() > 0 && posD != null && posD.Count() > 0)
                                    {
                                        Point3d int0 = posA[0];
                                        Point3d int1 = posB[0];

                                        // Each score is the distance from int0 to a line's start
                                        // plus the distance to its end. It equals the line's
                                        // length for a line through int0, and grows with length
                                        // and with distance from int0. Example: with int0 at
                                        // (0,1), the line (0,0)-(0,2) scores 2 and the line
                                        // (5,0)-(5,20) scores about 5.10 + 19.65 = 24.75.
                                        double aDistance = verticals[0].StartPoint.DistanceTo(int0) + verticals[0].EndPoint.DistanceTo(int0);
                                        double bDistance = verticals[1].StartPoint.DistanceTo(int0) + verticals[1].EndPoint.DistanceTo(int0);
                                        double cDistance = verticals[2].StartPoint.DistanceTo(int0) + verticals[2].EndPoint.DistanceTo(int0);
                                        double dDistance = verticals[3].StartPoint.DistanceTo(int0) + verticals[3].EndPoint.DistanceTo(int0);
                                        Line[] ends = new Line[2];
                                        Line[] interiors = new Line[2];
                                        double[] distanceArray = { aDistance, bDistance, cDistance, dDistance };
                                        // After sorting, each line whose score equals one of the
                                        // two smallest values becomes an end, and the rest become
                                        // interiors; both groups keep the order of verticals.
                                        Array.Sort(distanceArray);
                                        int ends0 = 0;
                                        int interiors0 = 0;
                                        if (distanceArray[0] == aDistance || distanceArray[1] == aDistance)
                                        {
                                            ends[ends0] = verticals[0];
                                            ends0++;
                                        }
                                        else
                                        {
                                            interiors[interiors0] = verticals[0];
                                            interiors0++;
                                        }
                                        if (distanceArray[0] == bDistance || distanceArray[1] == bDistance)
                                        {
                                            ends[ends0] = verticals[1];
                                            ends0++;
                                        }
                                        else
                                        {
                                            interiors[interiors0] = verticals[1];
                                            interiors0++;
                                        }
                                        if (distanceArray[0] == cDistance || distanceArray[1] == cDistance)
                                        {
                                            ends[ends0] = verticals[2];
                                            ends0++;
                                        }
                                        else
                                        {
                                            interiors[interiors0] = verticals[2];
                                            interiors0++;
                                        }
                                        if (distanceArray[0] == dDistance || distanceArray[1] == dDistance)
                                        {
                                            ends[ends0] = verticals[3];
                                            ends0++;
                                        }
                                        else
                                        {
                                            interiors[interiors0] = verticals[3];
                                            interiors0++;
                                        }

                                        // Trim the corner formed by the corner lines and the end lines, then bring the interior lines to the trimmed corner line
                                        if (corners.Count() == 2 && ends.Count() == 2 && corners[0] != null && corners[1] != null && ends[0] != null && ends[1] != null)
                                        {
                                            // areParallel reorders the corner and end lines into
                                            // pairs, and the corner overload joins them using the
                                            // insidePoint stored above. The outer pair it returns
                                            // is then searched for the line that is one of the
                                            // corners.
                                            ObjectId[] filletIds = wallTrimL(aCommon.Methods.areParallel(corners[0].ObjectId, corners[1].ObjectId, ends[0].ObjectId, ends[1].ObjectId, false), true);
                                            ObjectId cornerId = ObjectId.Null;
                                            if (filletIds[0] == corners[0].ObjectId || filletIds[0] == corners[1].ObjectId)
                                            {
                                                cornerId = filletIds[0];
                                            }
                                            else if (filletIds[1] == corners[0].ObjectId || filletIds[1] == corners[1].ObjectId)
                                            {
                                                cornerId = filletIds[1];
                                            }
                                            if (cornerId != ObjectId.Null)
                                            {
                                                // Each interior line is intersected with the outer
                                                // corner line, and both points are checked for NaN
                                                // coordinates before either interior line is
                                                // changed.
                                                Line filletCorner = t.GetObject(cornerId, OpenMode.ForRead) as Line;
                                                posA = aCommon.Methods.inters(filletCorner.StartPoint, filletCorner.EndPoint, interiors[0].StartPoint, interiors[0].EndPoint, false);
                                                posB = aCommon.Methods.inters(filletCorner.StartPoint, filletCorner.EndPoint, interiors[1].StartPoint, interiors[1].EndPoint, false);
                                                if (posA.Count() > 0 && posB.Count() > 0)
                                                {
                                                    int0 = posA[0];
                                                    int1 = posB[0];
                                                    if (!double.IsNaN(int0.X) && !double.IsNaN(int0.Y) && !double.IsNaN(int0.Z) && !double.IsNaN(int1.X) && !double.IsNaN(int1.Y) && !double.IsNaN(int1.Z))
                                                    {
                                                        interiors[0].UpgradeOpen();
                                                        interiors[1].UpgradeOpen();
                                                        // Each interior line is passed to updateLinePoint
                                                        // with its own intersection on the outer corner
                                                        // line.
                                                        Methods.updateLinePoint(int0, interiors[0]);
                                                        Methods.updateLinePoint(int1, interiors[1]);
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                        t.Commit();
                    }
                }
            }


        }

        /// <summary>
        /// Returns the angles that match no other entry under areSameAngle, in input order, growing
        /// the result one element at a time. Example: [0, π/2, 0] gives [π/2], because the two
        /// zeros match each other; an empty input gives an empty array.
        /// </summary>
        public static double[] baseAngles(double[] angles)
        {
            double[] results = { };
            for (int i = 0; i < angles.Length; i++)
            {
                bool baseAngle = true;
                for (int x = 0; x < angles.Length; x++)
                {
                    // An angle is never compared with itself, so only a second entry at the same
                    // angle rules it out.
                    if (x != i && baseAngle && aCommon.Methods.areSameAngle(angles[i], angles[x]))
                    {
                        baseAngle = false;
                    }
                }
                if (baseAngle == true)
                {
                    results = (double[])Common.Methods.ResizeArray(results, results.Length + 1);
                    results[results.Length - 1] = angles[i];
                }
            }
            return results;
        }

        #endregion

        #region PrivateMethods
        /// <summary>
        /// Select a specified number of wall lines to be trimmed by a command.
        /// </summary>
        /// <param name="numberOfWallLinesToBeSelected"></param>
        /// <returns>An array of the valid wall line ObjectIds selected.</returns>
        private static ObjectId[] selectWallLines(int numberOfWallLinesToBeSelected)
        {
            ObjectId[] results = { };
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;

            // Monitor the pointer to highlight valid wall lines
            ed.PointMonitor += new PointMonitorEventHandler(Methods.pointMonitor_WallLine);
            // The PointMonitor handler is attached just before this to highlight wall lines while
            // the user picks.
            ed.TurnForcedPickOn(); // necessary for tooltip to work at the time the wall line is selected

            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = dordeLin.Properties.Settings.Default.pWallLines;
            pso.MessageForRemoval = dordeLin.Properties.Settings.Default.pWallLines;
            bool repeat = true;
            bool numRepeat = false;
            PromptSelectionResult psr = null;
            // Prompts until the selection holds exactly the requested number of wall segments, or
            // until the prompt ends with any status other than OK.
            while (repeat == true)
            {
                // Reset on every pass, so a retry does not keep ids from the last selection and a
                // cancelled prompt returns an empty array.
                results = null; results = new ObjectId[] { };
                numRepeat = false;
                psr = ed.GetSelection(pso);
                if (psr.Status == PromptStatus.OK)
                {
                    ObjectId[] ids = psr.Value.GetObjectIds();
                    for (int i = 0; i < ids.Count(); i++)
                    {
                        // Objects that isWallSegment rejects are dropped and not counted, so
                        // picking extra objects that are not wall lines does not by itself cause a
                        // retry.
                        if (Methods.isWallSegment(ids[i]))
                        {
                            results = (ObjectId[])Common.Methods.ResizeArray(results, results.Length + 1);
                            results[results.Length - 1] = ids[i];
                        }
                    }
                    if (results.Count() != numberOfWallLinesToBeSelected)
                    {
                        numRepeat = true;
                        repeat = true;
                    }
                    else
                    {
                        repeat = false;
                    }
                }
                else
                {
                    repeat = false;
                }
                if (numRepeat == true)
                {
                    // Shows how many valid wall lines were counted, not how many objects were
                    // picked, before the prompt repeats.
                    aCommon.Methods.pln(string.Format("\nThis command needs you to select {0} wall lines and you selected {1}.\nPlease select again.", numberOfWallLinesToBeSelected, results.Count()));
                }
            }
            // A new delegate for the same static method removes the handler added at the start,
            // because C# delegate removal matches on target and method.
            ed.PointMonitor -= new PointMonitorEventHandler(Methods.pointMonitor_WallLine);
            return results;
        }
        #endregion
    }
}
