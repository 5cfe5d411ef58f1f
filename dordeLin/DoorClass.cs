/*
 * Builds an AutoCAD block definition for a door opening in plan: optional door leaves drawn as
 * polylines with swing arcs, optional jambs, and two wall-end lines that bound the opening. All
 * settings live in static properties, so each constructor resets them with setDefaults, overrides
 * some from its arguments, then calls makeDoor. makeDoor names a new block record and makeDoor2d
 * fills it inside one transaction, reading the shared statics through the point helper methods.
 * Each entity gets extended data under the software name so later code can tell leaves, jambs and
 * opening lines apart.
 */
using aCommon;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using dictionaryTools;
using Common;

namespace dordeLin
{
    /// <summary>
    /// Constructing an instance is what creates the block; the object keeps no state of its own,
    /// and getBlockName2d reads the static name left by the most recent construction.
    /// </summary>
    public class DoorClass
    {
        public enum InsideWallJustification
        {
            Inset,
            Center,
            Offset,
        }

        public static Point3dCollection cornerPoints { get; set; }
        /// <summary>
        /// Base point of the whole opening; every leaf, jamb and opening line is offset from it.
        /// setDefaults resets it to Point3d.Origin on every construction before drawing, so a value
        /// set beforehand is not used and the block is always built around the origin.
        /// </summary>
        public static Point3d startPoint { get; set; }
        /// <summary>
        /// wallHeight and doorHeight are used here only as values written into the opening lines'
        /// wall extended data.
        /// </summary>
        private static double wallHeight { get; set; }
        private static bool drawDoor { get; set; }
        private static double doorHeight { get; set; }
        private static double doorSize { get; set; }
        private static double doorWidth { get; set; }
        private static bool drawDoubleDoors { get; set; }
        private static bool jambsOnOff { get; set; }
        private static double jambWidth { get; set; }
        private static double jambDepth { get; set; }
        private static LayerTableRecord doorLayer { get; set; }
        private static LayerTableRecord doorJambLayer { get; set; }
        private static LayerTableRecord wallLayer { get; set; }

        /// <summary>
        /// Tags written as the second extended-data string on each leaf polyline and jamb,
        /// identifying which of the four leaves or which jamb an entity is.
        /// </summary>
        public static string xDataDoorUL = "DoorUL";
        public static string xDataDoorUR = "DoorUR";
        public static string xDataDoorLL = "DoorLL";
        public static string xDataDoorLR = "DoorLR";
        public static string xDataDoorJamb = "DoorJamb";

        /// <summary>
        /// Set by makeDoor from the software name and a formatted time, then used as the new block
        /// record's name; being static, it holds the name of the last door built.
        /// </summary>
        public static string blockName2d { get; set; }

        // door
        private static double wallWidth { get; set; }
        public static InsideWallJustification wallJustification { get; set; }

        ////////////////////////////////////////////////////////////////////////////////////////
        private void setDefaults()
        {
            // Runs first in every constructor, so any setting a constructor does not pass keeps
            // these values rather than one from an earlier door.
            DoorClass.startPoint = Point3d.Origin;

            wallWidth = 12.0;
            drawDoor = true;
            doorHeight = 48.0;
            doorSize = 60.0;
            doorWidth = 2.0;
            drawDoubleDoors = true;
            jambsOnOff = true;
            jambWidth = 4.0;
            jambDepth = 6.0;
            wallJustification = InsideWallJustification.Center;

            wallWidth = 12.0;

            // Called on every construction, before makeDoor2d reads the angle values in
            // dordeLin.Methods.
            Methods.setAngles();
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        public DoorClass(
                double _wallHeight,
                double _wallWidth,
                bool _drawDoor,
                double _doorHeight,
                double _doorSize,
                bool _drawDoubleDoors,
                bool _jambsOnOff,
                double _jambWidth,
                double _jambDepth,
                LayerTableRecord _doorLayer,
                LayerTableRecord _doorJambLayer,
                LayerTableRecord _wallLayer)
        {
            // Defaults first, then the arguments overwrite them, then the block is drawn;
            // reversing these steps would draw with default values.
            setDefaults();

            DoorClass.wallHeight = _wallHeight;

            DoorClass.wallWidth = _wallWidth;
            DoorClass.drawDoor = _drawDoor;
            DoorClass.doorHeight = _doorHeight;
            DoorClass.doorSize = _doorSize;
            DoorClass.drawDoubleDoors = _drawDoubleDoors;
            DoorClass.jambsOnOff = _jambsOnOff;
            DoorClass.jambWidth = _jambWidth;
            DoorClass.jambDepth = _jambDepth;
            DoorClass.doorLayer = _doorLayer;
            DoorClass.doorJambLayer = _doorJambLayer;
            DoorClass.wallLayer = _wallLayer;

            // Drawing happens inside the constructor, so the block and its entities exist in the
            // active drawing as soon as this returns.
            makeDoor();
        }
        /// <summary>
        /// Short form: single leaf, no jambs, zero jamb sizes, wallWidth left at the default 12.
        /// The layer properties are not assigned here or in setDefaults, so they keep whatever an
        /// earlier construction stored.
        /// </summary>
        public DoorClass(
                double _wallHeight,
                bool _drawDoor,
                double _doorHeight,
                double _doorSize)
        {
            setDefaults();

            DoorClass.wallHeight = _wallHeight;

            DoorClass.drawDoor = _drawDoor;
            DoorClass.doorHeight = _doorHeight;
            DoorClass.doorSize = _doorSize;

            // With jambsOnOff false, makeDoorPolyline2d moves each leaf start half a wall width
            // along the wall angle, and no JambClass is built; with jambWidth 0 the second opening
            // line lands at exactly doorOpening() from the start.
            DoorClass.drawDoubleDoors = false;
            DoorClass.jambsOnOff = false;
            DoorClass.jambWidth = 0.0;
            DoorClass.jambDepth = 0.0;

            makeDoor();
        }
        /// <summary>
        /// Builds a door entirely from setDefaults: double leaves with jambs, doorSize 60,
        /// wallWidth 12.
        /// </summary>
        public DoorClass()
        {
            setDefaults();
            makeDoor();
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private void makeDoor()
        {
            // The name is "<software name>.<formatted time>"; it must not already exist in the
            // block table, because makeDoor2d adds it as a new record.
            DoorClass.blockName2d = string.Format("{0}.{1}",
                dordeLin.Commands.psDrawDoorsSoftwareName,
                Common.Methods.dateTimeFormatted());

            // Must run after blockName2d is set, since makeDoor2d names the block record from it.
            makeDoor2d();
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        public string getBlockName2d()
        {
            return DoorClass.blockName2d;
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static void makeDoor2d()
        {
            // Works on the active document's database; everything below is created in one
            // transaction and kept only if Commit is reached.
            Database db = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database;
            using (Autodesk.AutoCAD.DatabaseServices.Transaction trans = db.TransactionManager.StartTransaction())
            {
                // Opened for write because a new block record is added to it.
                Autodesk.AutoCAD.DatabaseServices.BlockTable hatchBlkTbl = (Autodesk.AutoCAD.DatabaseServices.BlockTable)trans.GetObject(db.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);

                // The block record is created with its origin at 0,0,0, which coincides with
                // startPoint as reset by setDefaults.
                Autodesk.AutoCAD.DatabaseServices.BlockTableRecord btr = new Autodesk.AutoCAD.DatabaseServices.BlockTableRecord();
                btr.Name = DoorClass.blockName2d;
                btr.Origin = new Point3d(0, 0, 0);
                hatchBlkTbl.Add(btr);
                // The record must be added to the table and registered with the transaction before
                // entities are appended to it.
                trans.AddNewlyCreatedDBObject(btr, true);

                // When drawDoor is false, no leaves or jambs are drawn, but both opening lines are
                // still added below.
                if (drawDoor)
                {
                    Polyline2d lPoly = null;
                    Polyline2d rPoly = null;
                    Polyline2d llPoly = null;
                    Polyline2d lrPoly = null;

                    // The three branches differ only in angles, start points and bulge sign. Each
                    // builds four leaves: upper-left and upper-right with wall angle rad090,
                    // starting jambDepth above the jamb line, and lower-left and lower-right with
                    // rad270, starting on it. Right leaves are shifted by jambWidth plus
                    // doorOpening() along 0.0. Any other doorOpenAngle value leaves all four null,
                    // so the block gets only jambs and opening lines.
                    if (dordeLin.OpeningDraw.doorOpenAngle == "170")
                    {
                        // Upper-left leaf: from startPoint up ((wallWidth - jambDepth) / 2) +
                        // jambDepth, over jambWidth, then out doorSize along rad170. With defaults
                        // that is 3 + 6 = 9 up and 4 across before the rad170 step.
                        lPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad090,
                            startPoint.Polar(dordeLin.Methods.rad090, ((wallWidth - jambDepth) / 2) + jambDepth).Polar(0.0, jambWidth).Polar(dordeLin.Methods.rad170, doorSize),
                            dordeLin.Methods.rad350,
                            dordeLin.Methods.rad080,
                            dordeLin.Methods.rad170,
                            0.0,
                            dordeLin.Methods.rad010,
                            dordeLin.Methods.rad100,
                            dordeLin.Methods.rad190,
                            dordeLin.Methods.rad280,
                            -0.916331);
                        // Upper-right leaf mirrors the upper-left one: its start is shifted a
                        // further doorOpening() along 0.0 and out along rad010, its angle set is
                        // swapped, and its bulge sign is flipped.
                        rPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad090,
                            startPoint.Polar(dordeLin.Methods.rad090, ((wallWidth - jambDepth) / 2) + jambDepth).Polar(0.0, jambWidth + doorOpening()).Polar(dordeLin.Methods.rad010, doorSize),
                            dordeLin.Methods.rad190,
                            dordeLin.Methods.rad100,
                            dordeLin.Methods.rad010,
                            dordeLin.Methods.rad180,
                            dordeLin.Methods.rad170,
                            dordeLin.Methods.rad080,
                            dordeLin.Methods.rad350,
                            dordeLin.Methods.rad260,
                             0.916331);
                        // Lower leaves start at the jamb line, (wallWidth - jambDepth) / 2 above
                        // startPoint (3 with defaults), and open along rad190 or rad350 with the
                        // opposite bulge sign to the leaf above.
                        llPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad270,
                            startPoint.Polar(dordeLin.Methods.rad090, (wallWidth - jambDepth) / 2).Polar(0.0, jambWidth).Polar(dordeLin.Methods.rad190, doorSize),
                            dordeLin.Methods.rad010,
                            dordeLin.Methods.rad280,
                            dordeLin.Methods.rad190,
                            0.0,
                            dordeLin.Methods.rad350,
                            dordeLin.Methods.rad260,
                            dordeLin.Methods.rad170,
                            dordeLin.Methods.rad080,
                            0.916331);
                        lrPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad270,
                            startPoint.Polar(dordeLin.Methods.rad090, (wallWidth - jambDepth) / 2).Polar(0.0, jambWidth + doorOpening()).Polar(dordeLin.Methods.rad350, doorSize),
                            dordeLin.Methods.rad170,
                            dordeLin.Methods.rad260,
                            dordeLin.Methods.rad350,
                             dordeLin.Methods.rad180,
                            dordeLin.Methods.rad190,
                            dordeLin.Methods.rad280,
                            dordeLin.Methods.rad010,
                            dordeLin.Methods.rad100,
                            -0.916331);
                    }
                    else if (dordeLin.OpeningDraw.doorOpenAngle == "090")
                    {
                        // In this branch the leaf start is its far end: x = jambWidth and y =
                        // doorSize + (wallWidth - jambDepth) / 2 + jambDepth, which is 4 and 60 +
                        // 3 + 6 = 69 with defaults. angleA rad270 then walks doorSize back to the
                        // hinge side.
                        lPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad090,
                            startPoint.Polar(0.0, jambWidth).Polar(dordeLin.Methods.rad090, doorSize + (wallWidth - jambDepth) / 2 + jambDepth),
                            dordeLin.Methods.rad270,
                            0.0,
                            dordeLin.Methods.rad090,
                            0.0,
                            dordeLin.Methods.rad090,
                            dordeLin.Methods.rad180,
                            dordeLin.Methods.rad270,
                            0.0,
                            -0.414214);
                        rPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad090,
                            startPoint.Polar(0.0, jambWidth + doorOpening()).Polar(dordeLin.Methods.rad090, doorSize + (wallWidth - jambDepth) / 2 + jambDepth),
                            dordeLin.Methods.rad270,
                            dordeLin.Methods.rad180,
                            dordeLin.Methods.rad090,
                             dordeLin.Methods.rad180,
                            dordeLin.Methods.rad090,
                            0.0,
                            dordeLin.Methods.rad270,
                            dordeLin.Methods.rad180,
                            0.414214);
                        // Lower leaf start is doorSize below the jamb line: y = (wallWidth -
                        // jambDepth) / 2 - doorSize, which is 3 - 60 = -57 with defaults.
                        llPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad270,
                            startPoint.Polar(0.0, jambWidth).Polar(dordeLin.Methods.rad090, (wallWidth - jambDepth) / 2 - doorSize),
                            dordeLin.Methods.rad090,
                            0.0,
                            dordeLin.Methods.rad270,
                            0.0,
                            dordeLin.Methods.rad270,
                            dordeLin.Methods.rad180,
                            dordeLin.Methods.rad090,
                            0.0,
                            0.414214);
                        lrPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad270,
                            startPoint.Polar(0.0, jambWidth + doorOpening()).Polar(dordeLin.Methods.rad090, (wallWidth - jambDepth) / 2 - doorSize),
                            dordeLin.Methods.rad090,
                             dordeLin.Methods.rad180,
                            dordeLin.Methods.rad270,
                            dordeLin.Methods.rad180,
                            dordeLin.Methods.rad270,
                            0.0,
                            dordeLin.Methods.rad090,
                            dordeLin.Methods.rad180,
                            -0.414214);
                    }
                    else if (dordeLin.OpeningDraw.doorOpenAngle == "045")
                    {
                        // Same layout as the rad170 branch, using the rad045 family of angles and
                        // a smaller bulge magnitude.
                        lPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad090,
                            startPoint.Polar(dordeLin.Methods.rad090, ((wallWidth - jambDepth) / 2) + jambDepth).Polar(0.0, jambWidth).Polar(dordeLin.Methods.rad045, doorSize),
                            dordeLin.Methods.rad225,
                            dordeLin.Methods.rad315,
                            dordeLin.Methods.rad045,
                            0.0,
                            dordeLin.Methods.rad135,
                            dordeLin.Methods.rad225,
                            dordeLin.Methods.rad315,
                             dordeLin.Methods.rad045,
                            -0.198912);
                        rPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad090,
                            startPoint.Polar(dordeLin.Methods.rad090, ((wallWidth - jambDepth) / 2) + jambDepth).Polar(0.0, jambWidth + doorOpening()).Polar(dordeLin.Methods.rad135, doorSize),
                            dordeLin.Methods.rad315,
                            dordeLin.Methods.rad225,
                            dordeLin.Methods.rad135,
                            dordeLin.Methods.rad180,
                            dordeLin.Methods.rad045,
                             dordeLin.Methods.rad315,
                            dordeLin.Methods.rad225,
                            dordeLin.Methods.rad135,
                            0.198912);
                        llPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad270,
                            startPoint.Polar(dordeLin.Methods.rad090, (wallWidth - jambDepth) / 2).Polar(0.0, jambWidth).Polar(dordeLin.Methods.rad315, doorSize),
                            dordeLin.Methods.rad135,
                            dordeLin.Methods.rad045,
                            dordeLin.Methods.rad315,
                             0.0,
                            dordeLin.Methods.rad225,
                            dordeLin.Methods.rad135,
                            dordeLin.Methods.rad045,
                            dordeLin.Methods.rad315,
                            0.198912);
                        lrPoly = DoorClass.makeDoorPolyline2d(
                            drawDoubleDoors,
                            jambsOnOff,
                            wallWidth,
                            dordeLin.Methods.rad270,
                            startPoint.Polar(dordeLin.Methods.rad090, (wallWidth - jambDepth) / 2).Polar(0.0, jambWidth + doorOpening()).Polar(dordeLin.Methods.rad225, doorSize),
                            dordeLin.Methods.rad045,
                            dordeLin.Methods.rad135,
                            dordeLin.Methods.rad225,
                            dordeLin.Methods.rad180,
                             dordeLin.Methods.rad315,
                            dordeLin.Methods.rad045,
                            dordeLin.Methods.rad135,
                            dordeLin.Methods.rad225,
                            -0.198912);
                    }
                    // Each leaf is put on the door layer, appended, then tagged. The tag uses the
                    // ObjectId, which only becomes valid once the entity is appended, so this
                    // order must be kept.
                    if (lPoly != null)
                    {
                        lPoly.Layer = doorLayer.Name;
                        DoorClass.addEntityToBlockDefinition(trans, btr, lPoly);
                        DoorClass.applyDoorXData(xDataDoorUL, lPoly.ObjectId);
                    }
                    if (rPoly != null)
                    {
                        rPoly.Layer = doorLayer.Name;
                        DoorClass.addEntityToBlockDefinition(trans, btr, rPoly);
                        DoorClass.applyDoorXData(xDataDoorUR, rPoly.ObjectId);
                    }
                    if (llPoly != null)
                    {
                        llPoly.Layer = doorLayer.Name;
                        DoorClass.addEntityToBlockDefinition(trans, btr, llPoly);
                        DoorClass.applyDoorXData(xDataDoorLL, llPoly.ObjectId);
                    }
                    if (lrPoly != null)
                    {
                        lrPoly.Layer = doorLayer.Name;
                        DoorClass.addEntityToBlockDefinition(trans, btr, lrPoly);
                        DoorClass.applyDoorXData(xDataDoorLR, lrPoly.ObjectId);
                    }
                    // Jambs are drawn only if drawDoor is also true, because this block sits
                    // inside the drawDoor branch.
                    if (jambsOnOff)
                    {
                        // The first jamb sits at jambOneStartPoint(); JambClass may leave jamb2d
                        // null, in which case nothing is appended for that jamb.
                        JambClass jamb01 = new JambClass(jambOneStartPoint(), jambWidth, jambDepth, doorJambLayer);
                        if (jamb01.jamb2d != null)
                        {
                            addEntityToBlockDefinition(trans, btr, jamb01.jamb2d);
                            applyDoorXData(xDataDoorJamb, jamb01.jamb2d.ObjectId);
                        }
                        // The second jamb sits jambWidth plus doorOpening() further along 0.0 than
                        // the first.
                        JambClass jamb02 = new JambClass(jambTwoStartPoint(), jambWidth, jambDepth, doorJambLayer);
                        if (jamb02.jamb2d != null)
                        {
                            addEntityToBlockDefinition(trans, btr, jamb02.jamb2d);
                            applyDoorXData(xDataDoorJamb, jamb02.jamb2d.ObjectId);
                        }
                    }
                }
                // The two opening lines run wallWidth along rad090 from startPoint and from
                // openingLine02StartPoint(), marking the wall ends on each side of the opening.
                Line openingLine01 = new Line(openingLine01StartPoint(), openingLine01EndPoint());
                Line openingLine02 = new Line(openingLine02StartPoint(), openingLine02EndPoint());
                if (openingLine01 != null)
                {
                    openingLine01.Layer = wallLayer.Name;
                    addEntityToBlockDefinition(trans, btr, openingLine01);

                    openingLine02.Layer = wallLayer.Name;
                    addEntityToBlockDefinition(trans, btr, openingLine02);

                    // Each opening line gets wall extended data that carries the other line's
                    // handle plus wallHeight and doorHeight, linking the pair. Handles are read
                    // only after both lines are appended, so both appends must come before these
                    // calls.
                    Wall2.applyWallXData(Wall2.xDataWallOpeningJamb, openingLine02.Handle.ToString(), wallHeight, doorHeight, openingLine01.ObjectId);

                    Wall2.applyWallXData(Wall2.xDataWallOpeningJamb, openingLine01.Handle.ToString(), wallHeight, doorHeight, openingLine02.ObjectId);
                }
                // Without this Commit, disposing the transaction aborts it, and the block record
                // and all its entities are discarded.
                trans.Commit();
            }
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static void addEntityToBlockDefinition(Transaction acTrans, BlockTableRecord btr, Entity ent)
        {
            // Appends to the block definition, not to model space, then registers the entity with
            // the transaction so it is committed with the block.
            btr.AppendEntity(ent);
            acTrans.AddNewlyCreatedDBObject(ent, true);
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Point3d jambOneStartPoint()
        {
            // With defaults, jambY() is (12 - 6) / 2 = 3, so the first jamb starts 3 along rad090
            // from startPoint. If wallWidth or jambDepth is not positive, the absolute origin is
            // returned.
            if ((wallWidth > 0) &&
                (jambDepth > 0))
            {
                return startPoint.Polar(dordeLin.Methods.rad090, jambY());
            }
            return Point3d.Origin;
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Point3d jambTwoStartPoint()
        {
            // Horizontal distance between the two jambs: with double 60-unit leaves and jambWidth
            // 4, x = 120 + 4 = 124.
            double x = doorOpening()
                     + jambWidth;

            if ((wallWidth > 0) &&
                (jambWidth > 0) &&
                (jambDepth > 0))
            {
                return jambOneStartPoint().Polar(0.0, x);
            }
            // Fallback is an absolute point at x on the X axis, not an offset from startPoint.
            return new Point3d(x, 0.0, 0.0);
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static double doorOpening()
        {
            // Clear width between the jambs: doorSize for one leaf and twice doorSize for a pair,
            // so 60 gives 60 or 120.
            if (!drawDoubleDoors)
            {
                return doorSize;
            }
            return doorSize * 2;
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Point3d openingLine01StartPoint()
        {
            return DoorClass.startPoint;
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Point3d openingLine01EndPoint()
        {
            // rad090 is also the wall angle the upper leaves use, so the line spans the wall's
            // thickness.
            return DoorClass.startPoint.Polar(dordeLin.Methods.rad090, wallWidth);
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Point3d openingLine02StartPoint()
        {
            if (DoorClass.drawDoor)
            {
                // With a door, the far opening line clears the leaves and both jambs: 120 + 2 × 4
                // = 128 from startPoint with defaults.
                return DoorClass.startPoint.Polar(0.0, doorOpening() + 2 * jambWidth);
            }
            // Without a door there are no jambs in the gap, so the opening is just doorOpening().
            return startPoint.Polar(0.0, doorOpening());
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Point3d openingLine02EndPoint()
        {
            // Parallel to the first opening line and the same length, wallWidth.
            return openingLine02StartPoint().Polar(dordeLin.Methods.rad090, wallWidth);
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static double jambXRight()
        {
            // Returns doorSize less jambWidth, for example 60 - 4 = 56.
            return doorSize - jambWidth;
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static double jambY()
        {
            // Centres the jamb depth within the wall thickness: for example (12 - 6) / 2 = 3 on
            // each side.
            return (wallWidth - jambDepth) / 2;
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static Polyline2d makeDoorPolyline2d(
                                bool drawDoubleDoors,
                                bool drawJambs,
                                double wallWidth,
                                double wallAngle,
                                Point3d startPoint,
                                double angleA,
                                double angleB,
                                double angleC,
                                double angleD,
                                double angleE,
                                double angleF,
                                double angleG,
                                double angleH,
                                double bulge)
        {
            // The parameters drawDoubleDoors, wallWidth and startPoint shadow the static
            // properties of the same names, so callers' arguments are used for them, while
            // doorSize and doorWidth are read from the statics.
            Point3dCollection pts = new Point3dCollection();

            // Without jambs, the leaf start is pushed half the wall thickness along wallAngle, for
            // example 12 / 2 = 6.
            if (!drawJambs)
            {
                startPoint = startPoint.Polar(wallAngle, wallWidth / 2);
            }
            // Single-leaf vertices: 0 is the start, 1 is doorSize along angleA, 2 is doorWidth
            // along angleB, and 3 is doorSize along angleC. These trace the leaf as a thin
            // rectangle whose last side is closed by the return to vertex 0.
            pts.Add(startPoint);
            pts.Add(pts[0].Polar(angleA, doorSize));
            pts.Add(pts[1].Polar(angleB, doorWidth));
            pts.Add(pts[2].Polar(angleC, doorSize));
            pts.Add(pts[0]); // move back to begginning of door line

            // Vertex 5 is doorSize from vertex 1 along angleD; the arc from vertex 4 (the start)
            // to here draws the swing.
            pts.Add(pts[1].Polar(angleD, doorSize)); // pull in start of double line

            // A second leaf is added to the same polyline, built from a point 2 × doorSize past
            // vertex 1 along angleD, which is not itself a vertex. This gives 11 vertices in total
            // against 6 for one leaf.
            if (drawDoubleDoors)
            {
                Point3d tmpPt = pts[1].Polar(angleD, doorSize * 2.0);
                pts.Add(tmpPt.Polar(angleE, doorSize));
                pts.Add(pts[pts.Count - 1].Polar(angleF, doorWidth));
                pts.Add(pts[pts.Count - 1].Polar(angleG, doorSize));
                pts.Add(pts[pts.Count - 1].Polar(angleH, doorWidth));
                pts.Add(pts[pts.Count - 1].Polar(angleE, doorSize));
            }

            DoubleCollection bulges = new DoubleCollection();
            // A bulge on a vertex shapes the segment that leaves it, so only the chosen vertices
            // become arcs and all other segments stay straight.
            for (int i = 0; i < pts.Count; i++)
            {
                if (!drawDoubleDoors)
                {
                    // With 6 vertices, indexes 0 to 3 get 0 and indexes 4 and 5 get the bulge, so
                    // the segment from vertex 4 to vertex 5 is the swing arc.
                    if (i < (pts.Count - 2))
                    {
                        bulges.Add(0.0);
                    }
                    else
                    {
                        bulges.Add(bulge);
                    }
                }
                else
                {
                    // With 11 vertices, pts.Count / 2 is 5, so vertices 4 and 5 carry the bulge
                    // and the segments 4→5 and 5→6 are arcs meeting at vertex 5.
                    if ((i == (pts.Count / 2) - 1) ||
                        (i == (pts.Count / 2)))
                    {
                        bulges.Add(bulge);
                    }
                    else
                    {
                        bulges.Add(0.0);
                    }
                }
            }
            // Builds an open simple polyline at elevation 0 with zero start and end widths; the
            // bulges list is built to match pts one-for-one.
            return new Polyline2d(
                Poly2dType.SimplePoly,
                pts,
                0,
                false,
                0,
                0,
                bulges);
        }
        ////////////////////////////////////////////////////////////////////////////////////////

        ////////////////////////////////////////////////////////////////////////////////////////
        private static void applyDoorXData(string xDataTitle, ObjectId id)
        {
            // The buffer holds the application name first, then one ASCII string, the tag.
            ResultBuffer rBuffer = new ResultBuffer();

            // The application name is dordeLin.Commands.psDrawDoorsSoftwareName, the same value
            // that prefixes the block name in makeDoor.
            rBuffer.Add(new TypedValue((int)(DxfCode.ExtendedDataRegAppName), dordeLin.Commands.psDrawDoorsSoftwareName));
            rBuffer.Add(new TypedValue((int)(DxfCode.ExtendedDataAsciiString), xDataTitle));

            // The id must belong to an entity already appended to the database, which every caller
            // in makeDoor2d ensures by appending first.
            dictionaryTools.Methods.AddXData(id, rBuffer);
        }
        ////////////////////////////////////////////////////////////////////////////////////////
    }
}
