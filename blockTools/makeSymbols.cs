/*
 * Builds symbol block definitions in the active drawing: a callout circle with two attributes, a
 * callout arrow and a detail-cut arrow. Each is built only when no block of that name exists yet.
 * The two arrow builders compute an outline around the shared origin basePoint as a closed
 * polyline and pass it to makeBlockWithPlineAndHatch. That method creates the block record, then
 * adds the polyline and a solid hatch bounded by it, all in one transaction. The static fields at
 * the end supply the origin and the angles (via Angles.Degrees_Radians_Conversion) that every
 * outline is measured from.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using aCommon;
using Common;
using textTools;

namespace blockTools
{
    public class makeSymbols
    {
        public static void makeCallout(string blockName, double radius)
        {
            // If a block with this name already exists, the method does nothing at all.
            if (Methods.existBlock(blockName) == false)
            {
                Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
                Editor acCurDoc = acActiveDoc.Editor;
                Database acCurDb = acActiveDoc.Database;

                using (Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
                {

                    BlockTable acBlockTable;
                    // The block table is opened for write because a new record is added to it.
                    acBlockTable = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite) as BlockTable;

                    BlockTableRecord acBlkTblRec = new BlockTableRecord();
                    acBlkTblRec.Name = blockName;
                    // With the origin at the circle centre, inserting the block places the circle
                    // centre at the insertion point.
                    acBlkTblRec.Origin = basePoint;
                    acBlockTable.Add(acBlkTblRec);
                    acTrans.AddNewlyCreatedDBObject(acBlkTblRec, true);


                    ObjectIdCollection entColl = new ObjectIdCollection();
                    ObjectIdCollection attColl = new ObjectIdCollection();
                    #region draw

                    Circle acCirc = new Circle(basePoint, Vector3d.ZAxis, radius);
                    acBlkTblRec.AppendEntity(acCirc);
                    acTrans.AddNewlyCreatedDBObject(acCirc, true);
                    // The horizontal diameter splits the circle into two halves, one per
                    // attribute. With radius 0.1875 it runs from (-0.1875, 0) to (0.1875, 0).
                    Line acLine = new Line(new Point3d(-radius, 0, 0), new Point3d(radius, 0, 0));
                    acBlkTblRec.AppendEntity(acLine);
                    acTrans.AddNewlyCreatedDBObject(acLine, true);
                    ObjectId textStyleId = textTools.Methods.assertOrMakeTextStyle("Simplex", "Simplex" + ".shx");
                    #endregion
                    #region Number attribute addition and adjustments

                    // The number attribute sits centred half a radius above the diameter, at (0,
                    // 0.09375) for radius 0.1875.
                    Point3d point = new Point3d(0, radius / 2, 0);
                    AttributeDefinition acAttDef = new AttributeDefinition(point, "", "number", "Enter number", textStyleId);
                    // With any justification other than left, the text is placed from
                    // AlignmentPoint, so it is set to the same point.
                    acAttDef.Justify = AttachmentPoint.MiddleCenter;
                    acAttDef.AlignmentPoint = point;

                    acBlkTblRec.AppendEntity(acAttDef);
                    acTrans.AddNewlyCreatedDBObject(acAttDef, true);
                    #endregion
                    #region Drawing attribute addition and adjustments
                    // The drawing attribute mirrors the number attribute below the diameter, at
                    // (0, -radius / 2).
                    point = new Point3d(0d, -radius / 2, 0);
                    acAttDef = new AttributeDefinition(point, "", "drawing", "Enter drawing number", textStyleId);
                    acAttDef.Justify = AttachmentPoint.MiddleCenter;
                    acAttDef.AlignmentPoint = point;
                    acBlkTblRec.AppendEntity(acAttDef);
                    acTrans.AddNewlyCreatedDBObject(acAttDef, true);
                    #endregion

                    // Without Commit, disposing the transaction aborts it and nothing built above
                    // is kept.
                    acTrans.Commit();
                }
            }
        }



        public static void makeCalloutArrow(string blockName, double radius)
        {
            if (Methods.existBlock(blockName) == false)
            {
                // The outer point lies on the circle at 315 degrees. For radius 0.1875 it is about
                // (0.1326, -0.1326).
                Point3d arrowPoint1 = basePoint.Polar(a315, radius);

                // The intersection is taken between the vertical line through the origin and a
                // 45-degree line through arrowPoint1. For radius 0.1875 that line is y = x -
                // 0.2652, so it crosses x = 0 at y = -0.2652, giving length1 = radius times the
                // square root of 2.
                Point3d[] pLinePoints1 = aCommon.Methods.inters(basePoint, basePoint.Polar(a270, 1), arrowPoint1, arrowPoint1.Polar(a045, 1), false);

                double length1;

                if (pLinePoints1 != null)
                {
                    length1 = basePoint.DistanceTo(new Point3d(pLinePoints1[0].X, pLinePoints1[0].Y, 0));
                }
                else
                {
                    // If the lines do not meet, no block is created.
                    return;
                }
                Point2dCollection pLinePoints = new Point2dCollection();

                // For radius 0.1875 the points are (0, -0.1875), (0, -0.2652), (0.2652, 0), (0,
                // 0.2652) and (0, 0.1875), a chevron whose tip points along +X.
                pLinePoints.Add(basePoint2d.Polar(a270, radius));
                pLinePoints.Add(basePoint2d.Polar(a270, length1));
                pLinePoints.Add(basePoint2d.Polar(0, length1));
                pLinePoints.Add(basePoint2d.Polar(a090, length1));
                pLinePoints.Add(basePoint2d.Polar(a090, radius));

                Polyline pLine = new Polyline(5);

                pLine.SetDatabaseDefaults();

                for (int ii = 0; ii < pLinePoints.Count; ii++)
                {
                    Point2d point = pLinePoints[ii];
                    double bulge;
                    if (ii == 0)
                    {
                        // The first point added gets a bulge of 1, which is a half circle. After
                        // the vertices are reversed it becomes the last vertex, so the closing
                        // segment from (0, -radius) back to (0, radius) is a counterclockwise
                        // semicircle through (radius, 0).
                        bulge = 1.0;
                    }
                    else
                    {
                        bulge = 0.0;
                    }
                    // Inserting at index 0 reverses the order, so the finished polyline starts at
                    // (0, radius) and ends at (0, -radius).
                    pLine.AddVertexAt(0, point, bulge, 0.0, 0.0);
                }
                // Closing the polyline adds the arc segment, which leaves the filled area as the
                // pointed region outside the circle.
                pLine.Closed = true;
                makeBlockWithPlineAndHatch(blockName, basePoint, pLine);
            }
        }

        public static void makeDetailCutArrow(string blockName)
        {
            // arrow pointing up
            // 1/16" = 0.0625 or 1/32nd = 0.03125
            // length = 1/4" = 0.25
            if (Methods.existBlock(blockName) == false)
            {
                // For a 1/16 base, halfArrow is 0.03125, so the base edge of the triangle lies on
                // x = 0.03125.
                double halfArrow = 0.0625 / 2;
                double arrowLength = 0.25;
                double hypotenusePerpendicularAngle = Angles.Degrees_Radians_Conversion(45, false);
                Point3d tempPoint2 = basePoint.Polar(0, halfArrow);
                Point3d triangleBottomPoint = tempPoint2.Polar(a270, arrowLength / 2);

                // A horizontal line through (0.03125, 0) is intersected with a 45-degree line
                // through the bottom point (0.03125, -0.125), which meets it at (0.15625, 0).
                Point3d[] pLinePointsTemp = aCommon.Methods.inters(tempPoint2, tempPoint2.Polar(0, 1), triangleBottomPoint, triangleBottomPoint.Polar(hypotenusePerpendicularAngle, 1), false);

                Point3d triangleLeftPoint = new Point3d();
                if (pLinePointsTemp != null)
                {
                    triangleLeftPoint = pLinePointsTemp[0];
                }
                else
                {
                    return;
                }
                // This point is (0.03125, 0.125), so the base from bottom to here spans
                // arrowLength, 0.25, and the tip lies at (0.15625, 0).
                Point3d triangleRightPoint = tempPoint2.Polar(a090, arrowLength / 2);

                Point2dCollection pLinePoints = new Point2dCollection();

                pLinePoints.Add(triangleBottomPoint.Convert2d());
                pLinePoints.Add(triangleLeftPoint.Convert2d());
                pLinePoints.Add(triangleRightPoint.Convert2d());

                Polyline pLine = new Polyline(3);

                pLine.SetDatabaseDefaults();

                for (int ii = 0; ii < pLinePoints.Count; ii++)
                {
                    Point2d point = pLinePoints[ii];
                    double bulge = 0;
                    // All bulges are 0, so every edge is straight. Because of the insertion at
                    // index 0, the vertices end up in reverse order, and Closed supplies the third
                    // edge.
                    pLine.AddVertexAt(0, point, bulge, 0.0, 0.0);
                }
                pLine.Closed = true;
                makeBlockWithPlineAndHatch(blockName, basePoint, pLine);
            }
        }

        public static void makeBlockWithPlineAndHatch(string blockName, Point3d basePoint, Polyline pLine)
        {
            // The check is repeated so that direct callers also skip names that already exist. The
            // basePoint parameter hides the static field of the same name.
            if (Methods.existBlock(blockName) == false)
            {
                Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
                Editor acCurDoc = acActiveDoc.Editor;
                Database acCurDb = acActiveDoc.Database;

                using (Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
                {

                    BlockTable acBlockTable;
                    acBlockTable = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite) as BlockTable;

                    BlockTableRecord acBlkTblRec = new BlockTableRecord();
                    acBlkTblRec.Name = blockName;
                    acBlkTblRec.Origin = basePoint;
                    acBlockTable.Add(acBlkTblRec);
                    acTrans.AddNewlyCreatedDBObject(acBlkTblRec, true);

                    // The polyline must be in the database first, because the hatch loop below is
                    // built from its ObjectId.
                    acBlkTblRec.AppendEntity(pLine);
                    acTrans.AddNewlyCreatedDBObject(pLine, true);
                    ObjectIdCollection boundaryIds = new ObjectIdCollection();
                    boundaryIds.Clear();

                    Hatch solidHatch = new Hatch();
                    solidHatch.SetDatabaseDefaults();
                    solidHatch.SetHatchPattern(HatchPatternType.PreDefined, "Solid");
                    // The loop boundary is the polyline alone, which gives a single external loop.
                    boundaryIds.Add(pLine.ObjectId);

                    acBlkTblRec.AppendEntity(solidHatch);
                    acTrans.AddNewlyCreatedDBObject(solidHatch, true);
                    // The hatch is appended to the block before its loop is added. With
                    // Associative off, the fill does not follow later edits to the polyline.
                    solidHatch.Associative = false;

                    solidHatch.AppendLoop(HatchLoopTypes.External, boundaryIds);
                    // EvaluateHatch computes the solid fill from the loop before the transaction
                    // commits.
                    solidHatch.EvaluateHatch(true);
                    acTrans.Commit();
                }
            }
        }

        #region Fields
        /// <summary>
        /// This is the shared origin for every block here. Each block's Origin is set to it, and
        /// all outlines are measured from it.
        /// </summary>
        public static Point3d basePoint = new Point3d(0, 0, 0);
        public static Plane planeXY = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
        /// <summary>
        /// This is the 2D form of the origin in the XY plane, used as the start point for the
        /// callout arrow's polyline vertices.
        /// </summary>
        public static Point2d basePoint2d = basePoint.Convert2d(planeXY);
        public static double a045 = Angles.Degrees_Radians_Conversion(45, false);
        public static double a090 = Angles.Degrees_Radians_Conversion(90, false);
        public static double a270 = Angles.Degrees_Radians_Conversion(270, false);
        public static double a315 = Angles.Degrees_Radians_Conversion(315, false);
        #endregion 
    }
}
