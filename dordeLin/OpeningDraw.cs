/*
 * Places a door or window into a wall drawn as two lines in the active AutoCAD drawing.
 * OpeningMethod shows DoorForm or WindowForm, which fill the public static fields below, then
 * picks layers, lets the user select one wall line and finds its partner line through a stored
 * handle. It inserts the matching 2D block at the origin and hands it to an OpeningJig, which
 * moves it until the user accepts or cancels. An accepted reference that lies fully between the
 * two wall lines is exploded into the current space, and both wall lines are cut at its jamb
 * lines, with new segments made for the remainders. The drawing edits for each attempt are made
 * inside one transaction, and DistanceInput.bDistanceInputForm is set true on entry and back to
 * false when the method runs to its end.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.Runtime;

using acadApp = Autodesk.AutoCAD.ApplicationServices.Application;

using Common;
using psCommon;
using dictionaryTools;

using aCommon;
using layerTools;

namespace dordeLin
{
    /// <summary>
    /// Holds the opening settings as public static fields, so the forms and OpeningMethod share one
    /// set of values that keeps its contents between command runs.
    /// </summary>
    class OpeningDraw
    {
        /// <summary>
        /// Door options passed into the DoorClass constructor; doorWidth and doorHeight must both
        /// be above zero or no door is drawn.
        /// </summary>
        public static bool drawDoor = true;
        /// <summary>
        /// openingWidth is recomputed on each placement: for doors it is the door width, doubled
        /// for double doors, plus two jamb widths when jambs are drawn; for windows it is
        /// windowWidth.
        /// </summary>
        public static double openingWidth = 0, doorWidth = 0, doorHeight = 0;
        /// <summary>
        /// Opening angle text kept with the door settings; OpeningMethod does not read it.
        /// </summary>
        public static string doorOpenAngle = "090";
        public static bool drawDoubleDoors = true;
        /// <summary>
        /// Preset door heights held as static arrays; OpeningMethod does not read them.
        /// </summary>
        public static double[] defaultDoorHeigths = new double[6] { 80, 82, 84, 86, 88, 90 };
        /// <summary>
        /// Preset door widths; OpeningMethod does not read this array.
        /// </summary>
        public static double[] defaultDoorWidths = new double[14] { 36, 48, 46, 44, 42, 40, 38, 34, 32, 30, 28, 26, 24, 22 };
        /// <summary>
        /// The DoorClass built on the last door placement; it supplies the 2D block name that must
        /// already exist in the block table.
        /// </summary>
        public static DoorClass newDoor;

        /// <summary>
        /// Window options; windowHeader, windowWidth and windowHeight must all be above zero before
        /// a window is drawn.
        /// </summary>
        public static double windowHeader = 0, windowWidth = 0, windowHeight = 0;
        /// <summary>
        /// When true, windowPanes is forced to 1 before the WindowClass is built, so any pane count
        /// from the form is overridden.
        /// </summary>
        public static bool windowOnePane = true;
        /// <summary>
        /// Pane count passed to WindowClass through Convert.ToByte.
        /// </summary>
        public static int windowPanes = 0;
        /// <summary>
        /// Preset window header, height, width and pane values held as static arrays; OpeningMethod
        /// reads none of them.
        /// </summary>
        public static double[] defaultWindowHeaders = new double[7] { 80, 82, 84, 86, 88, 90, 92 };
        public static double[] defaultWindowHeigths = new double[24] { 68, 66, 64, 62, 60, 58, 56, 54, 52, 50, 48, 46, 44, 42, 40, 38, 36, 34, 32, 30, 28, 26, 24, 22 };
        public static double[] defaultWindowWidths = new double[11] { 36, 144, 132, 120, 108, 96, 84, 72, 60, 48, 24 };
        public static int[] defaultWindowPanes = new int[5] { 2, 3, 4, 5, 6 };
        /// <summary>
        /// The WindowClass built on the last window placement, used the same way as newDoor.
        /// </summary>
        public static WindowClass newWindow;

        /// <summary>
        /// Jamb options shared by doors and windows; jambWidth adds twice to a door's openingWidth
        /// when drawJambs is true.
        /// </summary>
        public static bool drawJambs = true;
        /// <summary>
        /// A jambDepth of int.MaxValue is taken as a marker and replaced with the measured wall
        /// width before the opening object is built.
        /// </summary>
        public static double jambWidth = 0, jambDepth = 0;

        /// <summary>
        /// Layers looked up again on every run; each falls back to the current layer (CLAYER) when
        /// its lookup returns null.
        /// </summary>
        public static LayerTableRecord doorLayer = null, doorJambsLayer = null;
        public static LayerTableRecord windowLayer = null, windowJambsLayer = null, windowGlasssLayer = null, windowSillsLayer = null;


        /// <summary>
        /// Entry point for the door and window commands; openingType is compared after ToLower, so
        /// "Door" and "DOOR" also match, while any other text shows no form and fails the validity
        /// test, so nothing is drawn.
        /// </summary>
        public static void OpeningMethod(string openingType)

        {
            // The drawing, its database and its editor all come from the document active when the
            // command starts.
            Document acDoc = acadApp.DocumentManager.MdiActiveDocument;
            Database acCurDb = acDoc.Database;
            Editor ed = acDoc.Editor;

            // Set the insertion distance of the opening on the wall to TRUE.
            // This enables the use of angles as values passed from the DistanceInput form.
            DistanceInput.bDistanceInputForm = true;

            // INPUT VALUES VIA OPENING FORM.

            // IF DOOR
            if (openingType.ToLower() == "door")
            {
                // The form writes doorWidth, doorHeight and the related fields into the statics.
                acadApp.ShowModalDialog(new DoorForm());
            }

            // IF WINDOW
            else if (openingType.ToLower() == "window")
            {
                // Like DoorForm, the window form leaves its results in the static window fields
                // that the test below checks.
                acadApp.ShowModalDialog(new WindowForm());
            }


            // PROCESS - IF INPUT VALUES ARE APPROPRIATE, CREATE DOOR OR WINDOW.
            if ((openingType.ToLower() == "door" && doorWidth > 0 && doorHeight > 0) ||
                (openingType.ToLower() == "window" && windowHeader > 0 && windowWidth > 0 && windowHeight > 0))
            {

                // Layers.
                if (openingType.ToLower() == "door")
                {
                    // doorLayer
                    doorLayer = layers.doorLayer();
                    // If the door layer helper returns null, the layer named by CLAYER is used
                    // instead, so every layer field is set before the objects are built.
                    if (doorLayer == null) { doorLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }

                    // doorJambsLayer
                    doorJambsLayer = layers.doorJambsLayer();
                    if (doorJambsLayer == null) { doorJambsLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }
                }
                else if (openingType.ToLower() == "window")
                {
                    // windowLayer
                    windowLayer = layers.windowLayer();
                    // The four window layers use the same fallback to the current layer.
                    if (windowLayer == null) { windowLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }

                    // windowJambsLayer
                    windowJambsLayer = layers.windowJambsLayer();
                    if (windowJambsLayer == null) { windowJambsLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }

                    // windowGlasssLayer
                    windowGlasssLayer = layers.windowGlassLayer();
                    if (windowGlasssLayer == null) { windowGlasssLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }

                    // windowSillsLayer
                    windowSillsLayer = layers.windowSillLayer();
                    if (windowSillsLayer == null) { windowSillsLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }
                }

                // Wall layer.
                LayerTableRecord wallLayer = layers.wallLayer();
                // The wall layer is resolved for doors and windows alike and goes into both object
                // constructors.
                if (wallLayer == null) { wallLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer()); }



                // INITIAL VALUES FOR DRAWING & JIGGING..

                Point3d ptInput = Point3d.Origin;
                // ptInput stays at the origin until the jig finishes, so the perpendicular probe
                // further down is built around the origin; it is reassigned from the block
                // position only after the jig is accepted.
                Point3d ptNextInput = Point3d.Origin;
                // Receives the intersection of the perpendicular probe with the wall line, or
                // ptInput when there is none.
                Point3d ptClosestPointOnLine = Point3d.Origin;

                // set the angle variables in Methods.cs
                Methods.setAngles();


                // SELECT SINGLE WALL LINE
                SelectionSet ss = Methods.ssGetWallLine();
                // A null selection set ends the command with nothing drawn.
                if (ss != null)
                {

                    // Only the first selected object is used as the wall line.
                    ObjectId wallLineID = ss.GetObjectIds()[0];

                    bool tryAgain = false;
                    // Repeats the whole placement while tryAgain is true; it becomes true only
                    // when Methods.errorOtherWallNotFound returns true for parallel lines that
                    // fail the width or angle test.
                    do
                    {
                        // Placeholder lines that are replaced by the database objects opened
                        // inside the transaction.
                        Line wallLine = new Line();
                        Line otherWallLine = new Line();

                        // GET THE "OTHER WALL LINE 'CLOSE' TO THE SELECT WALL LINE.
                        ObjectId otherWallLineID = aCommon.Methods.objectIDFromHandle(acCurDb,
                            Methods.getOtherWallLineHandle(wallLineID));

                        // A null id means no partner line was found from the stored handle; the
                        // body is skipped, tryAgain stays false and the loop ends.
                        if (!otherWallLineID.IsNull)
                        {

                            // OPEN WALL WHILE TRANSACTING
                            using (Transaction tr = acDoc.TransactionManager.StartTransaction())
                            {

                                // GET THE LINES.
                                wallLine = (Line)tr.GetObject(wallLineID, OpenMode.ForRead);
                                // Both lines are opened for read; they are upgraded to write only
                                // at the point where their end points are moved.
                                otherWallLine = (Line)tr.GetObject(otherWallLineID, OpenMode.ForRead);


                                // IF DATA PASSED FROM FORM TO OPENING VARIABLES IS VALID...
                                if ((doorWidth > 0 && doorHeight > 0) ||
                                    (windowHeader > 0 && windowWidth > 0 && windowHeight > 0))
                                {


                                    // WALL LINES NEED TO HAVE A LENGTH > 0 AND HAVE A HEIGHT DIFFERENCE OF 0.
                                    if (wallLine.Length > 0 && otherWallLine.Length > 0)
                                    {
                                        // Both lines must share Z at their start points and at
                                        // their end points, and the next test also requires the
                                        // selected line to be level, so the opening block and its
                                        // jambs sit in a single horizontal plane.
                                        if (wallLine.StartPoint.Z == otherWallLine.StartPoint.Z &&
                                            wallLine.EndPoint.Z == otherWallLine.EndPoint.Z)
                                        {
                                            if (wallLine.StartPoint.Z == wallLine.EndPoint.Z)
                                            {
                                                // at this point, the wall lines are at the same height

                                                double wallWidth = Methods.getWallWidth(wallLine, otherWallLine);
                                                // angleBetweenWallLines is handed to the jig as its
                                                // starting rotation; the conversion call on the next
                                                // line does not change the variable.
                                                double angleBetweenWallLines = Methods.getAngleBetweenWallLines(wallLine, otherWallLine);
                                                Angles.Degrees_Radians_Conversion(angleBetweenWallLines, true);
                                                // GET THE ANGLE BETWEEN THE WALL LINES. (angleBetweenWallLines)
                                                // IT SHOULD BE THE SAME AS openingRotationAngle.
                                                // openingRotationAngle CAN BE CHANGED BY THE USER DURING JIGGING.


                                                if (openingType.ToLower() == "door")
                                                {
                                                    if (drawJambs)
                                                    {
                                                        // Example: doorWidth 36, drawDoubleDoors true,
                                                        // jambWidth 1.5 gives 36*2 + 1.5*2 = 75.
                                                        openingWidth =
                                                            (drawDoubleDoors ? doorWidth * 2 : doorWidth) + (jambWidth * 2);
                                                    }
                                                    else
                                                    {
                                                        openingWidth =
                                                            (drawDoubleDoors ? doorWidth * 2 : doorWidth);
                                                    }
                                                }
                                                else if (openingType.ToLower() == "window")
                                                {
                                                    // Window width is taken as the full opening, with no
                                                    // jamb allowance added.
                                                    openingWidth = windowWidth;
                                                }



                                                // Corner offsets of the opening footprint relative
                                                // to the insertion point, passed to the jig: it
                                                // extends openingWidth along -X and wallWidth along
                                                // -Y. Example: openingWidth 36, wallWidth 6 gives
                                                // (0,0), (-36,0), (-36,-6) and (0,-6).
                                                Vector3d[] originalDirectionsArr = new Vector3d[4];
                                                originalDirectionsArr[0] = new Vector3d(0, 0, 0);
                                                // directionsArr is based upon the xplacement of the insertion point
                                                // and the exsiting point of the wall.
                                                originalDirectionsArr[1] = new Vector3d(-(openingWidth), 0, 0);
                                                originalDirectionsArr[2] = new Vector3d(-(openingWidth), -(wallWidth), 0);
                                                originalDirectionsArr[3] = new Vector3d(0, -(wallWidth), 0);





                                                // Degree versions of both line angles, with
                                                // Degrees_Radians_Conversion(x, true) turning
                                                // radians into degrees.
                                                double wallAngle = Angles.Degrees_Radians_Conversion(wallLine.Angle, true);
                                                double otherWallAngle = Angles.Degrees_Radians_Conversion(otherWallLine.Angle, true);


                                                // THE ENDPOINT NEEDS TO BE PROJECTED OUT AT LEAST +1" BECAUSE
                                                // THE START OR END POINT CAN BE THE SAME AS THE ENDPOINT OF THE WALL!
                                                // FACTORS vPoint2090 & vPoint270180 PROJECT OUT A POINT TO USE
                                                // AS THE "OTHER" END OF A VERY SMALL WINDOW RECTANGLE

                                                //  POINTS FOR wallLine END
                                                if (wallWidth > 0 && aCommon.Comparer.Equals(wallLine.Angle, otherWallLine.Angle))
                                                {
                                                    // The probe reaches three wall widths to each side
                                                    // of ptInput; for a 6-unit wall that is 18 each way,
                                                    // a 36-unit segment across the wall line.
                                                    double vfactorLen1 = (wallWidth * 3);
                                                    // Degrees_Radians_Conversion(90) gives 90 degrees in
                                                    // radians, since it is added to the radian
                                                    // Line.Angle; this is the direction perpendicular to
                                                    // the wall.
                                                    double radiansWallLineAngle090 = otherWallLine.Angle + Angles.Degrees_Radians_Conversion(90);
                                                    double degreesWallLineAngle090 = Angles.Degrees_Radians_Conversion(radiansWallLineAngle090, true);

                                                    // Wraps the degree value back under 360, for example
                                                    // 300 + 90 = 390 becomes 30.
                                                    if (degreesWallLineAngle090 > 360) { degreesWallLineAngle090 = degreesWallLineAngle090 - 360; }
                                                    // The opposite perpendicular, a three-quarter turn
                                                    // from the other wall line's angle.
                                                    double radiansWallLineAngle270 = otherWallLine.Angle + Angles.Degrees_Radians_Conversion(270);
                                                    double degreesWallLineAngle270 = Angles.Degrees_Radians_Conversion(radiansWallLineAngle270, true);

                                                    if (degreesWallLineAngle270 > 360) { degreesWallLineAngle270 = degreesWallLineAngle270 - 360; }

                                                    // The two probe ends lie on opposite sides of
                                                    // ptInput, so the segment between them crosses the
                                                    // wall line when the point lies beside it.
                                                    Point3d pt2090 = GeomExt.Polar(ptInput, radiansWallLineAngle090, vfactorLen1);
                                                    Point3d pt270180 = GeomExt.Polar(ptInput, radiansWallLineAngle270, vfactorLen1);



                                                    // Intersects the wall line with the perpendicular
                                                    // probe; the result is checked for null and for an
                                                    // empty array before use.
                                                    Point3d[] intersect = aCommon.Methods.inters(
                                                        wallLine.StartPoint, wallLine.EndPoint, pt2090, pt270180, false);


                                                    if (intersect != null && intersect.Length != 0)
                                                    {
                                                        // The first intersection point is taken as the
                                                        // nearest point on the wall line.
                                                        ptClosestPointOnLine = intersect[0];
                                                    }
                                                    else
                                                    {
                                                        // Without an intersection the input point itself is
                                                        // used.
                                                        ptClosestPointOnLine = ptInput;
                                                    }




                                                    // the last entity before the door or window is inserted.
                                                    ObjectId acBlkRefEntLastBeforeDorW = Autodesk.AutoCAD.Internal.Utils.EntLast();



                                                    // The block table is opened for write, though here
                                                    // it is only queried by name.
                                                    BlockTable acBlkTbl = (BlockTable)tr.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite);

                                                    // For windows, the one-pane flag forces windowPanes
                                                    // to 1 before the WindowClass is built.
                                                    if (openingType.ToLower() == "window")
                                                    {
                                                        if (windowOnePane)
                                                        {
                                                            windowPanes = 1;
                                                        }

                                                    }

                                                    // The wall height used for the opening and for the
                                                    // extended data on the new wall segments comes from
                                                    // both line ids.
                                                    double wallHeight0 = Methods.resolveWallHeightDifferences(wallLineID, otherWallLineID);

                                                    // The int.MaxValue marker is replaced with the
                                                    // measured wall width, so jamb depth follows the
                                                    // wall thickness; the replaced value stays in the
                                                    // static field for later calls.
                                                    if (jambDepth == int.MaxValue)
                                                    {
                                                        jambDepth = wallWidth;
                                                    }


                                                    // Builds the DoorClass only to get the 2D block
                                                    // name; the definition must already be in the block
                                                    // table.
                                                    if (openingType.ToLower() == "door")
                                                    {
                                                        // Create a DoorClass object.
                                                        newDoor = new DoorClass(
                                                            wallHeight0,
                                                            wallWidth,
                                                            drawDoor,
                                                            doorHeight,
                                                            doorWidth,
                                                            drawDoubleDoors,
                                                            drawJambs,
                                                            jambWidth,
                                                            jambDepth,
                                                            doorLayer,
                                                            doorJambsLayer,
                                                            wallLayer);

                                                        // Test if the door definition exists.
                                                        if (!acBlkTbl.Has(newDoor.getBlockName2d()))
                                                        {
                                                            // It would be a very rare condition
                                                            // for this message to be written.
                                                            ed.WriteMessage("\nBlock not found.");
                                                            // Returning here leaves the transaction uncommitted,
                                                            // so its dispose aborts it, and the DistanceInput
                                                            // flag is not reset on this path.
                                                            return;
                                                        }

                                                    }
                                                    else if (openingType.ToLower() == "window")
                                                    {
                                                        // Create a WindowClass object.
                                                        newWindow = new WindowClass(
                                                            wallHeight0,
                                                            wallWidth,
                                                            windowHeader,
                                                            windowHeight,
                                                            openingWidth,
                                                            Convert.ToByte(windowPanes),
                                                            drawJambs,
                                                            jambWidth,
                                                            jambDepth,
                                                            windowLayer,
                                                            windowJambsLayer,
                                                            windowGlasssLayer,
                                                            windowSillsLayer,
                                                            wallLayer);

                                                        // Test if the window definition exists.
                                                        if (!acBlkTbl.Has(newWindow.getBlockName2d()))
                                                        {
                                                            // It would be a very rare condition
                                                            // for this message to be written.
                                                            ed.WriteMessage("\nBlock not found.");
                                                            // Same early exit as for a missing door block.
                                                            return;
                                                        }

                                                    }


                                                    // get the CurrentSpaceId
                                                    BlockTableRecord acBlkTblRec = (BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);




                                                    // The definition record of the 2D block chosen by
                                                    // opening type.
                                                    BlockTableRecord acBlkTblRecBlockReferenceDListDorW;


                                                    if (openingType.ToLower() == "door")
                                                    {
                                                        // The block table is indexed by the name already
                                                        // confirmed by the Has check above.
                                                        acBlkTblRecBlockReferenceDListDorW = (BlockTableRecord)tr.GetObject(acBlkTbl[newDoor.getBlockName2d()], OpenMode.ForRead);
                                                    }

                                                    else
                                                    {
                                                        // This branch serves windows, since openingType was
                                                        // limited to door or window earlier.
                                                        acBlkTblRecBlockReferenceDListDorW = (BlockTableRecord)tr.GetObject(acBlkTbl[newWindow.getBlockName2d()], OpenMode.ForRead);
                                                    }

                                                    Point3d ptBlockReferenceD000 = new Point3d();
                                                    // The reference starts at the origin; the jig moves
                                                    // it to its final position and rotation.
                                                    BlockReference acBlkRefBase = new BlockReference(ptBlockReferenceD000, acBlkTblRecBlockReferenceDListDorW.ObjectId);

                                                    // The starting rotation matches the selected wall
                                                    // line, in radians.
                                                    acBlkRefBase.Rotation = wallLine.Angle;

                                                    // add block reference to database.
                                                    acBlkTblRec.AppendEntity(acBlkRefBase);

                                                    // add block reference to transaction.
                                                    tr.AddNewlyCreatedDBObject(acBlkRefBase, true);





                                                    // ORTHOMODE is saved before the jig runs and written
                                                    // back after Cleanup, so whatever the jig sets does
                                                    // not outlive the command.
                                                    int orthoModeValue = SysVarsGet.getOrthoMode();


                                                    // The final argument tells the jig whether a door or
                                                    // a window is being placed.
                                                    OpeningJig openingJig = new OpeningJig(
                                                        acDoc, acBlkRefBase, openingWidth, wallWidth, angleBetweenWallLines,
                                                        wallLine, otherWallLine, originalDirectionsArr, openingType.ToLower() == "door" ? true : false);


                                                    PromptStatus resJig;
                                                    do
                                                    {
                                                        // A keyword answer reruns the jig, so only OK,
                                                        // Cancel or another non-keyword status leaves the
                                                        // loop.
                                                        resJig = openingJig.Run();

                                                    } while (resJig == PromptStatus.Keyword);



                                                    #region JigLoop Keyword

                                                    // The jig was not accepted.
                                                    if (resJig != PromptStatus.OK)
                                                    {
                                                        // A non-OK result (Cancel, or Enter with no point)
                                                        // erases the reference here, and only an accepted
                                                        // jig goes on to cut the wall below.
                                                        acBlkRefBase.Erase();
                                                    }

                                                    #endregion JigLoop Keyword


                                                    // Cleanup runs whether the jig was accepted or not,
                                                    // before ORTHOMODE is restored.
                                                    openingJig.Cleanup();

                                                    SysVarsSet.setOrthoMode(orthoModeValue);




                                                    // CUT LINES & CREATE NEW WALLS - ALIGNED AT 90 degrees.................
                                                    // Only when the jig was accepted (PromptStatus.OK)
                                                    if (resJig == PromptStatus.OK)
                                                    {

                                                        // USE THIS TO ADD A FIRST AND SECOND NEW SEGMENTED WALL AFTER THE OPENING HAS BEEN INSERTED.
                                                        ptInput = acBlkRefBase.Position;
                                                        // The footprint corners are rebuilt from the final
                                                        // position and rotation. Example: position (10,0),
                                                        // rotation 0, openingWidth 36, wallWidth 6 and
                                                        // rad090 a quarter turn give (46,0), (46,6) and
                                                        // (10,6).
                                                        double ptInputRotation = acBlkRefBase.Rotation;

                                                        // ptNextInput1 is the far end of the opening along
                                                        // the wall line.
                                                        Point3d ptNextInput1 = GeomExt.Polar(ptInput, ptInputRotation, openingWidth);
                                                        // ptNextInput2 and ptNextInput3 are the two near
                                                        // corners shifted across the wall by rad090 and
                                                        // wallWidth.
                                                        Point3d ptNextInput2 = GeomExt.Polar(ptNextInput1, ptInputRotation + Methods.rad090, wallWidth);
                                                        Point3d ptNextInput3 = GeomExt.Polar(ptInput, ptInputRotation + Methods.rad090, wallWidth);




                                                        // IF THE DOOR OR WINDOW HAS BEEN INSERTED INSIDE THE WALL,
                                                        // DELETE THE ORIGINAL DOOR BLOCK REFERENCE
                                                        if (GeomExt.isBetween(ptInput, wallLine.StartPoint, wallLine.EndPoint) &&
                                                            GeomExt.isBetween(ptNextInput1, wallLine.StartPoint, wallLine.EndPoint) &&
                                                            GeomExt.isBetween(ptNextInput2, otherWallLine.StartPoint, otherWallLine.EndPoint) &&
                                                            GeomExt.isBetween(ptNextInput3, otherWallLine.StartPoint, otherWallLine.EndPoint)
                                                            ||
                                                            GeomExt.isBetween(ptInput, otherWallLine.StartPoint, otherWallLine.EndPoint) &&
                                                            GeomExt.isBetween(ptNextInput1, otherWallLine.StartPoint, otherWallLine.EndPoint) &&
                                                            GeomExt.isBetween(ptNextInput2, wallLine.StartPoint, wallLine.EndPoint) &&
                                                            GeomExt.isBetween(ptNextInput3, wallLine.StartPoint, wallLine.EndPoint))
                                                        {
                                                            // Exploding adds the block's parts to the current
                                                            // space as separate entities; the reference is then
                                                            // erased and the pieces stay.
                                                            acBlkRefBase.ExplodeToOwnerSpace();
                                                            // the door block reference has no more real use
                                                            // because of using BlockReference.ExplodeToOwnerSpace()
                                                            acBlkRefBase.Erase();


                                                            // Stays false until the scan reaches the entity
                                                            // marked before insertion, so earlier entities are
                                                            // skipped.
                                                            bool trimLinesOn = false;
                                                            // COLLECT THE JAMB LINES AND REMOVE HIDDEN DOOR POLYLINES
                                                            Line line1 = null;
                                                            Line line2 = null;
                                                            // Walks every entity in the current space in
                                                            // database order.
                                                            foreach (ObjectId objID in acBlkTblRec)
                                                            {
                                                                // EXPLODED ENTITIES ARE CREATED AFTER acBlkRefEntLastBeforeDorW;
                                                                if (trimLinesOn == false && objID == acBlkRefEntLastBeforeDorW)
                                                                {
                                                                    // The switch turns on at the marked entity itself,
                                                                    // so it is checked as well as every entity after it.
                                                                    trimLinesOn = true;
                                                                }
                                                                if (trimLinesOn == true)
                                                                {
                                                                    // DXF class name of the entity being checked.
                                                                    String strObjClassName = objID.ObjectClass.DxfName;


                                                                    // Jamb lines are collected by these Methods tests;
                                                                    // the first match goes to line1 and each later match
                                                                    // replaces line2.
                                                                    if (Methods.isWallOpeningJamb(objID) || Methods.isWallWindowJamb(objID))
                                                                    {
                                                                        if (line1 == null)
                                                                        {
                                                                            // line1 is set once and not replaced.
                                                                            line1 = (Line)tr.GetObject(objID, OpenMode.ForRead);
                                                                        }
                                                                        else
                                                                        {
                                                                            line2 = (Line)tr.GetObject(objID, OpenMode.ForRead);
                                                                        }
                                                                    }

                                                                    else if (Methods.isDoorLL(objID) || Methods.isDoorLR(objID) || Methods.isDoorUL(objID) || Methods.isDoorUR(objID))
                                                                    {
                                                                        // Door quarter polylines from the explosion are
                                                                        // opened for write so that invisible ones can be
                                                                        // erased.
                                                                        Polyline2d pline = (Polyline2d)tr.GetObject(objID, OpenMode.ForWrite);

                                                                        if (!pline.Visible)
                                                                        {
                                                                            // Only polylines whose Visible flag is false are
                                                                            // erased; visible door parts stay.
                                                                            pline.Erase();
                                                                        }
                                                                    }




                                                                }
                                                            }

                                                            // Both jamb lines are needed to cut the walls; with
                                                            // fewer, the exploded opening stays but the wall
                                                            // lines are left whole.
                                                            if (line1 != null && line2 != null)
                                                            {

                                                                // Points are projected to the world XY plane, so the
                                                                // direction and distance tests ignore Z.
                                                                Plane plane = new Plane(new Point3d(0, 0, 0), new Vector3d(0, 0, 1));
                                                                Point2d wallLinePoint1 = wallLine.StartPoint.Convert2d(plane);
                                                                Point2d otherWallLinePoint1 = otherWallLine.StartPoint.Convert2d(plane);
                                                                Point2d line1Point1 = line1.StartPoint.Convert2d(plane);
                                                                Point2d line1Point2 = line1.EndPoint.Convert2d(plane);
                                                                Point2d line2Point1 = line2.StartPoint.Convert2d(plane);
                                                                Point2d line2Point2 = line2.EndPoint.Convert2d(plane);



                                                                // Receives the remainder of the wall line beyond the
                                                                // opening, if it is cut.
                                                                Line newOpeningJambLine = null;



                                                                // CHANGE THE CURRENT WALL LINE ENDPOINT - START
                                                                wallLine.UpgradeOpen();
                                                                // line1['S] lies in the direction of wallLine
                                                                if (aCommon.Comparer.Equals(wallLinePoint1.GetVectorTo(line1Point1).Angle, wallLine.Angle))
                                                                {
                                                                    // wallLine['S] and line1['S] distance is closer than wallLine['S] and line2['S] distance.
                                                                    if (wallLinePoint1.GetDistanceTo(line1Point1) < wallLinePoint1.GetDistanceTo(line2Point1))
                                                                    {
                                                                        // The new line is built from the old EndPoint before
                                                                        // it is changed on the next line; swapping them
                                                                        // would make a zero-length remainder. Example: wall
                                                                        // (0,0)-(100,0), jambs at x 40 and 76, line1 nearer:
                                                                        // the wall ends at (40,0) and a new line runs
                                                                        // (76,0)-(100,0).
                                                                        newOpeningJambLine = new Line(line2.StartPoint, wallLine.EndPoint);
                                                                        wallLine.EndPoint = line1.StartPoint;
                                                                    }
                                                                    else if (wallLinePoint1.GetDistanceTo(line2Point1) < wallLinePoint1.GetDistanceTo(line1Point1))
                                                                    {

                                                                        // Mirror case where line2 is the nearer jamb; equal
                                                                        // distances match neither branch, so the wall is
                                                                        // left uncut.
                                                                        newOpeningJambLine = new Line(line1.StartPoint, wallLine.EndPoint);
                                                                        wallLine.EndPoint = line2.StartPoint;
                                                                    }
                                                                }
                                                                // line1['E] lies in the direction of wallLine
                                                                else if (
                                                                    aCommon.Comparer.Equals(wallLinePoint1.GetVectorTo(line1Point2).Angle, wallLine.Angle))
                                                                {
                                                                    // wallLine['S] and line1['E] distance is closer than wallLine['S] and line2['E] distance.
                                                                    if (wallLinePoint1.GetDistanceTo(line1Point2) < wallLinePoint1.GetDistanceTo(line2Point2))
                                                                    {
                                                                        // Same cut using the jamb end points when their
                                                                        // ends, not their starts, lie along the wall
                                                                        // direction.
                                                                        newOpeningJambLine = new Line(line2.EndPoint, wallLine.EndPoint);
                                                                        wallLine.EndPoint = line1.EndPoint;
                                                                    }
                                                                    else if (wallLinePoint1.GetDistanceTo(line2Point2) < wallLinePoint1.GetDistanceTo(line1Point2))
                                                                    {
                                                                        // End-point variant with line2 nearer to the wall
                                                                        // start.
                                                                        newOpeningJambLine = new Line(line1.EndPoint, wallLine.EndPoint);
                                                                        wallLine.EndPoint = line2.EndPoint;
                                                                    }
                                                                }
                                                                // FOR A NEW JAMB LINE, WE NEED TO CHECK FOR NULL.
                                                                // A NULL MEANS THAT NO DIFFERENCE WHATSOEVER IN
                                                                // wallLine[S or E] POINTS AND linex[S or E] POINTS.
                                                                if (newOpeningJambLine != null)
                                                                {
                                                                    // The remainder keeps the layer of the wall line it
                                                                    // was cut from, not the wallLayer resolved earlier.
                                                                    newOpeningJambLine.Layer = wallLine.Layer;
                                                                    acBlkTblRec.AppendEntity(newOpeningJambLine);
                                                                    tr.AddNewlyCreatedDBObject(newOpeningJambLine, true);
                                                                }
                                                                // CHANGE THE CURRENT WALL LINE ENDPOINT - END

                                                                // CHANGE THE OTHER WALL LINE ENDPOINT - START
                                                                Line newOtherOpeningJambLine = null;
                                                                // The other wall line is cut the same way, but the
                                                                // direction test uses line2 rather than line1.
                                                                otherWallLine.UpgradeOpen();
                                                                // line2['S] lies in the direction of otherWallLine
                                                                if (aCommon.Comparer.Equals(otherWallLinePoint1.GetVectorTo(line2Point1).Angle, otherWallLine.Angle))
                                                                {
                                                                    // otherWallLine['S] and line1['S] distance is closer than otherWallLine['S] and line2['S] distance.
                                                                    if (otherWallLinePoint1.GetDistanceTo(line1Point1) < otherWallLinePoint1.GetDistanceTo(line2Point1))
                                                                    {
                                                                        // The other wall's end point is captured before it
                                                                        // is moved, as for the selected wall.
                                                                        newOtherOpeningJambLine = new Line(line2.StartPoint, otherWallLine.EndPoint);
                                                                        otherWallLine.EndPoint = line1.StartPoint;
                                                                    }
                                                                    else if (otherWallLinePoint1.GetDistanceTo(line2Point1) < otherWallLinePoint1.GetDistanceTo(line1Point1))
                                                                    {
                                                                        // Other-wall variant with line2's start nearer.
                                                                        newOtherOpeningJambLine = new Line(line1.StartPoint, otherWallLine.EndPoint);
                                                                        otherWallLine.EndPoint = line2.StartPoint;
                                                                    }
                                                                }
                                                                // line2['E] lies in the direction of otherWallLine
                                                                else if (
                                                                    aCommon.Comparer.Equals(otherWallLinePoint1.GetVectorTo(line2Point2).Angle, otherWallLine.Angle))
                                                                {
                                                                    // otherWallLine['S] and line1['E] distance is closer than otherWallLine['S] and line2['E] distance.
                                                                    if (otherWallLinePoint1.GetDistanceTo(line1Point2) < otherWallLinePoint1.GetDistanceTo(line2Point2))
                                                                    {
                                                                        // Other-wall variant using jamb end points.
                                                                        newOtherOpeningJambLine = new Line(line2.EndPoint, otherWallLine.EndPoint);
                                                                        otherWallLine.EndPoint = line1.EndPoint;
                                                                    }
                                                                    else if (otherWallLinePoint1.GetDistanceTo(line2Point2) < otherWallLinePoint1.GetDistanceTo(line1Point2))
                                                                    {
                                                                        // Other-wall variant with line2's end nearer.
                                                                        newOtherOpeningJambLine = new Line(line1.EndPoint, otherWallLine.EndPoint);
                                                                        otherWallLine.EndPoint = line2.EndPoint;
                                                                    }
                                                                }
                                                                // The other remainder also keeps its source line's
                                                                // layer.
                                                                if (newOtherOpeningJambLine != null)
                                                                {
                                                                    newOtherOpeningJambLine.Layer = otherWallLine.Layer;
                                                                    acBlkTblRec.AppendEntity(newOtherOpeningJambLine);
                                                                    tr.AddNewlyCreatedDBObject(newOtherOpeningJambLine, true);
                                                                }
                                                                // CHANGE THE OTHER WALL LINE ENDPOINT - END




                                                                // LINK THE SEGMENTED WALL LINES
                                                                if (newOpeningJambLine != null && newOtherOpeningJambLine != null)
                                                                {
                                                                    // Only when both walls were cut are the two new
                                                                    // segments linked; the two calls pass the pair in
                                                                    // both orders, each with one segment's handle and
                                                                    // the other's ObjectId, plus wallHeight0 and
                                                                    // Wall2.xDataWallSeg.
                                                                    Wall2.applyWallXData(Wall2.xDataWallSeg, newOpeningJambLine.Handle.ToString(), wallHeight0, newOtherOpeningJambLine.ObjectId);
                                                                    Wall2.applyWallXData(Wall2.xDataWallSeg, newOtherOpeningJambLine.Handle.ToString(), wallHeight0, newOpeningJambLine.ObjectId);
                                                                }
                                                            }
                                                        }
                                                        else
                                                        {
                                                            // An opening not fully between the wall lines is
                                                            // erased and the user is told it must be inside the
                                                            // wall.
                                                            acBlkRefBase.Erase();
                                                            aCommon.Methods.pln(string.Format("\nThe {0} cannot be inserted outside of the wall.", openingType.ToLower()));
                                                        }
                                                    }

                                                    else if (!acBlkRefBase.IsErased)
                                                    {
                                                        // A rejected jig already erased the reference above;
                                                        // the IsErased check keeps it from being erased a
                                                        // second time.
                                                        acBlkRefBase.Erase();
                                                    }

                                                    // Reaching this point ends the outer loop, whether
                                                    // or not the opening was placed.
                                                    tryAgain = false;
                                                }
                                                else
                                                {
                                                    // Parallel lines that fail the width or equal-angle
                                                    // test go to the error handler, whose result decides
                                                    // whether to try again.
                                                    tryAgain = Methods.errorOtherWallNotFound(wallLineID);
                                                }
                                            }
                                        }
                                    }
                                }

                                // Commit the changes if and only if the transaction
                                // completed successfully.
                                tr.Commit();
                            }
                        }

                    } while (tryAgain);

                }

            }



            // Set the insertion distance of the opening on the wall to FALSE.
            // This disables the use of angles as values passed from the DistanceInput form.
            DistanceInput.bDistanceInputForm = false;
        }


    }
}
