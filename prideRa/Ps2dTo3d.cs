/*
 * Builds 3D solids in model space from pairs of wall lines. Every wall line from dordeLin is
 * checked, and each wall segment or jamb line is paired with its opposite line. For a pair with
 * equal wall heights, drawPoly turns the four endpoints into an outline and extrudePoly extrudes
 * it into a Solid3d. A door jamb gives the solid above the opening, a window jamb gives one solid
 * below the sill and one above the head, and a plain segment gives a full-height solid. After the
 * loop, all solids are united into the first one and committed in a single transaction.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Runtime;
using System;
using System.Collections.Concurrent;
using System.Linq;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Windows;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Interop;
using Autodesk.AutoCAD.Interop.Common;
using Autodesk.AutoCAD.Geometry;
using System.Windows.Forms;
using Autodesk.AutoCAD.BoundaryRepresentation;
using System.Windows;

using psCommon;
using layerTools;

using psAcCommon;
using aCommon;
using dordeLin;
using selectionSetTools;

using dictionaryTools;
using blockTools;

using acBlRef = Autodesk.AutoCAD.DatabaseServices.BlockReference;
using acWin = Autodesk.AutoCAD.Windows;
using Autodesk.AutoCAD.Internal;
using acDbExt = Autodesk.AutoCAD.DatabaseServices.DatabaseExtension;
using Autodesk.AutoCAD.ApplicationServices.Globalization;


namespace prideRa
{
    public class Ps2dTo3d
    {
        public static void ps2dTo3dMethod()
        {
            // The cursor part-info display is switched off while the solids are built and switched
            // on again after the commit at the end.
            psCursorPartInfo.psCursorInfoOff();
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Autodesk.AutoCAD.DatabaseServices.Database db = doc.Database;
            ObjectIdCollection sIds = dordeLin.Methods.ssGetAllWallLine();
            // doneOes holds both lines of each handled pair, so the opposite line is not turned
            // into a second solid when the loop reaches it. doneSolids collects every new solid
            // for the union at the end.
            ObjectId[] doneOes = new ObjectId[] { };
            ObjectId[] doneSolids = new ObjectId[] { };
            using (Transaction trans = doc.TransactionManager.StartTransaction())
            {
                Autodesk.AutoCAD.DatabaseServices.BlockTable bt = trans.GetObject(db.BlockTableId, OpenMode.ForRead) as Autodesk.AutoCAD.DatabaseServices.BlockTable;

                if (bt == null) return;


                BlockTableRecord btr = trans.GetObject(bt[BlockTableRecord.ModelSpace], OpenMode.ForWrite) as BlockTableRecord;
                if (btr == null) return;

                foreach (ObjectId s in sIds)
                {
                    if (!doneOes.Contains(s))
                    {
                        if (dordeLin.Methods.isWallSegment(s) || dordeLin.Methods.isWallOpeningJamb(s) || dordeLin.Methods.isWallWindowJamb(s))
                        {
                            var other = dordeLin.Methods.getOtherWallLineObjectId(s);
                            // A line with no opposite line, or whose opposite line was already
                            // handled, produces nothing.
                            if (other != ObjectId.Null && !doneOes.Contains(other))
                            {
                                var height1 = dordeLin.Methods.getWallHeight(s);
                                var height2 = dordeLin.Methods.getWallHeight(other);

                                double wallWidth = 0;
                                double distanceBetween = 0;
                                double elevation = 0;
                                Point3d midPoint = new Point3d();

                                // Only pairs with equal heights produce solids, but both lines are
                                // still marked as done further down, so a pair with unequal
                                // heights is not visited again.
                                if (height1 == height2)
                                {
                                    elevation = height1;
                                    var wall1 = (Autodesk.AutoCAD.DatabaseServices.Line)trans.GetObject(s, OpenMode.ForRead);
                                    var wall2 = (Autodesk.AutoCAD.DatabaseServices.Line)trans.GetObject(other, OpenMode.ForRead);
                                    if (wall1 != null && wall2 != null)
                                    {
                                        wallWidth = dordeLin.Methods.getWallWidth(doc, s, other);

                                        if (wall1.StartPoint.DistanceTo(wall1.EndPoint) > wall2.StartPoint.DistanceTo(wall2.EndPoint))
                                        {
                                            distanceBetween = wall1.StartPoint.DistanceTo(wall1.EndPoint);
                                        }
                                        else
                                        {
                                            distanceBetween = wall2.StartPoint.DistanceTo(wall2.EndPoint);
                                        }

                                        if (wall1.Length > wall2.Length)
                                        {
                                            midPoint = wall1.StartPoint.Polar(wall1.Angle, distanceBetween / 2);
                                            midPoint = midPoint.Polar(aCommon.Methods.angleBetweenLines(wall1.Id, wall2.Id), wallWidth / 2);
                                        }
                                        else
                                        {
                                            midPoint = wall2.StartPoint.Polar(wall2.Angle, distanceBetween / 2);
                                            midPoint = midPoint.Polar(aCommon.Methods.angleBetweenLines(wall1.Id, wall2.Id) - Common.Angles.radians180, wallWidth / 2);
                                        }
                                        midPoint = new Point3d(midPoint.X, midPoint.Y, elevation / 2);
                                    }
                                    // For a plain wall segment these starting values stay in
                                    // place: drawPoly gets bottomElevation 0 and height = wall
                                    // height. With a wall height of 3, the outline lies at z 0 and
                                    // is extruded by 3.
                                    double jambHeight = 0;
                                    double initialJambHeight = height1;
                                    ObjectId oId = ObjectId.Null;
                                    // For a door, the solid fills the wall above the opening. With
                                    // a wall height of 3 and a door height of 2.1, the outline is
                                    // placed at z 2.1 and extruded by 0.9.
                                    if (dordeLin.Methods.isWallOpeningJamb(s))
                                    {
                                        jambHeight = dordeLin.Methods.getDoorHeightFromWallOpeningLine(s);
                                        elevation = initialJambHeight - jambHeight;
                                    }
                                    else if (dordeLin.Methods.isWallWindowJamb(s))
                                    {
                                        // The sill solid is made first, with jambHeight still 0.
                                        // With a sill height of 0.9, the outline lies at z 0 and
                                        // is extruded by 0.9.
                                        initialJambHeight = dordeLin.Methods.getWindowSillHeightFromWallOpeningLine(s);
                                        elevation = initialJambHeight - jambHeight;
                                        // The corners trace wall1 from start to end, then wall2
                                        // from end to start. This gives an outline that does not
                                        // cross itself when both lines point the same way.
                                        oId = drawPoly(trans, btr, wall1.StartPoint, wall1.EndPoint, wall2.EndPoint, wall2.StartPoint, jambHeight, initialJambHeight, elevation); //draw bottom window jamb
                                        doneSolids = (ObjectId[])Common.Methods.ResizeArray(doneSolids, doneSolids.Length + 1);
                                        doneSolids[doneSolids.Length - 1] = oId;

                                        // The head solid reuses the door case. With a wall height
                                        // of 3 and a head height of 2.1, the outline is placed at
                                        // z 2.1 and extruded by 0.9.
                                        jambHeight = dordeLin.Methods.getWindowHeadHeightFromWallOpeningLine(s);
                                        initialJambHeight = height1;
                                        elevation = initialJambHeight - jambHeight;
                                    }

                                    oId = drawPoly(trans, btr, wall1.StartPoint, wall1.EndPoint, wall2.EndPoint, wall2.StartPoint, jambHeight, initialJambHeight, elevation); //draw the one or only jamb
                                    doneSolids = (ObjectId[])Common.Methods.ResizeArray(doneSolids, doneSolids.Length + 1);
                                    doneSolids[doneSolids.Length - 1] = oId;
                                }
                                // The array grows by two so that both lines of the pair are
                                // recorded together.
                                doneOes = (ObjectId[])Common.Methods.ResizeArray(doneOes, doneOes.Length + 2);
                                doneOes[doneOes.Length - 2] = s;
                                doneOes[doneOes.Length - 1] = other;
                            }
                        }
                    }
                }

                if (doneSolids.Count() > 0)
                {
                    // The other solids are united into the first one. BoolUnite takes in s2's
                    // geometry and leaves s2 empty, so s2 is erased.
                    Solid3d s1 = trans.GetObject(doneSolids[0], OpenMode.ForWrite) as Solid3d;
                    // With three solids, those at index 1 and 2 are merged into the one at index
                    // 0, which leaves a single solid in model space.
                    for (int j = 1; j < doneSolids.Length; j++)
                    {
                        Solid3d s2 = trans.GetObject(doneSolids[j], OpenMode.ForWrite) as Solid3d;
                        s1.BooleanOperation(BooleanOperationType.BoolUnite, s2);
                        s2.Erase();
                    }
                }

                trans.Commit();
            }
            psCursorPartInfo.psCursorInfoOn();
        }


        /// <summary>
        /// Outlines the four points as a closed polyline and extrudes it by height, returning the
        /// new solid's id. A positive bottomElevation gives a 3D polyline with every vertex at that
        /// Z. Zero or less gives a lightweight polyline on the XY plane at Z 0, because Convert2d
        /// onto a plane through the origin with a Z normal keeps only X and Y.
        /// </summary>
        public static ObjectId drawPoly(Transaction acTrans, BlockTableRecord btr, Point3d a, Point3d b, Point3d c, Point3d d, double bottomElevation, double topElevation, double height)
        {
            ObjectId rtnOid = ObjectId.Null;
            if (bottomElevation > 0)
            {
                Point3dCollection ptCollection = new Point3dCollection();
                ptCollection.Add(new Point3d(a.X, a.Y, bottomElevation));
                ptCollection.Add(new Point3d(b.X, b.Y, bottomElevation));
                ptCollection.Add(new Point3d(c.X, c.Y, bottomElevation));
                ptCollection.Add(new Point3d(d.X, d.Y, bottomElevation));
                // SimplePoly means the polyline is not smoothed, and the true argument closes it.
                Polyline3d pline3d = new Polyline3d(Poly3dType.SimplePoly, ptCollection, true); //simpole poly means not smoothed, closed
                pline3d.Closed = true;

                // When Commands.dev is set, the outline itself is also added to model space.
                // Otherwise it exists only in memory, long enough for the region to be built from
                // it.
                if (Commands.dev)
                {
                    btr.AppendEntity(pline3d);
                    acTrans.AddNewlyCreatedDBObject(pline3d, true);
                }

                rtnOid = extrudePoly(acTrans, btr, pline3d, null, height);
                // The solid is built from the region, so the polyline is not needed once
                // extrudePoly returns.
                pline3d.Dispose();
            }
            else
            {
                Plane acPlane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
                Polyline pline = new Polyline(4);
                // Each vertex is inserted at index 0, in front of the previous one, so the final
                // order is d, c, b, a. This is the same outline traced the other way.
                pline.AddVertexAt(0, a.Convert2d(acPlane), 0, 0, 0);
                pline.AddVertexAt(0, b.Convert2d(acPlane), 0, 0, 0);
                pline.AddVertexAt(0, c.Convert2d(acPlane), 0, 0, 0);
                pline.AddVertexAt(0, d.Convert2d(acPlane), 0, 0, 0);
                pline.Closed = true;

                if (Commands.dev)
                {
                    btr.AppendEntity(pline);
                    acTrans.AddNewlyCreatedDBObject(pline, true);
                }
                rtnOid = extrudePoly(acTrans, btr, null, pline, height); ;
                pline.Dispose();
            }




            return rtnOid;
        }

        /// <summary>
        /// Makes a region from whichever polyline is given (the 3D one wins if both are given) and
        /// extrudes it by height with a taper of 0. The solid is appended to btr and registered
        /// with the transaction, so its id is valid when returned.
        /// </summary>
        public static ObjectId extrudePoly(Transaction acTrans, BlockTableRecord btr, Polyline3d pline3d, Polyline pline2d, double height)
        {
            DBObjectCollection acDbObjColl = new DBObjectCollection();
            DBObjectCollection curves = new DBObjectCollection();
            Region acRegion = new Region();

            if (pline3d != null)
            {
                curves.Add(pline3d);
            }
            else if (pline2d != null)
            {
                curves.Add(pline2d);
            }
            // Only the first region built from the curves is used.
            acRegion = (Region)Region.CreateFromCurves(curves)[0];

            Solid3d solid = new Solid3d();
            solid.Extrude(acRegion, height, 0);
            btr.AppendEntity(solid);
            acTrans.AddNewlyCreatedDBObject(solid, true);

            return solid.ObjectId;
        }
    }
}
