/*
 * Static helpers for an AutoCAD add-in that draws walls, doors and windows. They prompt the user
 * for entities, classify entities by the extended data (xdata) they carry, compute wall geometry,
 * and keep combo-box history in the current user's registry. Wall lines come in pairs. Each line's
 * xdata under Commands.psDrawWallsSoftwareName holds its partner's handle, a type tag at index 1,
 * and real values; the first real is read as the wall height. The is* tests, the ssGet* prompt
 * loops and pointMonitor_WallLine all read that xdata, and matchWallLines and
 * setWallLineProperties write it. The load* and save* methods are used in pairs through
 * Common.Methods.readLast05 and saveLast05, and they share the wallWidth label text.
 */
namespace dordeLin
{
    using Autodesk.AutoCAD.ApplicationServices;
    using Autodesk.AutoCAD.DatabaseServices;
    using Autodesk.AutoCAD.EditorInput;
    using Autodesk.AutoCAD.Geometry;
    using Autodesk.AutoCAD.Runtime;
    using aCommon;
    using Common;
    using Microsoft.Win32;
    using System;
    using System.Linq;
    using System.Windows.Forms;
    using Application = Autodesk.AutoCAD.ApplicationServices.Application;
    using drawings = dordeLin.Properties.Settings;

    public class Methods
    {
        #region Variables
        /// <summary>
        /// Angle constants in radians, each named for its degree value. All of them stay 0 until
        /// setAngles assigns them, so setAngles has to run before any caller reads them.
        /// </summary>
        public static double rad045 { get; set; }
        public static double rad135 { get; set; }
        public static double rad225 { get; set; }
        public static double rad315 { get; set; }
        public static double rad090 { get; set; }
        public static double rad180 { get; set; }
        public static double rad270 { get; set; }
        public static double rad010 { get; set; }
        public static double rad080 { get; set; }
        public static double rad100 { get; set; }
        public static double rad170 { get; set; }
        public static double rad190 { get; set; }
        public static double rad260 { get; set; }
        public static double rad280 { get; set; }
        public static double rad350 { get; set; }

        /// <summary>
        /// Label text offered in wall-width combo boxes. The load, save and validate methods treat
        /// this exact string as a choice rather than a distance. saveLastFiveWithWallWidth records
        /// it as int.MaxValue, and loadLastFiveWithWallWidth turns that number back into this text.
        /// </summary>
        public static string wallWidth = "Wall Width";
        /// <summary>
        /// These message pieces are read from the settings once, when the class is first
        /// initialised. The is* commands join them into their yes/no alerts, and sNot is inserted
        /// only for a negative answer.
        /// </summary>
        private static string sLnSlctd = drawings.Default.sLineSelected;
        private static string sY = drawings.Default.sYes;
        private static string sN = drawings.Default.sNo;
        private static string sNot = drawings.Default.sNot;
        #endregion

        #region Methods
        /// <summary>
        /// Splits a wall line around the gap between two points on it. line keeps the part from its
        /// start to the nearer point, and a new line runs from the farther point to the old end.
        /// Example: line (0,0)-(10,0) with intersectionPoint0 (6,0) and intersectionPoint1 (4,0)
        /// gives line (0,0)-(4,0) and a new line (6,0)-(10,0). The caller's transaction must be
        /// open, because the new line is added to acSpace inside it.
        /// </summary>
        public static void breakWallLine(Transaction acTrans, BlockTableRecord acSpace, Line line, Point3d intersectionPoint0, Point3d intersectionPoint1)
        {
            Line newLine = new Line();

            // If the midpoint of the two points lies between the start and intersectionPoint0,
            // then intersectionPoint1 is the one nearer the start, so the line is cut back to it
            // and the new piece begins at intersectionPoint0. Otherwise the roles swap.
            if (GeomExt.isBetween(GeomExt.midPoint(intersectionPoint0, intersectionPoint1), line.StartPoint, intersectionPoint0))
            {
                newLine = new Line(intersectionPoint0, line.EndPoint);
                line.EndPoint = intersectionPoint1;
            }
            else
            {
                newLine = new Line(intersectionPoint1, line.EndPoint);
                line.EndPoint = intersectionPoint0;
            }

            // The new piece takes line's layer, partner handle and height, so both pieces of the
            // split line point to the same partner wall line.
            setWallLineProperties(acTrans, acSpace, newLine, line);
        }

        /// <summary>
        /// Only the first id in the set is tested. A null or empty set, or a first object without
        /// door xdata, yields ObjectId.Null, which callers detect with IsNull.
        /// </summary>
        public static ObjectId checkForDoorInSS(SelectionSet ss)
        {
            if (ss != null && ss.GetObjectIds().Length > 0
                && isDoor(ss.GetObjectIds()[0]))
            {
                return ss.GetObjectIds()[0];
            }
            else
            {
                return ObjectId.Null;
            }
        }

        /// <summary>
        /// Same pattern as checkForDoorInSS, but the test is isWall, so any object carrying wall
        /// xdata passes, whatever its type tag.
        /// </summary>
        public static ObjectId checkForWallLineInSS(SelectionSet ss)
        {
            if (ss != null && ss.GetObjectIds().Length > 0
                && isWall(ss.GetObjectIds()[0]))
            {
                return ss.GetObjectIds()[0];
            }
            else
            {
                return ObjectId.Null;
            }
        }

        /// <summary>
        /// Same pattern, using isWindow: any window xdata on the first object passes.
        /// </summary>
        public static ObjectId checkForWindowLineInSS(SelectionSet ss)
        {
            if (ss != null && ss.GetObjectIds().Length > 0
                && isWindow(ss.GetObjectIds()[0]))
            {
                return ss.GetObjectIds()[0];
            }
            else
            {
                return ObjectId.Null;
            }
        }

        /// <summary>
        /// Deletes the stored layer settings for each entry of LayersSetArchForm.regSubKeys. Every
        /// entry prefixes seven value names: layer name, colour method, colour index, the R, G and
        /// B parts, and linetype. These are all removed under LayersSetArchForm.regFolder.
        /// </summary>
        public static void clearRegistryPsSetLayers()
        {
            string regFolder = LayersSetArchForm.regFolder;
            for (int i = 0; i < LayersSetArchForm.regSubKeys.Count(); i++)
            {
                string regSubKey = LayersSetArchForm.regSubKeys[i];

                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesLayerName", regSubKey));
                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesColorMethod", regSubKey));
                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesColorIndex", regSubKey));
                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesLayerColorR", regSubKey));
                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesLayerColorG", regSubKey));
                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesLayerColorB", regSubKey));
                Common.Methods.deleteRegistryKey(regFolder, string.Format("{0}LinesLinetypeName", regSubKey));
            }
        }

        /// <summary>
        /// Asks the user to pick the partner of a wall line by hand. OK hands off to matchWallLines
        /// with height checking on, and that call's result is returned. Cancel returns false
        /// without prompting.
        /// </summary>
        public static bool errorOtherWallNotFound(ObjectId selectedWallId)
        {
            bool toRun = false;
            DialogResult result = DialogResult.None;

            try
            {
                result = MessageBox.Show(string.Format("{0}\n\n{1}",
                        "The other wall line for the wall line selected could not\nautomatically be found.",
                        "Please select the other wall line."),
                        "Error",
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation);
            }
            catch { }
            if (result == DialogResult.OK)
            {
                toRun = matchWallLines(selectedWallId, true);
            }
            return toRun;
        }

        /// <summary>
        /// Returns the direction, in radians, from line01's start toward line02, measured square to
        /// line01. Example: line01 (0,0)-(10,0) and line02 (0,6)-(10,6) have width 6, so the reach
        /// is 18. The perpendicular runs from (0,18) to (0,-18), and line02 is stretched to run
        /// from (-18,6) to (28,6). They cross at (0,6), giving π/2.
        /// </summary>
        public static double getAngleBetweenWallLines(Line line01, Line line02)
        {
            // Three times the wall width is used so that both probe lines reach well past the
            // other wall line. If getWallWidth returns 0 for non-parallel lines, all four points
            // collapse onto the line starts.
            double wallWidth = getWallWidth(line01, line02) * 3;
            double angle90 = line01.Angle + Angles.Degrees_Radians_Conversion(90);
            double angle270 = line01.Angle + Angles.Degrees_Radians_Conversion(270);
            Point3d pt01 = GeomExt.Polar(line01.StartPoint, angle90, wallWidth);
            Point3d pt02 = GeomExt.Polar(line01.StartPoint, angle270, wallWidth);
            // pt03 and pt04 extend line02 beyond each end by the same reach. The crossing can
            // therefore still be found when line01's start lies beyond the ends of line02.
            Point3d pt03 = GeomExt.Polar(line02.StartPoint, line02.Angle + Angles.Degrees_Radians_Conversion(180), wallWidth);
            Point3d pt04 = GeomExt.Polar(line02.EndPoint, line02.Angle, wallWidth);
            // If inters reports no crossing, line01's own angle is returned unchanged.
            double angleBetweenLines = line01.Angle;

            Point3d[] intersections = aCommon.Methods.inters(pt03, pt04, pt01, pt02, false);
            if (intersections != null && intersections.Length > 0)
            {
                Point3d intersectionPt = intersections[0];
                // Both points are flattened onto the world XY plane, so the angle is the plan
                // direction of the vector; Z is ignored.
                Plane plane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
                angleBetweenLines = (intersectionPt.Convert2d(plane) - line01.StartPoint.Convert2d(plane)).Angle;
            }

            return angleBetweenLines;
        }

        /// <summary>
        /// The no-argument form selects polylines and the prompted form selects lines. Both give
        /// ObjectId.Null when the pick is cancelled or is not a door.
        /// </summary>
        public static ObjectId getDoorLine()
        {
            return checkForDoorInSS(ssGetDoorPLine());
        }

        public static ObjectId getDoorLine(string prompt)
        {
            return checkForDoorInSS(ssGetDoorLine(prompt));
        }

        /// <summary>
        /// Returns the first ExtendedDataHandle value in the wall xdata as a string, which is the
        /// partner line's handle. Returns null when the entity has no wall xdata or no handle
        /// entry.
        /// </summary>
        public static string getOtherWallLineHandle(ObjectId id)
        {
            ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);
            if (rb != null)
            {
                ResultBufferEnumerator rbEnumerator = rb.GetEnumerator();
                while (rbEnumerator.MoveNext())
                {
                    TypedValue typedValue = (TypedValue)rbEnumerator.Current;
                    if (typedValue.TypeCode == (int)DxfCode.ExtendedDataHandle)
                    {
                        return typedValue.Value.ToString();
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Resolves the partner handle in the active document's database. The id belongs to that
        /// database only.
        /// </summary>
        public static ObjectId getOtherWallLineObjectId(ObjectId id)
        {
            return aCommon.Methods.objectIDFromHandle(Application.DocumentManager.MdiActiveDocument.Database,
                getOtherWallLineHandle(id));
        }

        /// <summary>
        /// Picks at pnt with a square of pickSize, and keeps the set only when its first object is
        /// tagged as a wall segment. Otherwise it returns null.
        /// </summary>
        public static SelectionSet ssGetWallSegmentLineAtPoint(Point3d pnt, int pickSize)
        {
            SelectionSet ss = selectionSetTools.Methods.ssGetAtPoint(pnt, pickSize);
            if (ss != null && ss.GetObjectIds().Length > 0
                && isWallSegment(ss.GetObjectIds()[0]))
            {
                return ss;
            }
            return null;
        }

        /// <summary>
        /// Builds a point by bearing and distance from a picked base point. There are three
        /// prompts: the point, an angle with a rubber band from that point, and a distance from it.
        /// Any prompt that does not return OK makes the method return Point3d.Origin, so callers
        /// cannot tell a cancel from a real result at the origin.
        /// </summary>
        public static Point3d fromPoint()
        {
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Database acCurDb = acDoc.Database;
            Editor acDocEd = acDoc.Editor;

            PromptPointOptions objPt = new PromptPointOptions("Enter from point: ");

            PromptPointResult objRslt = acDocEd.GetPoint(objPt);

            if (objRslt.Status == PromptStatus.OK)
            {
                PromptAngleOptions pAngleOpts = new PromptAngleOptions("Enter angle from point: ");

                pAngleOpts.UseBasePoint = true;
                pAngleOpts.BasePoint = objRslt.Value;
                pAngleOpts.UseDashedLine = true;
                pAngleOpts.AllowZero = true;

                PromptDoubleResult pAngleRslt = acDocEd.GetAngle(pAngleOpts);

                if (pAngleRslt.Status == PromptStatus.OK)
                {
                    // Running object snaps are turned off only while the distance is picked. They
                    // are restored before the status is checked, so a cancelled distance prompt
                    // still restores them.
                    int iOSmode = SysVarsGet.getOsMode();
                    SysVarsSet.setOsMode(0);

                    PromptDistanceOptions pDistOpts = new PromptDistanceOptions("Enter distance from point: ");

                    pDistOpts.UseBasePoint = true;
                    pDistOpts.BasePoint = objRslt.Value;
                    pDistOpts.UseDashedLine = true;
                    pDistOpts.AllowZero = true;

                    PromptDoubleResult pDistRslt = acDocEd.GetDistance(pDistOpts);

                    SysVarsSet.setOsMode(iOSmode);

                    if (pDistRslt.Status == PromptStatus.OK)
                    {
                        // The angle from GetAngle and the distance from GetDistance are both used
                        // as returned. For example, base (0,0), angle π/2 and distance 5 give
                        // (0,5).
                        return GeomExt.Polar(objRslt.Value, pAngleRslt.Value, pDistRslt.Value);
                    }
                }

                return Point3d.Origin;
            }
            return Point3d.Origin;
        }

        /// <summary>
        /// Returns four points for the two faces of a straight wall, in this order: the +90° face
        /// at pointOne and pointTwo, then the 270° face at pointOne and pointTwo. Justification
        /// shifts the centreline first: 0 moves it half a width to the +90° side, 1 keeps it, and
        /// any other value moves it to the 270° side.
        /// </summary>
        public static Point3dCollection getPoints(int justification, Point3d pointOne, Point3d pointTwo, double angle, double halfWallWidth)
        {
            Point3d leftPnt;
            Point3d rightPnt;

            switch (justification)
            {
                // Example with pointOne (0,0), pointTwo (10,0), angle 0 and halfWallWidth 3. Case
                // 0 gives (0,6),(10,6),(0,0),(10,0). Case 1 gives (0,3),(10,3),(0,-3),(10,-3). The
                // default case gives (0,0),(10,0),(0,-6),(10,-6).
                case 0:
                    leftPnt = GeomExt.Polar(pointOne, angle + Angles.Degrees_Radians_Conversion(90, false), halfWallWidth);
                    rightPnt = GeomExt.Polar(pointTwo, angle + Angles.Degrees_Radians_Conversion(90, false), halfWallWidth);
                    break;
                case 1:
                    leftPnt = pointOne;
                    rightPnt = pointTwo;
                    break;
                default:
                    leftPnt = GeomExt.Polar(pointOne, angle + Angles.Degrees_Radians_Conversion(270, false), halfWallWidth);
                    rightPnt = GeomExt.Polar(pointTwo, angle + Angles.Degrees_Radians_Conversion(270, false), halfWallWidth);
                    break;
            }

            // Each face is offset half a width from the shifted points, so the two faces are
            // always a full width apart.
            Point3dCollection pt3dCol = new Point3dCollection();
            pt3dCol.Add(GeomExt.Polar(leftPnt, angle + Angles.Degrees_Radians_Conversion(90, false), halfWallWidth));
            pt3dCol.Add(GeomExt.Polar(rightPnt, angle + Angles.Degrees_Radians_Conversion(90, false), halfWallWidth));
            pt3dCol.Add(GeomExt.Polar(leftPnt, angle + Angles.Degrees_Radians_Conversion(270, false), halfWallWidth));
            pt3dCol.Add(GeomExt.Polar(rightPnt, angle + Angles.Degrees_Radians_Conversion(270, false), halfWallWidth));

            return pt3dCol;
        }

        /// <summary>
        /// Command form: prompts for a line and prints its stored height in distance format, or
        /// prints a not-found message. A cancelled pick prints nothing.
        /// </summary>
        public static void getWallHeight()
        {
            ObjectId wallId = getWallLine();
            if (!wallId.IsNull)
            {
                double wallHeight = getWallHeight(wallId);
                if (wallHeight > 0)
                {
                    aCommon.Methods.pln(string.Format("\t{0}", Converter.DistanceToString(wallHeight)));
                }
                else
                {
                    aCommon.Methods.pln("Wall height not found.");
                }
            }
        }

        /// <summary>
        /// Returns the first ExtendedDataReal value in the wall xdata, which is the wall height.
        /// Returns -1 when the xdata or a real entry is missing, so any non-positive result means
        /// no height.
        /// </summary>
        public static double getWallHeight(ObjectId id)
        {
            ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);
            if (rb != null)
            {
                ResultBufferEnumerator rbEnumerator = rb.GetEnumerator();
                while (rbEnumerator.MoveNext())
                {
                    TypedValue typedValue = (TypedValue)rbEnumerator.Current;
                    if (typedValue.TypeCode == (int)DxfCode.ExtendedDataReal)
                    {
                        return Convert.ToDouble(typedValue.Value);
                    }
                }
            }

            return -1;
        }

        /// <summary>
        /// Gathers the distinct positive heights of all lines that carry wall xdata, in the order
        /// they are first met. Returns null when the drawing has no lines or no wall lines. Returns
        /// an empty array when wall lines exist but none has a height.
        /// </summary>
        public static double[] getWallHeights()
        {
            ObjectIdCollection wallIds = getWallLines();
            if (wallIds != null && wallIds.Count > 0)
            {
                double[] heights = new double[0];
                for (int i = 0; i < wallIds.Count; i++)
                {
                    double h = getWallHeight(wallIds[i]);
                    // Duplicates are detected by exact double equality, so 96 and 96.0000001 count
                    // as two heights.
                    if (h > 0 && !heights.Contains(h))
                    {
                        heights = (double[])Common.Methods.ResizeArray(heights, heights.Length + 1);
                        heights[heights.Length - 1] = h;
                    }
                }

                return heights;
            }
            return null;
        }

        /// <summary>
        /// Selects every LINE entity in the drawing without prompting. It keeps those tagged as
        /// wall segments, opening jambs or window jambs. End caps and other wall tags are left out.
        /// </summary>
        public static ObjectIdCollection ssGetAllWallLine()
        {
            ObjectIdCollection objIdCol = new ObjectIdCollection();
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = acDoc.Editor;
            Database db = acDoc.Database;

            TypedValue[] filter = { new TypedValue((int)DxfCode.Start, "LINE") };
            SelectionFilter sf = new SelectionFilter(filter);

            PromptSelectionResult acSSPrompt = ed.SelectAll(sf);

            if (acSSPrompt.Status == PromptStatus.OK && acSSPrompt.Value.Count > 0)
            {
                foreach (ObjectId objId in acSSPrompt.Value.GetObjectIds())
                {
                    // A separate read-only transaction is used for each candidate, and each one is
                    // disposed without a commit.
                    using (Transaction tr = db.TransactionManager.StartTransaction())
                    {
                        DBObject entity = tr.GetObject(objId, OpenMode.ForRead);
                        if (entity is Line && (isWallSegment(entity.ObjectId) || isWallOpeningJamb(entity.ObjectId) || isWallWindowJamb(entity.ObjectId)))
                        {
                            objIdCol.Add(entity.ObjectId);
                        }
                    }
                }
            }

            return objIdCol;
        }

        /// <summary>
        /// Prompts with the pWallLine setting text. Any status other than OK yields ObjectId.Null.
        /// The picked entity is not checked for wall xdata here.
        /// </summary>
        public static ObjectId getWallLine()
        {
            PromptEntityResult wallLinePromptEntityResult = getWallLine(drawings.Default.pWallLine);

            if (wallLinePromptEntityResult.Status == PromptStatus.OK)
            {
                return wallLinePromptEntityResult.ObjectId;
            }
            else
            {
                return ObjectId.Null;
            }
        }

        /// <summary>
        /// While the pick prompt is open, pointMonitor_WallLine highlights wall pairs under the
        /// cursor. The handler is detached as soon as GetEntity returns.
        /// </summary>
        public static PromptEntityResult getWallLine(string prompt)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            ed.PointMonitor += new PointMonitorEventHandler(pointMonitor_WallLine);
            ed.TurnForcedPickOn();
            PromptEntityOptions promptWallLinePromptOptions = new PromptEntityOptions(prompt);
            PromptEntityResult wallLinePromptEntityResult = ed.GetEntity(promptWallLinePromptOptions);
            // Detaching with a fresh delegate works because .NET delegates compare equal when they
            // have the same target and method.
            ed.PointMonitor -= new PointMonitorEventHandler(pointMonitor_WallLine);
            return wallLinePromptEntityResult;
        }

        public static PromptEntityResult getWallLinePER()
        {
            return getWallLine(drawings.Default.pWallLine);
        }

        /// <summary>
        /// Returns all LINE entities carrying any wall xdata. Returns null when the drawing has no
        /// lines, and an empty collection when none is a wall.
        /// </summary>
        public static ObjectIdCollection getWallLines()
        {
            ObjectIdCollection allLineIds = selectionSetTools.Methods.selectAllWithFilter("LINE");
            if (allLineIds != null && allLineIds.Count > 0)
            {
                ObjectIdCollection wallLineIds = new ObjectIdCollection();
                for (int i = 0; i < allLineIds.Count; i++)
                {
                    if (isWall(allLineIds[i]))
                    {
                        wallLineIds.Add(allLineIds[i]);
                    }
                }
                return wallLineIds;
            }

            return null;
        }

        /// <summary>
        /// Repeats until the user selects exactly maxWallLines objects or cancels. Selected objects
        /// are not checked for wall data.
        /// </summary>
        public static PromptSelectionResult getWallLinesPsrMax(int maxWallLines)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            ed.PointMonitor += new PointMonitorEventHandler(pointMonitor_WallLine);
            ed.TurnForcedPickOn();
            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = drawings.Default.pWallLines;
            pso.MessageForRemoval = drawings.Default.pWallLines;
            bool tryAgain = true;
            PromptSelectionResult wallPSR = null;
            do
            {
                wallPSR = ed.GetSelection(pso);
                if (wallPSR.Status == PromptStatus.OK
                    && wallPSR.Value.Count == maxWallLines)
                {
                    tryAgain = false;
                }
                else if (wallPSR.Status != PromptStatus.OK)
                {
                    tryAgain = false;
                }
                else
                {
                    // A selection of the wrong size is reported and the prompt repeats.
                    aCommon.Methods.pln(string.Format("\nThis command needs you to select {0} wall lines and you selected {1}.\nPlease select again.", maxWallLines, wallPSR.Value.Count));
                }
            } while (tryAgain);
            ed.PointMonitor -= new PointMonitorEventHandler(pointMonitor_WallLine);

            return wallPSR;
        }

        /// <summary>
        /// Repeats a single-line pick until the user cancels or picks a line with wall xdata. A
        /// cancel returns the cancelled result, so callers must check Status before reading Value.
        /// </summary>
        public static PromptSelectionResult getWallLinePSR()
        {
            PromptSelectionResult wallPSR = null;
            bool tryAgain = true;
            do
            {
                wallPSR = selectionSetTools.Methods.ssGetSingleLinePSR(drawings.Default.pWallLine);
                if (wallPSR.Status == PromptStatus.Cancel)
                {
                    tryAgain = false;
                }
                else if (wallPSR.Status != PromptStatus.OK)
                {
                    tryAgain = true;
                }
                else if (wallPSR.Status == PromptStatus.OK
                    && wallPSR.Value.GetObjectIds().Length > 0
                    && isWall(wallPSR.Value.GetObjectIds()[0]))
                {
                    tryAgain = false;
                }
            } while (tryAgain);
            return wallPSR;
        }

        /// <summary>
        /// Returns the perpendicular distance between two parallel lines drawn in the same
        /// direction, and 0 otherwise. Example: line01 (0,0)-(10,0) and line02 (0,6)-(10,6) both
        /// have angle 0. The probe from (0,0) toward (0,1) meets line02's line at (0,6), so the
        /// width is 6.
        /// </summary>
        public static double getWallWidth(Line line01, Line line02)
        {
            double wallWidth = 0;
            // Line.Angle runs from start to end. Two parallel lines drawn in opposite directions
            // differ by π, so they fail this test and give 0.
            if (Comparer.Equals(line01.Angle, line02.Angle))
            {
                // This first crossing of line01 with its own perpendicular lies at line01's start.
                // It supplies the base point for the second probe.
                Point3d[] linesIntersect = aCommon.Methods.inters(line01.StartPoint, line01.EndPoint,
                line01.StartPoint, GeomExt.Polar(line01.StartPoint, line01.Angle + Angles.Degrees_Radians_Conversion(90, false), 1), false);
                if (linesIntersect != null && linesIntersect.Length > 0)
                {
                    Point3d[] secondIntersect = aCommon.Methods.inters(line02.StartPoint, line02.EndPoint,
                        line01.StartPoint, GeomExt.Polar(linesIntersect[0], line01.Angle + Angles.Degrees_Radians_Conversion(90, false), 1), false);

                    if (secondIntersect != null && secondIntersect.Length > 0)
                    {
                        // The width is measured from line01's start to the foot of the
                        // perpendicular on line02.
                        wallWidth = line01.StartPoint.DistanceTo(secondIntersect[0]);
                    }
                }
            }

            return wallWidth;
        }

        /// <summary>
        /// Opens both ids in a new transaction in acActiveDoc and measures them. The cast throws
        /// InvalidCastException if either id is not a Line.
        /// </summary>
        public static double getWallWidth(Autodesk.AutoCAD.ApplicationServices.Document acActiveDoc, ObjectId line01Id, ObjectId line02Id)
        {
            double wallWidth = 0;
            using (Transaction acTrans = acActiveDoc.TransactionManager.StartTransaction())
            {
                Line line01 = (Line)acTrans.GetObject(line01Id, OpenMode.ForRead);
                Line line02 = (Line)acTrans.GetObject(line02Id, OpenMode.ForRead);

                if (line01 != null && line02 != null)
                {
                    wallWidth = getWallWidth(line01, line02);
                }
                acTrans.Commit();
            }
            return wallWidth;
        }

        /// <summary>
        /// Command form: prompts for a wall line, finds its partner through the stored handle and
        /// shows the width in an alert. Nothing is shown when the width is 0.
        /// </summary>
        public static void getWallWidth()
        {
            ObjectId wallId = getWallLine();
            Document acActiveDoc = Application.DocumentManager.MdiActiveDocument;

            // A cancelled pick gives a Null wallId and ends the command here.
            if (wallId.IsNull)
            {
                return;
            }
            ObjectId otherWallLineId = aCommon.Methods.objectIDFromHandle(acActiveDoc.Database, getOtherWallLineHandle(wallId));

            // The document is locked for as long as the transaction is open. Both lines are opened
            // for read only.
            using (DocumentLock acLckDoc = Application.DocumentManager.MdiActiveDocument.LockDocument())
            using (Transaction acTrans = acActiveDoc.TransactionManager.StartTransaction())
            {
                Line line01 = (Line)acTrans.GetObject(wallId, OpenMode.ForRead);
                Line line02 = (Line)acTrans.GetObject(otherWallLineId, OpenMode.ForRead);

                if (line01 != null && line02 != null)
                {
                    double wallWidth = getWallWidth(line01, line02);
                    if (wallWidth > 0)
                    {
                        Application.ShowAlertDialog(string.Format("Wall width: {0}", aCommon.Methods.ToDistance(wallWidth)));
                    }
                }
                acTrans.Commit();
            }
        }

        /// <summary>
        /// getWindowLine accepts lines and getWindowPLine accepts lightweight polylines. Either one
        /// returns ObjectId.Null unless the first picked object carries window xdata.
        /// </summary>
        public static ObjectId getWindowLine()
        {
            return checkForWindowLineInSS(ssGetWindowLine());
        }

        public static ObjectId getWindowPLine()
        {
            return checkForWindowLineInSS(ssGetWindowPLine());
        }

        /// <summary>
        /// Command form: prompts for a door polyline and reports in an alert whether it carries
        /// door xdata. A cancelled pick is reported as not a door.
        /// </summary>
        public static void isDoor()
        {
            bool isDoor = dordeLin.Methods.isDoor(dordeLin.Methods.getDoorLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Door.", isDoor ? sY : sN,
                sLnSlctd, isDoor ? "" : sNot));
        }

        /// <summary>
        /// True when the id is not Null and any xdata exists under the door application name; the
        /// type tag is not checked.
        /// </summary>
        public static bool isDoor(ObjectId id)
        {
            if (!id.IsNull && dictionaryTools.Methods.GetXData(id, Commands.psDrawDoorsSoftwareName) != null)
            {
                return true;
            }
            return false;
        }

        public static void isDoorLL()
        {
            bool isDoorLL = dordeLin.Methods.isDoorLL(dordeLin.Methods.getDoorLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a LowerLeft Door.", isDoorLL ? sY : sN,
                sLnSlctd, isDoorLL ? "" : sNot));
        }

        /// <summary>
        /// True when the door xdata's item at index 1 matches DoorClass.xDataDoorLL. Door xdata
        /// with fewer than two items makes AsArray()[1] throw. The LR, UL and UR variants below use
        /// the same rule with their own tag.
        /// </summary>
        public static bool isDoorLL(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawDoorsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == DoorClass.xDataDoorLL)
                {
                    return true;
                }
            }

            return false;

        }

        public static void isDoorLR()
        {
            bool isDoorLR = dordeLin.Methods.isDoorLR(dordeLin.Methods.getDoorLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a LowerRight Door.", isDoorLR ? sY : sN,
                sLnSlctd, isDoorLR ? "" : sNot));
        }

        public static bool isDoorLR(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawDoorsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == DoorClass.xDataDoorLR)
                {
                    return true;
                }
            }
            return false;
        }

        public static void isDoorUL()
        {
            bool isDoorUL = dordeLin.Methods.isDoorUL(dordeLin.Methods.getDoorLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} an UpperLeft Door.", isDoorUL ? sY : sN,
                sLnSlctd, isDoorUL ? "" : sNot));
        }

        public static bool isDoorUL(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawDoorsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == DoorClass.xDataDoorUL)
                {
                    return true;
                }
            }
            return false;
        }

        public static void isDoorUR()
        {
            bool isDoorUR = dordeLin.Methods.isDoorUR(dordeLin.Methods.getDoorLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} an UpperRight Door.", isDoorUR ? sY : sN,
                sLnSlctd, isDoorUR ? "" : sNot));
        }

        public static bool isDoorUR(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawDoorsSoftwareName);
                if (rb != null && rb.AsArray()[1].Value.ToString() == DoorClass.xDataDoorUR)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Despite the name, returns the parsed distance rather than a yes/no answer. Callers treat
        /// a non-positive value as invalid.
        /// </summary>
        public static double isValidDouble(string z)
        {
            double m = aCommon.Methods.DistanceStringTo(z);
            return m;
        }

        /// <summary>
        /// Convert.ToInt16 returns 0 for null. It throws FormatException for non-numeric text and
        /// OverflowException outside -32768 to 32767.
        /// </summary>
        public static int isValidInteger(string z)
        {
            int m = Convert.ToInt16(z);
            return m;
        }

        /// <summary>
        /// Command form: tells the user whether the picked line carries any wall xdata.
        /// </summary>
        public static void isWall()
        {
            bool isWall = dordeLin.Methods.isWall(getWallLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Wall line.", isWall ? sY : sN,
                sLnSlctd, isWall ? "" : sNot));
        }

        /// <summary>
        /// Any xdata under the wall application name counts, whatever the tag: segments, end caps
        /// and jambs all pass.
        /// </summary>
        public static bool isWall(ObjectId id)
        {
            if (!id.IsNull && dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName) != null)
            {
                return true;
            }
            return false;
        }

        public static void isWallEndCap()
        {
            bool isWallEndCap = dordeLin.Methods.isWallEndCap(getWallLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Wall End Cap.", isWallEndCap ? sY : sN,
                sLnSlctd, isWallEndCap ? "" : sNot));
        }

        /// <summary>
        /// Tag test on item 1 of the wall xdata. As with the door tests, a buffer with fewer than
        /// two items throws. The window-jamb, opening-jamb and segment tests below follow the same
        /// rule.
        /// </summary>
        public static bool isWallEndCap(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == Wall2.xDataEndCap)
                {
                    return true;
                }
            }

            return false;

        }

        public static void isWallWindowJamb()
        {
            bool isWallWindowJamb = dordeLin.Methods.isWallWindowJamb(getWallLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Wall Window Jamb.", isWallWindowJamb ? sY : sN,
                sLnSlctd, isWallWindowJamb ? "" : sNot));
        }

        public static bool isWallWindowJamb(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == Wall2.xDataWallWindowJamb)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Command form for opening jambs. The local keeps the window-jamb name, but the test is
        /// isWallOpeningJamb.
        /// </summary>
        public static void isWallOpeningJamb()
        {
            bool isWallWindowJamb = dordeLin.Methods.isWallOpeningJamb(getWallLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Wall Opening Jamb.", isWallWindowJamb ? sY : sN,
                sLnSlctd, isWallWindowJamb ? "" : sNot));
        }

        public static bool isWallOpeningJamb(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == Wall2.xDataWallOpeningJamb)
                {
                    return true;
                }
            }
            return false;
        }

        public static void isWallSegment()
        {
            bool isWallSegment = dordeLin.Methods.isWallSegment(getWallLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Wall Segment.", isWallSegment ? sY : sN,
                sLnSlctd, isWallSegment ? "" : sNot));
        }

        /// <summary>
        /// Used by the point monitor and the at-point selector, so only lines tagged as wall
        /// segments get the pair highlight.
        /// </summary>
        public static bool isWallSegment(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);

                if (rb != null && rb.AsArray()[1].Value.ToString() == Wall2.xDataWallSeg)
                {
                    return true;
                }
            }

            return false;
        }

        public static void isWindow()
        {
            bool isWindow = dordeLin.Methods.isWindow(getWindowLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a part of a Window.", isWindow ? sY : sN,
                sLnSlctd, isWindow ? "" : sNot));
        }

        /// <summary>
        /// True when any xdata exists under the window application name; glass, jamb, line and sill
        /// all pass.
        /// </summary>
        public static bool isWindow(ObjectId id)
        {
            if (!id.IsNull && dictionaryTools.Methods.GetXData(id, Commands.psDrawWindowsSoftwareName) != null)
            {
                return true;
            }
            return false;
        }

        public static void isWindowGlass()
        {
            bool isWindowGlass = dordeLin.Methods.isWindowGlass(getWindowLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Window Glass.", isWindowGlass ? sY : sN,
                sLnSlctd, isWindowGlass ? "" : sNot));
        }

        /// <summary>
        /// Tag tests on item 1 of the window xdata, fetched through isWindowLineRB. A buffer with
        /// fewer than two items throws.
        /// </summary>
        public static bool isWindowGlass(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = isWindowLineRB(id);
                if (rb != null && rb.AsArray()[1].Value.ToString() == WindowClass.xDataWindowGlass)
                {
                    return true;
                }
            }
            return false;

        }

        /// <summary>
        /// Unlike the other window commands, this one prompts through the polyline selector.
        /// </summary>
        public static void isWindowJamb()
        {
            bool isWindowJamb = dordeLin.Methods.isWindowJamb(getWindowPLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Window Jamb.", isWindowJamb ? sY : sN,
                sLnSlctd, isWindowJamb ? "" : sNot));

        }

        public static bool isWindowJamb(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = isWindowLineRB(id);
                if (rb != null && rb.AsArray()[1].Value.ToString() == WindowClass.xDataWindowJamb)
                {
                    return true;
                }
            }
            return false;

        }

        public static void isWindowLine()
        {
            bool isWindowLine = dordeLin.Methods.isWindowLine(getWindowLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Window Line.", isWindowLine ? sY : sN,
                sLnSlctd, isWindowLine ? "" : sNot));
        }

        public static bool isWindowLine(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = isWindowLineRB(id);

                if (rb != null && rb.AsArray()[1].Value.ToString() == WindowClass.xDataWindowLine)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Returns the window xdata buffer, or null when the id is Null or has no window xdata.
        /// </summary>
        public static ResultBuffer isWindowLineRB(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWindowsSoftwareName);

                if (rb != null)
                {
                    return rb;
                }
            }
            return null;
        }

        public static void isWindowSill()
        {
            bool isWindowSill = dordeLin.Methods.isWindowSill(getWindowLine());
            Application.ShowAlertDialog(string.Format("{0},{1}{2} a Window Sill.", isWindowSill ? sY : sN,
                sLnSlctd, isWindowSill ? "" : sNot));
        }

        public static bool isWindowSill(ObjectId id)
        {
            if (!id.IsNull)
            {
                ResultBuffer rb = isWindowLineRB(id);

                if (rb != null && rb.AsArray()[1].Value.ToString() == WindowClass.xDataWindowSill)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// True as soon as any object in the set carries wall xdata. ss must not be null.
        /// </summary>
        public static bool isWallInSelectionSet(SelectionSet ss)
        {
            ObjectId[] objIds = ss.GetObjectIds();
            foreach (ObjectId element in objIds)
            {
                if (isWall(element))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Prints each distinct wall height found in the drawing. When there are none, nothing is
        /// printed.
        /// </summary>
        public static void listWallHeights()
        {
            double[] wallHeights = getWallHeights();
            if (wallHeights != null && wallHeights.Length > 0)
            {
                aCommon.Methods.pln("\nWall heights set in this drawing:");
                for (int i = 0; i < wallHeights.Length; i++)
                {
                    aCommon.Methods.pln(string.Format("\n\t{0}", Converter.DistanceToString(wallHeights[i])));
                }
            }
        }

        public static void loadLastFive(string regFolder, ComboBox cntrl, double[] defaultValues)
        {
            string[] lastFive = Common.Methods.readLast05(regFolder, cntrl.Name);
            double[] lastFiveDouble = new double[lastFive.Length];
            for (int i = 0; i < lastFive.Length; i++)
            {
                lastFiveDouble[i] = Convert.ToDouble(lastFive[i]);
            }

            double[] combinedValues = new double[0];
            for (int j = 0; j < lastFiveDouble.Length; j++)
            {
                combinedValues = (double[])Common.Methods.ResizeArray(combinedValues, combinedValues.Length + 1);
                combinedValues[combinedValues.Length - 1] = lastFiveDouble[j];
            }

            for (int j = 0; j < defaultValues.Length; j++)
            {
                if (!combinedValues.Contains(defaultValues[j]))
                {
                    combinedValues = (double[])Common.Methods.ResizeArray(combinedValues, combinedValues.Length + 1);
                    combinedValues[combinedValues.Length - 1] = defaultValues[j];
                }
            }

            string[] combinedValuesStrings = new string[combinedValues.Length];
            for (int i = 0; i < combinedValues.Length; i++)
            {
                combinedValuesStrings[i] = aCommon.Methods.ToDistance(combinedValues[i]);
            }

            // Items are appended to whatever the box already holds. SelectedIndex 0 needs at least
            // one item, or it throws ArgumentOutOfRangeException.
            cntrl.Items.AddRange(combinedValuesStrings);
            cntrl.SelectedIndex = 0;
        }

        /// <summary>
        /// Like loadLastFive for doubles, but it also understands the wallWidth label. Saved
        /// entries equal to the label, and non-positive values, are skipped. A saved int.MaxValue
        /// is shown as the label. The label is always offered once, at the end if not already
        /// present.
        /// </summary>
        public static void loadLastFiveWithWallWidth(string regFolder, ComboBox cntrl,
            double[] defaultValues)
        {
            string[] lastFive = Common.Methods.readLast05(regFolder, cntrl.Name);
            double[] lastFiveDouble = new double[0];
            for (int i = 0; i < lastFive.Length; i++)
            {
                if (lastFive[i] != wallWidth)
                {
                    double lfVal;
                    lfVal = Convert.ToDouble(lastFive[i]);
                    if (lfVal > 0)
                    {
                        lastFiveDouble = (double[])Common.Methods.ResizeArray(lastFiveDouble, lastFiveDouble.Length + 1);
                        lastFiveDouble[lastFiveDouble.Length - 1] = lfVal;
                    }
                }
            }

            double[] combinedValues = new double[0];
            for (int j = 0; j < lastFiveDouble.Length; j++)
            {
                if (lastFiveDouble[j] != 0)
                {
                    combinedValues = (double[])Common.Methods.ResizeArray(combinedValues, combinedValues.Length + 1);
                    combinedValues[j] = lastFiveDouble[j];
                }
            }

            for (int j = 0; j < defaultValues.Length; j++)
            {
                if (!combinedValues.Contains(defaultValues[j]))
                {
                    combinedValues = (double[])Common.Methods.ResizeArray(combinedValues, combinedValues.Length + 1);
                    combinedValues[combinedValues.Length - 1] = defaultValues[j];
                }
            }

            string[] combinedValuesStrings = new string[combinedValues.Length];
            for (int i = 0; i < combinedValues.Length; i++)
            {
                // int.MaxValue is how saveLastFiveWithWallWidth records a chosen label. For
                // example, a saved "2147483647" is listed as the label rather than as a distance,
                // and since it is saved first it is also the selected item.
                if (combinedValues[i] != int.MaxValue)
                {
                    combinedValuesStrings[i] = aCommon.Methods.ToDistance(combinedValues[i]);
                }
                else
                {
                    combinedValuesStrings[i] = wallWidth;
                }
            }

            // Adds the label when no saved entry produced it, so the user can always pick it.
            if (!combinedValuesStrings.Contains(wallWidth))
            {
                combinedValuesStrings = (string[])Common.Methods.ResizeArray(combinedValuesStrings, combinedValuesStrings.Length + 1);
                combinedValuesStrings[combinedValuesStrings.Length - 1] = wallWidth;
            }

            cntrl.Items.AddRange(combinedValuesStrings);
            cntrl.SelectedIndex = 0;
        }

        /// <summary>
        /// Integer version: saved text goes through Convert.ToInt16, which throws on non-integer or
        /// out-of-range text. Saved values, then missing defaults, are shown as plain numbers, and
        /// the first is selected.
        /// </summary>
        public static void loadLastFive(string regFolder, ComboBox cntrl, int[] defaultValues)
        {
            string[] lastFive = Common.Methods.readLast05(regFolder, cntrl.Name);
            int[] lastFiveInteger = new int[lastFive.Length];
            for (int i = 0; i < lastFive.Length; i++)
            {
                lastFiveInteger[i] = Convert.ToInt16(lastFive[i]);
            }

            int[] combinedValues = new int[0];
            for (int j = 0; j < lastFiveInteger.Length; j++)
            {
                combinedValues = (int[])Common.Methods.ResizeArray(combinedValues, combinedValues.Length + 1);
                combinedValues[combinedValues.Length - 1] = lastFiveInteger[j];
            }

            for (int j = 0; j < defaultValues.Length; j++)
            {
                if (!combinedValues.Contains(defaultValues[j]))
                {
                    combinedValues = (int[])Common.Methods.ResizeArray(combinedValues, combinedValues.Length + 1);
                    combinedValues[combinedValues.Length - 1] = defaultValues[j];
                }
            }

            string[] combinedValuesStrings = new string[combinedValues.Length];
            for (int i = 0; i < combinedValues.Length; i++)
            {
                combinedValuesStrings[i] = combinedValues[i].ToString();
            }

            cntrl.Items.AddRange(combinedValuesStrings);
            cntrl.SelectedIndex = 0;
        }

        /// <summary>
        /// Orders height choices as follows. First come the positive passedWallHeights. Next come
        /// saved heights that also appear in Wall2.defaultWallHeights and are not yet listed, and
        /// last the remaining defaults. Saved heights that are not defaults are dropped. Example
        /// with passed 120 and 0, saved "132" and "100", and defaults 96 and 132: the list is 120,
        /// 132, 96.
        /// </summary>
        public static void loadWallHeights(string regFolder, ComboBox cmbbxHeight, double[] passedWallHeights)
        {
            double[] combinedWallHeights = new double[0];
            if (passedWallHeights != null && passedWallHeights.Count() > 0)
            {
                for (int i = 0; i < passedWallHeights.Length; i++)
                {
                    if (passedWallHeights[i] > 0)
                    {
                        combinedWallHeights = (double[])Common.Methods.ResizeArray(combinedWallHeights, combinedWallHeights.Length + 1);
                        combinedWallHeights[combinedWallHeights.Length - 1] = passedWallHeights[i];
                    }
                }
            }

            // History is read under the fixed name cmbbxHeight, the same name saveWallHeights
            // writes.
            string[] lastFive = Common.Methods.readLast05(regFolder, "cmbbxHeight");
            double[] lastFiveDouble = new double[lastFive.Length];
            for (int i = 0; i < lastFive.Length; i++)
            {
                lastFiveDouble[i] = Convert.ToDouble(lastFive[i]);
            }

            for (int j = 0; j < lastFiveDouble.Length; j++)
            {
                if (Wall2.defaultWallHeights.Contains(lastFiveDouble[j])
                    && !combinedWallHeights.Contains(lastFiveDouble[j]))
                {
                    combinedWallHeights = (double[])Common.Methods.ResizeArray(combinedWallHeights, combinedWallHeights.Length + 1);
                    combinedWallHeights[combinedWallHeights.Length - 1] = lastFiveDouble[j];
                }
            }

            for (int j = 0; j < Wall2.defaultWallHeights.Length; j++)
            {
                if (!combinedWallHeights.Contains(Wall2.defaultWallHeights[j]))
                {
                    combinedWallHeights = (double[])Common.Methods.ResizeArray(combinedWallHeights, combinedWallHeights.Length + 1);
                    combinedWallHeights[combinedWallHeights.Length - 1] = Wall2.defaultWallHeights[j];
                }
            }

            string[] combinedWallHeightsStrings = new string[combinedWallHeights.Length];
            for (int i = 0; i < combinedWallHeights.Length; i++)
            {
                combinedWallHeightsStrings[i] = aCommon.Methods.ToDistance(combinedWallHeights[i]);
            }

            cmbbxHeight.Items.AddRange(combinedWallHeightsStrings);
            // The value 132 is preselected wherever it sits. In the example above it is at index
            // 1. Without it, the first entry is selected.
            if (combinedWallHeights.Contains(132d))
            {
                cmbbxHeight.SelectedIndex = Array.IndexOf(combinedWallHeights, 132d);
            }
            else
            {
                cmbbxHeight.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Prompts for one line and then runs the pairing with height checking on. Returns false
        /// when the pick is cancelled or does not hold exactly one object.
        /// </summary>
        public static bool matchWallLines()
        {
            SelectionSet selectedWall = selectionSetTools.Methods.ssGetSingleLine("Select a line: ");

            if (selectedWall != null
                && selectedWall.Count == 1
                && matchWallLines(selectedWall.GetObjectIds()[0], true))
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Pairs two lines as wall segments. It highlights the first line, prompts for the other,
        /// settles one height and writes xdata on both, each storing the other's handle. The
        /// transaction commits only on success, so all other paths return false and leave the lines
        /// without new xdata. Both ids must be Lines, or the casts throw.
        /// </summary>
        public static bool matchWallLines(ObjectId selectedWallId, bool worryAboutHeight)
        {
            using (Transaction tr = Application.DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction())
            {
                Line selectedWall = (Line)tr.GetObject(selectedWallId, OpenMode.ForRead);
                if (selectedWall != null)
                {
                    selectedWall.Highlight();
                    SelectionSet sset = selectionSetTools.Methods.ssGetSingleLine("Select the other line: ");
                    if (sset != null && sset.Count == 1)
                    {
                        ObjectId otherWallId = sset.GetObjectIds()[0];
                        // Picking the same line twice skips the pairing and returns false.
                        if (otherWallId != selectedWall.ObjectId)
                        {
                            Line otherWall = (Line)tr.GetObject(otherWallId, OpenMode.ForRead);

                            // If the stored heights differ, the user chooses one in a dialog, and
                            // a cancel gives 0. If they are equal, that value is used, which is -1
                            // when neither line has a height.
                            double wallHeight = resolveWallHeightDifferences(selectedWallId, otherWallId);
                            double width = getWallWidth(selectedWall, otherWall);
                            double angleBetweenLines = Angles.Degrees_Radians_Conversion(getAngleBetweenWallLines(selectedWall, otherWall), true);

                            // A negative height means both lines lack one. With worryAboutHeight
                            // false, the height becomes 96. Otherwise WallHeight.WallHeightMethod
                            // supplies it. A height of 0 from a cancelled dialog matches neither
                            // branch.
                            if (!worryAboutHeight && wallHeight < 0)
                            {
                                wallHeight = 96;
                            }
                            else if (wallHeight < 0)
                            {
                                wallHeight = WallHeight.WallHeightMethod(selectedWallId, otherWallId);
                            }

                            // Only a positive height is written. A 0 from a cancelled dialog
                            // reaches the last branch, which prints the general failure message.
                            if (selectedWall != null && otherWall != null
                                && wallHeight > 0)
                            {
                                // Each call stores one line's handle in the xdata of the other
                                // line. This is the link that getOtherWallLineHandle later reads.
                                Wall2.applyWallXData(Wall2.xDataWallSeg, selectedWall.Handle.ToString(), wallHeight, otherWall.ObjectId);
                                Wall2.applyWallXData(Wall2.xDataWallSeg, otherWall.Handle.ToString(), wallHeight, selectedWall.ObjectId);
                                selectedWall.Unhighlight();
                                tr.Commit();
                                return true;
                            }
                            else if (selectedWall != null && otherWall != null && wallHeight < 0)
                            {
                                aCommon.Methods.pln("The lines were unsuccessful made into wall lines because neither line has a wall height.  A future version of this command will allow you to select a wall height.  It is suggested you redraw the wall with the psDrawWall command.");
                            }
                            else if (selectedWall != null || otherWall != null)
                            {
                                aCommon.Methods.pln("The lines were unsuccessful made into wall lines.  It is suggested you redraw the wall with the psDrawWall command.");
                            }
                        }
                    }
                    // Every path that does not commit removes the highlight before returning
                    // false.
                    selectedWall.Unhighlight();
                }
                tr.Dispose();
            }
            return false;
        }

        /// <summary>
        /// Runs on each cursor move while a wall prompt is open. When the first entity under the
        /// aperture is a wall segment with a resolvable partner, both lines are drawn as thick
        /// temporary polylines. Nothing is added to the database.
        /// </summary>
        public static void pointMonitor_WallLine(object sender, PointMonitorEventArgs e)
        {
            FullSubentityPath[] entPaths = e.Context.GetPickedEntities();

            if (entPaths.Length > 0)
            {
                FullSubentityPath entPath = entPaths[0];
                using (Transaction tr = Application.DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction())
                {
                    Entity entity = (Entity)tr.GetObject(entPath.GetObjectIds()[0], OpenMode.ForRead);
                    if (isWallSegment(entPath.GetObjectIds()[0]))
                    {
                        Plane plane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
                        // GetNumPixelsInUnitSquare gives screen pixels per drawing unit at the
                        // cursor. Dividing 4 by it turns 4 pixels into drawing units, so at 20
                        // pixels per unit the width is 0.2 units at any zoom.
                        Point2d pixelToInch = e.Context.DrawContext.Viewport.GetNumPixelsInUnitSquare(e.Context.RawPoint);
                        double lineThickness = (4 / pixelToInch.X); //4 pixels wide.
                        double constant = lineThickness / 40;
                        Line line = (Line)tr.GetObject(entity.ObjectId, OpenMode.ForRead);

                        ObjectId otherLineId = aCommon.Methods.objectIDFromHandle(Application.DocumentManager.MdiActiveDocument.Database, getOtherWallLineHandle(line.ObjectId));
                        // A missing or unresolved partner handle skips the highlight, so a wall
                        // line without a partner shows no pair.
                        if (!otherLineId.IsNull)
                        {
                            Line otherLine = (Line)tr.GetObject(otherLineId, OpenMode.ForRead);
                            if (line != null && otherLine != null)
                            {
                                // Each polyline has start and end widths equal to the computed
                                // width, is drawn through the transient DrawContext geometry, and
                                // is disposed straight away because it never enters the database.
                                Polyline pLine = new Polyline(2);
                                pLine.AddVertexAt(0, line.StartPoint.Convert2d(plane), 0, lineThickness, lineThickness);
                                pLine.AddVertexAt(1, line.EndPoint.Convert2d(plane), 0, lineThickness, lineThickness);
                                pLine.Highlight();
                                e.Context.DrawContext.Geometry.Draw(pLine);
                                pLine.Dispose();

                                Polyline pLine2 = new Polyline(2);
                                pLine2.AddVertexAt(0, otherLine.StartPoint.Convert2d(plane), 0, lineThickness, lineThickness);
                                pLine2.AddVertexAt(1, otherLine.EndPoint.Convert2d(plane), 0, lineThickness, lineThickness);
                                pLine2.Highlight();
                                e.Context.DrawContext.Geometry.Draw(pLine2);
                                pLine2.Dispose();
                            }
                        }
                    }
                    tr.Commit();
                }
            }
        }

        /// <summary>
        /// Returns one height for two wall lines. Equal stored heights are returned as they are,
        /// including -1 when both are missing. Different heights open a WallHeightForm listing the
        /// positive ones. OK with a positive choice returns that choice, and any other outcome
        /// returns 0. Example: 96 and -1 list only 96 in the dialog.
        /// </summary>
        public static double resolveWallHeightDifferences(ObjectId selectedWallId, ObjectId otherWallId)
        {
            double parameterWallHeight = 0;

            double selectedWallHeight = getWallHeight(selectedWallId);
            double otherWallHeight = getWallHeight(otherWallId);

            if (selectedWallHeight != otherWallHeight)
            {
                double[] passedWallHeights = new double[0];
                if (selectedWallHeight > 0)
                {
                    passedWallHeights = (double[])Common.Methods.ResizeArray(passedWallHeights, passedWallHeights.Length + 1);
                    passedWallHeights[passedWallHeights.Length - 1] = selectedWallHeight;
                }

                if (otherWallHeight > 0)
                {
                    passedWallHeights = (double[])Common.Methods.ResizeArray(passedWallHeights, passedWallHeights.Length + 1);
                    passedWallHeights[passedWallHeights.Length - 1] = otherWallHeight;
                }

                WallHeightForm whf = new WallHeightForm(passedWallHeights);
                // The alert prints the raw stored values, so a missing height appears as -1.
                Application.ShowAlertDialog("The wall height of the two wall lines selected to match.\n\t"
                    + "First selected wall height: " + selectedWallHeight
                    + "\n\tSecond selected wall height: " + otherWallHeight
                    + "\nPlease select a wall height on the following dialog.");
                Application.ShowModalDialog(whf);
                if (whf.DialogResult == DialogResult.OK && whf.wallHeight > 0)
                {
                    parameterWallHeight = whf.wallHeight;
                }
            }
            else
            {
                parameterWallHeight = selectedWallHeight;
            }

            return parameterWallHeight;
        }

        /// <summary>
        /// The valueToSave argument is ignored and replaced by the checkbox state. The value named
        /// after the checkbox is rewritten under HKEY_CURRENT_USER\regFolder as the text "1" or
        /// "0", and the key is created when absent. Returns the state written.
        /// </summary>
        public static bool saveDrawJambs(CheckBox chkbxDrawJambs, bool valueToSave, string regFolder)
        {
            if (chkbxDrawJambs.Checked == true)
            {
                valueToSave = true;
            }
            else
            {
                valueToSave = false;
            }

            RegistryKey rkAppsFenroNix = Registry.CurrentUser.OpenSubKey(regFolder, true);
            if (rkAppsFenroNix == null)
            {
                rkAppsFenroNix = Registry.CurrentUser.CreateSubKey(regFolder);
            }

            if (rkAppsFenroNix != null)
            {
                // Clears any registry entries under the checkbox name before the value is set
                // again.
                Common.Methods.deleteRegistrySubKeys(rkAppsFenroNix, chkbxDrawJambs.Name);

                if (valueToSave == true)
                {
                    rkAppsFenroNix.SetValue(chkbxDrawJambs.Name, 1.ToString());
                }
                else
                {
                    rkAppsFenroNix.SetValue(chkbxDrawJambs.Name, 0.ToString());
                }
            }

            return valueToSave;
        }

        /// <summary>
        /// Saves the combo history for cntrl.Name. The typed text comes first when it parses to a
        /// positive distance. It is followed by listed items that are neither defaults nor already
        /// saved. Returns the typed distance, or 0 when it is not positive. Example: typed 7, items
        /// 4, 7, 9 and defaults 4 save "7","9" and return 7.
        /// </summary>
        public static double saveLastFive(ComboBox cntrl, double[] defaultValues, string regFolder)
        {
            double parseFeetAndInchesReturn = 0;
            double[] lastFiveDouble = new double[0];
            String lastFiveStringZeroElement = cntrl.Text;
            parseFeetAndInchesReturn = aCommon.Methods.DistanceStringTo(lastFiveStringZeroElement);
            double first = 0;
            if (parseFeetAndInchesReturn > 0)
            {
                first = parseFeetAndInchesReturn;
                lastFiveDouble = (double[])Common.Methods.ResizeArray(lastFiveDouble, lastFiveDouble.Length + 1);
                lastFiveDouble[lastFiveDouble.Length - 1] = parseFeetAndInchesReturn;
            }

            // The typed value is not checked against the defaults, so a default that was typed is
            // still saved first. Listed defaults are left out.
            for (int i = 0; i < cntrl.Items.Count; i++)
            {
                parseFeetAndInchesReturn = aCommon.Methods.DistanceStringTo(cntrl.Items[i].ToString());
                if (!defaultValues.Contains(parseFeetAndInchesReturn)
                    && !lastFiveDouble.Contains(parseFeetAndInchesReturn))
                {
                    lastFiveDouble = (double[])Common.Methods.ResizeArray(lastFiveDouble, lastFiveDouble.Length + 1);
                    lastFiveDouble[lastFiveDouble.Length - 1] = parseFeetAndInchesReturn;
                }
            }

            string[] lastFiveString = new string[lastFiveDouble.Length];
            for (int i = 0; i < lastFiveDouble.Length; i++)
            {
                lastFiveString[i] = lastFiveDouble[i].ToString();
            }

            // saveLast05 is called only when at least one value exists. It receives the first
            // entry and the whole list.
            if (lastFiveString != null && lastFiveString.Count() > 0)
            {
                Common.Methods.saveLast05(regFolder, cntrl.Name, lastFiveString[0], lastFiveString);
            }

            return first;
        }

        /// <summary>
        /// Same as saveLastFive for doubles, except that the wallWidth label typed in the box is
        /// saved as int.MaxValue and returned as int.MaxValue. Label items elsewhere in the list
        /// are not saved.
        /// </summary>
        public static double saveLastFiveWithWallWidth(ComboBox cntrl, double[] defaultValues, string regFolder)
        {
            double parseFeetAndInchesReturn;
            double[] lastFiveDouble = new double[0];
            string cText = cntrl.Text;
            if (cText != wallWidth)
            {
                parseFeetAndInchesReturn = aCommon.Methods.DistanceStringTo(cText);
            }
            else
            {
                // int.MaxValue is positive, so the label passes the check below and is saved
                // first. loadLastFiveWithWallWidth converts it back to the label.
                parseFeetAndInchesReturn = int.MaxValue;
            }

            double first = 0;
            if (parseFeetAndInchesReturn > 0)
            {
                first = parseFeetAndInchesReturn;
                lastFiveDouble = (double[])Common.Methods.ResizeArray(lastFiveDouble, lastFiveDouble.Length + 1);
                lastFiveDouble[lastFiveDouble.Length - 1] = parseFeetAndInchesReturn;
            }

            for (int i = 0; i < cntrl.Items.Count; i++)
            {
                cText = cntrl.Items[i].ToString();
                if (cText != wallWidth)
                {
                    parseFeetAndInchesReturn = aCommon.Methods.DistanceStringTo(cText);
                    if (!defaultValues.Contains(parseFeetAndInchesReturn)
                        && !lastFiveDouble.Contains(parseFeetAndInchesReturn))
                    {
                        lastFiveDouble = (double[])Common.Methods.ResizeArray(lastFiveDouble, lastFiveDouble.Length + 1);
                        lastFiveDouble[lastFiveDouble.Length - 1] = parseFeetAndInchesReturn;
                    }
                }
                else
                {
                    // This assignment does not add the item, so only a typed label is stored.
                    parseFeetAndInchesReturn = int.MaxValue;
                }
            }

            string[] lastFiveString = new string[lastFiveDouble.Length];
            for (int i = 0; i < lastFiveDouble.Length; i++)
            {
                lastFiveString[i] = lastFiveDouble[i].ToString();
            }

            if (lastFiveString != null && lastFiveString.Count() > 0)
            {
                Common.Methods.saveLast05(regFolder, cntrl.Name, lastFiveString[0], lastFiveString);
            }

            return first;
        }

        /// <summary>
        /// Integer version. The typed text and every item go through Convert.ToInt16, which throws
        /// on non-integer text. Items are filtered only against the defaults, not against values
        /// already collected. Returns the typed value, or 0 when it is not positive.
        /// </summary>
        public static int saveLastFive(ComboBox cntrl, int[] defaultValues, string regFolder)
        {
            int parseFeetAndInchesReturn;
            int[] lastFiveInt = new int[0];
            string cText = cntrl.Text;
            parseFeetAndInchesReturn = isValidInteger(cText);

            int first = 0;
            if (parseFeetAndInchesReturn > 0)
            {
                first = parseFeetAndInchesReturn;
                lastFiveInt = (int[])Common.Methods.ResizeArray(lastFiveInt, lastFiveInt.Length + 1);
                lastFiveInt[lastFiveInt.Length - 1] = parseFeetAndInchesReturn;
            }

            for (int i = 0; i < cntrl.Items.Count; i++)
            {
                cText = cntrl.Items[i].ToString();
                parseFeetAndInchesReturn = Convert.ToInt16(cText);
                if (!defaultValues.Contains(parseFeetAndInchesReturn))
                {
                    lastFiveInt = (int[])Common.Methods.ResizeArray(lastFiveInt, lastFiveInt.Length + 1);
                    lastFiveInt[lastFiveInt.Length - 1] = parseFeetAndInchesReturn;
                }
            }

            string[] lastFiveString = new string[lastFiveInt.Length];
            for (int i = 0; i < lastFiveInt.Length; i++)
            {
                lastFiveString[i] = lastFiveInt[i].ToString();
            }

            if (lastFiveString != null && lastFiveString.Count() > 0)
            {
                Common.Methods.saveLast05(regFolder, cntrl.Name, lastFiveString[0], lastFiveString);
            }

            return first;
        }

        /// <summary>
        /// Saves heights under Wall2.regFolder, not the regFolder argument. It also sets
        /// Wall2.wallHeight when the typed height is positive. Listed defaults are kept too, and the
        /// load path filters them again.
        /// </summary>
        public static double saveWallHeights(string regFolder, ComboBox cmbbxHeight)
        {
            // Example: typed 120 with items 96 and 120 saves "120","96","120" and sets
            // Wall2.wallHeight to 120. Non-positive typed text still returns its parsed value, but
            // it is not saved or applied.
            double parseFeetAndInchesReturn = 0;
            double returnWallHeightCurrent = 0;
            double[] combinedWallHeights = new double[0];
            parseFeetAndInchesReturn = aCommon.Methods.DistanceStringTo(cmbbxHeight.Text);
            returnWallHeightCurrent = parseFeetAndInchesReturn;
            if (parseFeetAndInchesReturn > 0)
            {
                Wall2.wallHeight = parseFeetAndInchesReturn;
                combinedWallHeights = (double[])Common.Methods.ResizeArray(combinedWallHeights, combinedWallHeights.Length + 1);
                combinedWallHeights[combinedWallHeights.Length - 1] = parseFeetAndInchesReturn;
            }

            // Every positive item is kept, including duplicates of the typed value and defaults.
            for (int i = 0; i < cmbbxHeight.Items.Count; i++)
            {
                parseFeetAndInchesReturn = aCommon.Methods.DistanceStringTo(cmbbxHeight.Items[i].ToString());
                if (parseFeetAndInchesReturn > 0)
                {
                    combinedWallHeights = (double[])Common.Methods.ResizeArray(combinedWallHeights, combinedWallHeights.Length + 1);
                    combinedWallHeights[combinedWallHeights.Length - 1] = parseFeetAndInchesReturn;
                }
            }

            string[] combinedWallHeightsStrings = new string[combinedWallHeights.Length];
            for (int i = 0; i < combinedWallHeights.Length; i++)
            {
                combinedWallHeightsStrings[i] = combinedWallHeights[i].ToString();
            }

            if (combinedWallHeightsStrings != null && combinedWallHeightsStrings.Count() > 0)
            {
                Common.Methods.saveLast05(Wall2.regFolder, "cmbbxHeight", combinedWallHeightsStrings[0], combinedWallHeightsStrings);
            }

            return returnWallHeightCurrent;
        }

        /// <summary>
        /// Converts each named degree value once into its radian property. This must run before any
        /// rad property is read, since those properties default to 0.
        /// </summary>
        public static void setAngles()
        {
            rad045 = Angles.Degrees_Radians_Conversion(45);
            rad135 = Angles.Degrees_Radians_Conversion(135);
            rad225 = Angles.Degrees_Radians_Conversion(225);
            rad315 = Angles.Degrees_Radians_Conversion(315);
            rad090 = Angles.Degrees_Radians_Conversion(90);
            rad180 = Angles.Degrees_Radians_Conversion(180);
            rad270 = Angles.Degrees_Radians_Conversion(270);
            rad010 = Angles.Degrees_Radians_Conversion(10);
            rad080 = Angles.Degrees_Radians_Conversion(80);
            rad100 = Angles.Degrees_Radians_Conversion(100);
            rad170 = Angles.Degrees_Radians_Conversion(170);
            rad190 = Angles.Degrees_Radians_Conversion(190);
            rad260 = Angles.Degrees_Radians_Conversion(260);
            rad280 = Angles.Degrees_Radians_Conversion(280);
            rad350 = Angles.Degrees_Radians_Conversion(350);
        }

        /// <summary>
        /// Sets the checkbox and enables the two jamb combos to match the saved draw-jambs value
        /// under HKEY_CURRENT_USER\regFolder. A missing key, or text that Convert.ToInt16 cannot
        /// parse, leaves jambs on.
        /// </summary>
        public static void setDrawJambs(string regFolder, CheckBox chkbxDrawJambs, ComboBox cmbbxJambWidth, ComboBox cmbbxJambDepth)
        {
            RegistryKey rkApp = Registry.CurrentUser.OpenSubKey(regFolder);
            if (rkApp != null)
            {
                try
                {
                    // A missing value under an existing key reads as null, and Convert.ToInt16
                    // turns null into 0, so that case turns jambs off. "0" also turns jambs off,
                    // and any other number turns them on.
                    if (Convert.ToInt16(rkApp.GetValue(chkbxDrawJambs.Name)) == 0)
                    {
                        chkbxDrawJambs.Checked = false;
                        cmbbxJambWidth.Enabled = false;
                        cmbbxJambDepth.Enabled = false;
                    }
                    else
                    {
                        chkbxDrawJambs.Checked = true;
                        cmbbxJambWidth.Enabled = true;
                        cmbbxJambDepth.Enabled = true;
                    }
                }
                catch
                {
                    chkbxDrawJambs.Checked = true;
                    cmbbxJambWidth.Enabled = true;
                    cmbbxJambDepth.Enabled = true;
                }
            }
            else
            {
                chkbxDrawJambs.Checked = true;
                cmbbxJambWidth.Enabled = true;
                cmbbxJambDepth.Enabled = true;
            }
        }

        /// <summary>
        /// Finishes a new wall piece taken from an existing one. It copies the layer, adds the line
        /// to acSpace inside acTrans, and tags it as a wall segment with the same partner handle
        /// and height as otherWallLine. If any argument is null, nothing is added.
        /// </summary>
        public static void setWallLineProperties(Transaction acTrans, BlockTableRecord acSpace, Line wallLine, Line otherWallLine)
        {
            if (acTrans != null && acSpace != null && wallLine != null && otherWallLine != null)
            {
                wallLine.Layer = otherWallLine.Layer;

                acSpace.AppendEntity(wallLine); //Actual drawing of the line onto the model/paper space
                acTrans.AddNewlyCreatedDBObject(wallLine, true);
                // The xdata is written after AppendEntity because a new entity has no ObjectId
                // until it is added to the database.
                Wall2.applyWallXData(Wall2.xDataWallSeg, getOtherWallLineHandle(otherWallLine.ObjectId), getWallHeight(otherWallLine.ObjectId), wallLine.ObjectId);
            }
        }

        public static SelectionSet ssGetWallLine()
        {
            return ssGetWallLine(drawings.Default.pWallLine);
        }

        /// <summary>
        /// Repeats a single-line pick while the first picked object lacks wall xdata. Returns the
        /// first wall pick, or the null or empty set that ends the prompt.
        /// </summary>
        public static SelectionSet ssGetWallLine(string prompt)
        {
            SelectionSet sset;
            do
            {
                sset = selectionSetTools.Methods.ssGetSingleLine(prompt);
            } while (sset != null && sset.GetObjectIds().Length > 0 && !isWall(sset.GetObjectIds()[0]));
            return sset;
        }

        public static SelectionSet ssGetWallLines()
        {
            return ssGetWallLine("Select wall lines: ");
        }

        /// <summary>
        /// Repeats a LINE-filtered selection until it is accepted or not OK. With max above 0,
        /// non-wall lines are dropped and the set is accepted only when exactly max wall lines
        /// remain. With max 0 or less, any non-wall line repeats the prompt. A non-OK status
        /// returns an empty collection.
        /// </summary>
        public static ObjectIdCollection ssGetWallLines(string prompt, int max)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            ed.PointMonitor += new PointMonitorEventHandler(pointMonitor_WallLine);
            ObjectIdCollection wallIds = new ObjectIdCollection();
            TypedValue[] filter = { new TypedValue((int)DxfCode.Start, "LINE") };
            bool tryAgain = false;
            do
            {
                PromptSelectionResult allLinePSR = selectionSetTools.Methods.ssGetWithFilter(filter, prompt);
                // Each round starts with an empty collection, so ids from a rejected selection do
                // not carry over.
                wallIds = new ObjectIdCollection();
                tryAgain = false;
                if (allLinePSR.Status == PromptStatus.OK)
                {
                    SelectionSet ss = allLinePSR.Value;
                    for (int i = 0; i < ss.Count; i++)
                    {
                        ObjectId allLineId = ss.GetObjectIds()[i];
                        if (!isWall(allLineId))
                        {
                            tryAgain = true;
                        }
                        else
                        {
                            wallIds.Add(allLineId);
                        }
                    }

                    // This check overrides the non-wall flag. For example, with max 2, picking
                    // three lines of which two are walls is accepted with those two ids.
                    if (max > 0)
                    {
                        if (wallIds.Count == max)
                        {
                            tryAgain = false;
                        }
                        else
                        {
                            tryAgain = true;
                            aCommon.Methods.pln(string.Format("\nThis command needs you to select {0} wall lines and you selected {1}.\nPlease select again.", max, wallIds.Count));
                        }
                    }
                }
                else
                {
                    tryAgain = false;
                }
            } while (tryAgain);

            ed.PointMonitor -= new PointMonitorEventHandler(pointMonitor_WallLine);

            return wallIds;
        }

        public static SelectionSet ssGetWallLineAtPoint(Point3d pnt, int pickSize)
        {
            SelectionSet ss = selectionSetTools.Methods.ssGetAtPoint(pnt, pickSize);
            if (ss != null && ss.GetObjectIds().Length > 0
                && !isWall(ss.GetObjectIds()[0]))
            {
                return ss;
            }
            return null;
        }

        public static SelectionSet ssGetWindowLine()
        {
            return ssGetWindowLine("Select window line: ");
        }

        /// <summary>
        /// Repeats a single-line pick while the first object lacks window xdata. A cancel ends the
        /// loop with the null or empty set.
        /// </summary>
        public static SelectionSet ssGetWindowLine(string prompt)
        {
            SelectionSet sset;
            do
            {
                sset = selectionSetTools.Methods.ssGetSingleLine(prompt);
            } while (sset != null && sset.GetObjectIds().Length > 0
                && !isWindow(sset.GetObjectIds()[0]));
            return sset;
        }

        public static SelectionSet ssGetWindowPLine()
        {
            return ssGetWindowPLine("Select window line: ");
        }

        /// <summary>
        /// Polyline version of the window pick, using the lightweight polyline selector with the
        /// same retry rule.
        /// </summary>
        public static SelectionSet ssGetWindowPLine(string prompt)
        {
            SelectionSet sset;
            do
            {
                sset = selectionSetTools.Methods.ssGetSingleLwPolyline(prompt);
            } while (sset != null && sset.GetObjectIds().Length > 0
                && !isWindow(sset.GetObjectIds()[0]));
            return sset;
        }

        public static SelectionSet ssGetDoorLine()
        {
            return ssGetDoorLine("Select door: ");
        }

        /// <summary>
        /// Repeats a single-line pick until the first object carries door xdata or the user
        /// cancels.
        /// </summary>
        public static SelectionSet ssGetDoorLine(string prompt)
        {
            SelectionSet sset;
            do
            {
                sset = selectionSetTools.Methods.ssGetSingleLine(prompt);
            } while (sset != null && sset.GetObjectIds().Length > 0
                && !isDoor(sset.GetObjectIds()[0]));
            return sset;
        }

        public static SelectionSet ssGetDoorPLine()
        {
            return ssGetDoorPLine("Select door: ");
        }

        public static SelectionSet ssGetDoorPLine(string prompt)
        {
            SelectionSet sset;
            do
            {
                // The filter accepts both the POLYLINE and LWPOLYLINE DXF types, so either
                // polyline form can be picked as a door.
                sset = selectionSetTools.Methods.ssGetSingleWithFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "POLYLINE,LWPOLYLINE") }, prompt);
            } while (sset != null && sset.GetObjectIds().Length > 0
                && !isDoor(sset.GetObjectIds()[0]));
            return sset;
        }

        /// <summary>
        /// Moves whichever end of line is nearer to point onto point. A tie moves the end point.
        /// Example: line (0,0)-(10,0) with point (3,1) moves the start.
        /// </summary>
        public static void updateLinePoint(Point3d point, Line line)
        {
            if (point.DistanceTo(line.StartPoint) < point.DistanceTo(line.EndPoint))
            {
                line.StartPoint = point;
            }
            else
            {
                line.EndPoint = point;
            }
        }

        /// <summary>
        /// Replaces one end of line with newPoint. When newPoint lies between the ends, the end to
        /// move is the one on the same side of pointToMeasureFrom as newPoint. Otherwise the nearer
        /// end moves, as in the two-argument overload.
        /// </summary>
        public static void updateLinePoint(Point3d pointToMeasureFrom, Line line, Point3d newPoint)
        {
            if (GeomExt.isBetween(newPoint, line.StartPoint, line.EndPoint))
            {
                Plane plane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
                // The plan angles are compared for exact equality. Example: line (0,0)-(10,0)
                // measured from (5,0) with newPoint (2,0) gives π in both directions, so the start
                // becomes (2,0). With newPoint (8,0) the end moves.
                if (pointToMeasureFrom.GetVectorTo(newPoint).AngleOnPlane(plane)
                == pointToMeasureFrom.GetVectorTo(line.StartPoint).AngleOnPlane(plane))
                {
                    line.StartPoint = newPoint;
                }
                else
                {
                    line.EndPoint = newPoint;
                }
            }
            else
            {
                if (newPoint.DistanceTo(line.StartPoint) < newPoint.DistanceTo(line.EndPoint))
                {
                    line.StartPoint = newPoint;
                }
                else
                {
                    line.EndPoint = newPoint;
                }
            }
        }

        /// <summary>
        /// Accepts the wallWidth label as it is. Other text is accepted when, after
        /// WallForm.removeWallWidthSuffix and trimming, it is non-empty and parses to a positive
        /// distance. On rejection an alert names errorMessage and the method returns false.
        /// </summary>
        public static bool validateValue(string v, string errorMessage)
        {
            if (v != wallWidth)
            {
                v = WallForm.removeWallWidthSuffix(v);
                v = v.Trim();
                if (v.Length > 0 && aCommon.Methods.DistanceStringTo(v) > 0)
                {
                    return true;
                }
            }
            else
            { return true; }
            Application.ShowAlertDialog(string.Format("The {0} is not a valid value.", errorMessage));
            return false;
        }

        /// <summary>
        /// Collects the reals of the wall xdata in order and returns the second one when it is
        /// positive, otherwise -1. The first real is the wall height read by getWallHeight. More
        /// than two reals throws IndexOutOfRangeException.
        /// </summary>
        public static double getDoorHeightFromWallOpeningLine(ObjectId id)
        {
            ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);
            if (rb != null)
            {
                double[] data = new double[2];
                int i = 0;
                ResultBufferEnumerator rbEnumerator = rb.GetEnumerator();
                while (rbEnumerator.MoveNext())
                {
                    TypedValue typedValue = (TypedValue)rbEnumerator.Current;
                    if (typedValue.TypeCode == (int)DxfCode.ExtendedDataReal)
                    {
                        data[i] = Convert.ToDouble(typedValue.Value);
                        i++;
                    }
                }
                if (data != null && data[1] > 0)
                {
                    return data[1];
                }
            }
            return -1;
        }

        /// <summary>
        /// The sill is the third real number. More than three real numbers throws.
        /// </summary>
        public static double getWindowSillHeightFromWallOpeningLine(ObjectId id)
        {
            ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);
            if (rb != null)
            {
                double[] data = new double[3];
                int i = 0;
                ResultBufferEnumerator rbEnumerator = rb.GetEnumerator();
                while (rbEnumerator.MoveNext())
                {
                    TypedValue typedValue = (TypedValue)rbEnumerator.Current;
                    if (typedValue.TypeCode == (int)DxfCode.ExtendedDataReal)
                    {
                        data[i] = Convert.ToDouble(typedValue.Value);
                        i++;
                    }
                }
                // With fewer than three reals, data[2] stays 0, so the method returns -1.
                if (data != null && data[2] > 0)
                {
                    return data[2];
                }
            }
            return -1;
        }

        /// <summary>
        /// Scans the reals with room for three and returns the second one when it is positive,
        /// otherwise -1. More than three reals throws IndexOutOfRangeException.
        /// </summary>
        public static double getWindowHeadHeightFromWallOpeningLine(ObjectId id)
        {
            ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawWallsSoftwareName);
            if (rb != null)
            {
                double[] data = new double[3];
                int i = 0;
                ResultBufferEnumerator rbEnumerator = rb.GetEnumerator();
                while (rbEnumerator.MoveNext())
                {
                    TypedValue typedValue = (TypedValue)rbEnumerator.Current;
                    if (typedValue.TypeCode == (int)DxfCode.ExtendedDataReal)
                    {
                        data[i] = Convert.ToDouble(typedValue.Value);
                        i++;
                    }
                }
                if (data != null && data[1] > 0)
                {
                    return data[1];
                }
            }
            return -1;
        }
        #endregion
    }
}
