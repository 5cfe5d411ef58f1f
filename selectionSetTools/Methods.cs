/*
 * Wraps the AutoCAD Editor's selection calls for the active drawing: prompted selections with or
 * without a type filter, single-pick variants, select-all by filter or by DXF-name pattern, window
 * and polygon crossings, and a point test that builds a small square around a point and selects
 * whatever it crosses. Each selecting method reaches the drawing through
 * Application.DocumentManager.MdiActiveDocument when it is called, so it acts on whichever
 * document is active at that moment. Methods returning SelectionSet or ObjectId[] turn any non-OK
 * status into null, while the PSR variants return the raw result for the caller to check. The last
 * pair returns id arrays with one id taken out.
 */
using aCommon;
using aCommon.beta;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Common;
using System;
using System.Collections.Generic;
using System.Linq;

namespace selectionSetTools
{
    public class Methods
    {

        #region FILTERED SELECTION SET METHODS
        /// <summary>
        /// Filters only on entity type INSERT, so every block reference passes, whether or not it
        /// carries attributes; the overload below adds the attribute test.
        /// </summary>
        public static PromptSelectionResult ssGetInsertsWithAttributes(string prompt)
        {
            TypedValue[] values = new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT") };
            return ssGetWithFilter(values, prompt);
        }
        public static PromptSelectionResult ssGetInsertsWithAttributes(string prompt, string blockName)
        {
            // A filter without logical grouping entries requires all of its entries to match: an
            // INSERT whose block name matches blockName (which may be a wildcard pattern) and
            // whose attributes-follow flag (DXF 66) is 1.
            TypedValue[] values = new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT"),
                                                    new TypedValue((int)DxfCode.BlockName, blockName),
                                                    new TypedValue((int)DxfCode.AttributesFollow, 1)};
            return ssGetWithFilter(values, prompt);
        }
        /// <summary>
        /// Select a selection set with a filter(values) and a prompt
        /// </summary>
        /// <param name="values">TYped Values to use as filter in selection</param>
        /// <param name="prompt">The message displayed when you are selection objects</param>
        /// <returns></returns>
        public static PromptSelectionResult ssGetWithFilter(TypedValue[] values, string prompt)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            SelectionFilter filter = new SelectionFilter(values);
            PromptSelectionOptions pso = new PromptSelectionOptions();
            // AllowDuplicates is set here but not in the other prompt helpers; it controls how
            // repeated picks of the same entity are treated during this prompt.
            pso.AllowDuplicates = true;
            pso.MessageForAdding = prompt;
            // The caller must check res.Status, since Value is null after a cancel or an empty
            // selection.
            PromptSelectionResult res = ed.GetSelection(pso, filter);
            return res;
        }

        ///<summary>
        /// Select all Entities in the Document with the SelectionFilter "values" set in 
        /// the Typedvalue
        ///</summary>
        public static PromptSelectionResult selectAllWithFilter(TypedValue[] values)
        {
            // Set the filter
            SelectionFilter filter = new SelectionFilter(values);

            // No prompt is shown; the whole drawing is scanned against the filter, and when
            // nothing matches the status is not OK and Value is null.
            return Application.DocumentManager.MdiActiveDocument.Editor.SelectAll(filter);
        }
        /// <summary>
        /// Select all entities in the document with a  comma delimited set of dxfnames, that match in the dxfnames of the entity..
        /// like "*LINE,*ARC,CIRCLE"
        /// </summary>
        /// <param name="dxfNames"></param>
        /// <returns></returns>
        public static ObjectIdCollection selectAllWithFilter(string dxfNames)
        {
            // Upper-casing lets lower-case patterns such as "*line" match, because the comparison
            // below is binary and therefore case-sensitive, while DXF class names are upper case.
            dxfNames = dxfNames.ToUpper();
            // Empty entries from ",," or a trailing comma are dropped. Each name may hold the
            // wildcards * and ?, as in "*LINE".
            List<string> dxfList = new List<string>(dxfNames.Split(new char[] { ',' }, System.StringSplitOptions.RemoveEmptyEntries));

            // The database is walked directly rather than through an Editor filter, so matching is
            // done on each entity's class DXF name against the patterns.
            Database db = Application.DocumentManager.MdiActiveDocument.Database;

            ObjectIdCollection oIdColl = new ObjectIdCollection();

            using (Transaction trans = db.TransactionManager.StartTransaction())
            {
                BlockTable bt = (BlockTable)trans.GetObject(db.BlockTableId, OpenMode.ForRead);
                // Every layout entry leads to the block table record of model space or of one
                // paper space, so the loop covers all spaces but no block definitions.
                DBDictionary layoutDict = (DBDictionary)trans.GetObject(db.LayoutDictionaryId, OpenMode.ForRead);

                Layout lay = null;
                foreach (DBDictionaryEntry item in layoutDict)
                {
                    lay = trans.GetObject(item.Value, OpenMode.ForRead) as Layout;

                    // Only top-level entities of each space are visited; entities inside block
                    // definitions or nested in inserts are never tested.
                    foreach (ObjectId oId in (BlockTableRecord)trans.GetObject(lay.BlockTableRecordId, OpenMode.ForRead))
                    {
                        // LikeString uses VB Like rules: * matches any run of characters, ? one
                        // character, # one digit and [..] a character list. Example: with
                        // "*LINE,CIRCLE", LWPOLYLINE and LINE match the first pattern, CIRCLE the
                        // second, while ARC matches neither.
                        if (dxfList.Any(dxfName => Microsoft.VisualBasic.CompilerServices.LikeOperator.LikeString(oId.ObjectClass.DxfName, dxfName, Microsoft.VisualBasic.CompareMethod.Binary)))
                        {
                            // Any stops at the first matching pattern, so an entity matched by
                            // several patterns is still added only once.
                            oIdColl.Add(oId);
                        }
                    }
                }
                // Nothing was modified; committing just ends the read-only transaction.
                trans.Commit();
            }

            return oIdColl;
        }
        /// <summary>
        /// Unfiltered prompt; the raw result comes back so the caller reads Status before Value.
        /// </summary>
        public static PromptSelectionResult ssGetPSR(string prompt)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = prompt;
            PromptSelectionResult psr = ed.GetSelection(pso);

            return psr;
        }

        public static ObjectId[] ssGetAllInView()
        {
            // The two corners come from SysVarsGet and go straight into a crossing window, so the
            // result is null when nothing lies inside or across that rectangle.
            Point3d min = SysVarsGet.getVsMin();
            Point3d max = SysVarsGet.getVsMax();

            return ssGetCrossWindow(min, max);
        }
        #endregion

        #region BASIC SELECTION SETS METHODS

        public static ObjectId[] ssGetSingle()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            PromptSelectionOptions pso = new PromptSelectionOptions();
            // SingleOnly ends the prompt after one pick or one window, and a window can still
            // return several ids.
            pso.SingleOnly = true;
            pso.MessageForAdding = "Select an entity";
            PromptSelectionResult psr = ed.GetSelection(pso);
            if (psr.Status != PromptStatus.OK)
                return null;

            // Any non-OK status, including a cancel, yields null instead of an empty array.
            return psr.Value.GetObjectIds();
        }
        /// <summary>
        /// Gets a single selectionSet for block only (INSERTED)
        /// </summary>
        /// <param name="prompt">Message display to user to make the selection</param>
        /// <returns></returns>
        public static SelectionSet ssGetSingleInsert(string prompt)
        {
            // Only block references can be picked; attributes are not required here, unlike
            // ssGetSingleInsertPSR.
            return ssGetSingleWithFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT") }, prompt);
        }
        /// <summary>
        /// Gets a single selectionSet for block only (INSERTED) with attributes
        /// </summary>
        /// <param name="prompt">Message display to user to make the selection</param>
        /// <returns></returns>
        public static PromptSelectionResult ssGetSingleInsertPSR(string prompt)
        {
            // Both entries must match, so only block references that carry attributes can be
            // picked.
            TypedValue[] values = new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT"),
                                                    new TypedValue((int)DxfCode.AttributesFollow, 1)};
            return ssGetSingleWithFilterPSR(values, prompt);
        }

        /// <summary>
        /// Gets a single selectionSet for line only
        /// </summary>
        /// <param name="prompt">Message display to user to make the selection</param>
        /// <returns></returns>
        public static SelectionSet ssGetSingleLine(string prompt)
        {
            // LINE matches only line entities; polylines have other DXF names and are filtered
            // out.
            return ssGetSingleWithFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "LINE") }, prompt);
        }
        /// <summary>
        /// Gets a single selectionSet for line only
        /// </summary>
        /// <param name="prompt">Message display to user to make the selection</param>
        /// <returns></returns>
        public static PromptSelectionResult ssGetSingleLinePSR(string prompt)
        {
            // Same filter as ssGetSingleLine, but the raw result is returned so the caller can
            // tell a cancel from other outcomes.
            return ssGetSingleWithFilterPSR(new TypedValue[] { new TypedValue((int)DxfCode.Start, "LINE") }, prompt);
        }
        /// <summary>
        /// Gets a single selectionSet for lightweight polyline only
        /// </summary>
        /// <param name="prompt">Message display to user to make the selection</param>
        /// <returns></returns>
        public static SelectionSet ssGetSingleLwPolyline(string prompt)
        {
            // LWPOLYLINE admits only lightweight polylines; heavyweight polylines have the DXF
            // name POLYLINE and are rejected.
            return ssGetSingleWithFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "LWPOLYLINE") }, prompt);
        }
        /// <summary>
        /// Select a single selection set with a filter(values) and a prompt
        /// </summary>
        /// <param name="values">Typed Values to use as filter in selection</param>
        /// <param name="prompt">The message displayed when you are selection objects</param>
        /// <returns></returns>
        public static SelectionSet ssGetSingleWithFilter(TypedValue[] values, string prompt)
        {
            PromptSelectionResult res = ssGetSingleWithFilterPSR(values, prompt);
            // Every non-OK status, cancel included, collapses to null, so callers cannot tell the
            // reasons apart.
            if (res.Status != PromptStatus.OK)
                return null;

            return res.Value;
        }
        /// <summary>
        /// Select a single selection set with a filter(values) and a prompt
        /// </summary>
        /// <param name="values">Typed Values to use as filter in selection</param>
        /// <param name="prompt">The message displayed when you are selection objects</param>
        /// <returns></returns>
        public static PromptSelectionResult ssGetSingleWithFilterPSR(TypedValue[] values, string prompt)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            SelectionFilter filter = new SelectionFilter(values);
            PromptSelectionOptions pso = new PromptSelectionOptions();
            // SingleOnly makes the prompt finish after one selection action instead of waiting for
            // the user to press Enter.
            pso.SingleOnly = true;
            pso.MessageForAdding = prompt;
            PromptSelectionResult res = ed.GetSelection(pso, filter);

            return res;
        }

        /// <summary>
        /// Cross Window Selection
        /// </summary>
        /// <param name="point01">First Corner</param>
        /// <param name="point02">Second Corner</param>
        public static ObjectId[] ssGetCrossWindow(Point3d point01, Point3d point02)
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            // Crossing selection takes entities inside or touching the rectangle between the two
            // corners, given in either order; it works on what is shown on screen, so the corners
            // should fall within the current view.
            PromptSelectionResult psr = ed.SelectCrossingWindow(point01, point02);
            if (psr.Status == PromptStatus.OK)
            {
                return psr.Value.GetObjectIds();
            }
            else
                return null;
        }
        /// <summary>
        /// Crossing Polygon
        /// </summary>
        /// <param name="points">Points to be used as polygon</param>
        public ObjectId[] ssGetCrossPlygon(Point3d[] points)
        {
            // This is the only instance method here, so calling it needs a Methods object.
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            Point3dCollection colPts = new Point3dCollection(points);
            // The polygon closes itself between the last and first points, so the array need not
            // repeat its first point.
            PromptSelectionResult psr = ed.SelectCrossingPolygon(colPts);
            if (psr.Status == PromptStatus.OK)
            {
                return psr.Value.GetObjectIds();
            }
            else
                return null;
        }
        /// <summary>
		/// Add all Entities within TestPointRadius[diagonalPickBoxSize] of pickPoint into a selection Set
		/// </summary>
		/// <param name="point">Point3d to be used as TestPoint in ssGetAtPoint</param>
		public static SelectionSet ssGetAtPoint(Point3d point)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;
            // The size of the test square comes from screenAspectRatio, the same helper that the
            // Tny case uses in the overloads below.
            double dbDouble = aCommon.Methods.screenAspectRatio();
            Point3d p3dTestPointMax = point.Polar(Angles.Degrees_Radians_Conversion(45d, false), dbDouble);
            Point3d p3dTestPointMin = point.Polar(Angles.Degrees_Radians_Conversion(225d, false), dbDouble);
            Point3dCollection col = new Point3dCollection();
            // The other two corners pair the X of one Polar point with the Y of the other.
            // Example: with min (9,9) and max (11,11) the polygon is (9,9), (11,9), (11,11),
            // (9,11), an axis-aligned square; the filler corners take point.Z.
            col.Add(p3dTestPointMin);
            col.Add(new Point3d(p3dTestPointMax.X, p3dTestPointMin.Y, point.Z));
            col.Add(p3dTestPointMax);
            col.Add(new Point3d(p3dTestPointMin.X, p3dTestPointMax.Y, point.Z));

            // Entities inside or crossing the square are selected; a non-OK status, such as when
            // nothing is found, returns null.
            PromptSelectionResult selRes = ed.SelectCrossingPolygon(col);
            if (selRes.Status != PromptStatus.OK)
            {
                return null;
            }
            else
            {
                return selRes.Value;
            }
        }

        public static SelectionSet ssGetAtPoint(Point3d point, int pickSize)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;
            double dbDouble = aCommon.Methods.screenAspectRatio();
            // Each pickboxSizes member maps to one screenAspectRatio helper; for example, Suprs
            // uses screenAspectRatio09. An int matching no member falls to the default, which
            // sizes the square like Lrg, not like the one-argument overload.
            switch (pickSize)
            {
                case (int)SSCommonMethods.pickboxSizes.Tny:
                    dbDouble = aCommon.Methods.screenAspectRatio();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Sml:
                    dbDouble = aCommon.Methods.screenAspectRatio02();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Med:
                    dbDouble = aCommon.Methods.screenAspectRatio03();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Lrg:
                    dbDouble = aCommon.Methods.screenAspectRatio04();
                    break;
                case (int)SSCommonMethods.pickboxSizes.LSm:
                    dbDouble = aCommon.Methods.screenAspectRatio05();
                    break;
                case (int)SSCommonMethods.pickboxSizes.MSm:
                    dbDouble = aCommon.Methods.screenAspectRatio06();
                    break;
                case (int)SSCommonMethods.pickboxSizes.LSb:
                    dbDouble = aCommon.Methods.screenAspectRatio07();
                    break;
                case (int)SSCommonMethods.pickboxSizes.MSb:
                    dbDouble = aCommon.Methods.screenAspectRatio08();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Suprs:
                    dbDouble = aCommon.Methods.screenAspectRatio09();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Wtf:
                    dbDouble = aCommon.Methods.screenAspectRatio10();
                    break;
                default:
                    dbDouble = aCommon.Methods.screenAspectRatio04();
                    break;
            }

            // From here the square is built and selected exactly as in the one-argument overload;
            // only the distance differs.
            Point3d p3dTestPointMax = point.Polar(Angles.Degrees_Radians_Conversion(45d, false), dbDouble);
            Point3d p3dTestPointMin = point.Polar(Angles.Degrees_Radians_Conversion(225d, false), dbDouble);
            Point3dCollection col = new Point3dCollection();
            col.Add(p3dTestPointMin);
            col.Add(new Point3d(p3dTestPointMax.X, p3dTestPointMin.Y, point.Z));
            col.Add(p3dTestPointMax);
            col.Add(new Point3d(p3dTestPointMin.X, p3dTestPointMax.Y, point.Z));

            PromptSelectionResult selRes = ed.SelectCrossingPolygon(col);
            if (selRes.Status != PromptStatus.OK)
            {
                return null;
            }
            else
            {
                return selRes.Value;
            }
        }
        public static SelectionSet ssGetAtPoint(Point3d point, int pickSize, bool leavePline)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;
            double dbDouble = aCommon.Methods.screenAspectRatio();
            // Same size mapping as the two-argument overload, with an unmatched int again sized
            // like Lrg.
            switch (pickSize)
            {
                case (int)SSCommonMethods.pickboxSizes.Tny:
                    dbDouble = aCommon.Methods.screenAspectRatio();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Sml:
                    dbDouble = aCommon.Methods.screenAspectRatio02();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Med:
                    dbDouble = aCommon.Methods.screenAspectRatio03();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Lrg:
                    dbDouble = aCommon.Methods.screenAspectRatio04();
                    break;
                case (int)SSCommonMethods.pickboxSizes.LSm:
                    dbDouble = aCommon.Methods.screenAspectRatio05();
                    break;
                case (int)SSCommonMethods.pickboxSizes.MSm:
                    dbDouble = aCommon.Methods.screenAspectRatio06();
                    break;
                case (int)SSCommonMethods.pickboxSizes.LSb:
                    dbDouble = aCommon.Methods.screenAspectRatio07();
                    break;
                case (int)SSCommonMethods.pickboxSizes.MSb:
                    dbDouble = aCommon.Methods.screenAspectRatio08();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Suprs:
                    dbDouble = aCommon.Methods.screenAspectRatio09();
                    break;
                case (int)SSCommonMethods.pickboxSizes.Wtf:
                    dbDouble = aCommon.Methods.screenAspectRatio10();
                    break;
                default:
                    dbDouble = aCommon.Methods.screenAspectRatio04();
                    break;
            }
            Point3d p3dTestPointMax = point.Polar(Angles.Degrees_Radians_Conversion(45d, false), dbDouble);
            Point3d p3dTestPointMin = point.Polar(Angles.Degrees_Radians_Conversion(225d, false), dbDouble);
            Point3dCollection col = new Point3dCollection();
            col.Add(p3dTestPointMin);
            col.Add(new Point3d(p3dTestPointMax.X, p3dTestPointMin.Y, point.Z));
            col.Add(p3dTestPointMax);
            col.Add(new Point3d(p3dTestPointMin.X, p3dTestPointMax.Y, point.Z));
            // When leavePline is true, a closed polyline is written into the current space along
            // the test square so the tested area stays visible in the drawing.
            if (leavePline)
            {
                // Writing to the database needs the document lock when the caller does not already
                // hold it, so it is taken before the transaction starts.
                DocumentLock docLock = Application.DocumentManager.MdiActiveDocument.LockDocument();
                using (Transaction trans = doc.TransactionManager.StartTransaction())
                {
                    // CurrentSpaceId is model space or the active paper space, whichever is
                    // current, so the marker lands where the user is working.
                    BlockTableRecord btRec = (BlockTableRecord)trans.
                        GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                    // Create tiny pline through the test points to visually see TestPoint Selection Point
                    double Round = aCommon.Methods.screenAspectRatio05();
                    DoubleCollection doubleColl = new DoubleCollection();
                    Plane plane = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
                    // col always holds four points here, so only Round decides; a zero or negative
                    // width skips the polyline, while the transaction still commits.
                    if ((col.Count > 0) && (Round > 0))
                    {
                        Polyline pwTest = new Polyline(col.Count);
                        Polyline pDEBUGPline = new Polyline(4);
                        // Each vertex is inserted at index 0, so the stored order is the reverse
                        // of col (col[3] first); closed, it still traces the same square.
                        // Convert2d onto the XY plane keeps X and Y, and Round is both the start
                        // and end width of every segment.
                        pwTest.AddVertexAt(0, col[0].Convert2d(plane), 0, Round, Round); //point1
                        pwTest.AddVertexAt(0, col[1].Convert2d(plane), 0, Round, Round); //point2
                        pwTest.AddVertexAt(0, col[2].Convert2d(plane), 0, Round, Round); //point3
                        pwTest.AddVertexAt(0, col[3].Convert2d(plane), 0, Round, Round); //point4
                        // Gives the new polyline the drawing's current layer, color and other
                        // defaults before it is appended.
                        pwTest.SetDatabaseDefaults();
                        pwTest.Closed = true;
                        btRec.AppendEntity(pwTest);
                        // Appending to the space and registering with the transaction are both
                        // required before the commit makes the new polyline part of the drawing.
                        trans.AddNewlyCreatedDBObject(pwTest, true);
                    }

                    trans.Commit();
                }
                // Releases the lock once the polyline has been committed, before the selection
                // runs.
                docLock.Dispose();
            }
            // The selection runs after the commit, so the marker polyline lying on the square's
            // edges may itself be part of the returned set.
            PromptSelectionResult selRes = ed.SelectCrossingPolygon(col);
            if (selRes.Status != PromptStatus.OK)
            {
                return null;
            }
            else
            {
                return selRes.Value;
            }
        }

        #endregion

        #region REFORMING OBJECTIDS

        public static ObjectId[] ssRemoveEntityFromSS(SelectionSet ss, ObjectId removeId)
        {
            // If removeId is absent, the ids of the set are returned as they are; otherwise the
            // array overload builds a shorter array.
            ObjectId[] ids = ss.GetObjectIds();
            if (ids.Contains(removeId))
            {
                return Methods.ssRemoveEntityFromSS(ids, removeId);
            }
            else
            {
                return ids;
            }
        }
        public static ObjectId[] ssRemoveEntityFromSS(ObjectId[] ids, ObjectId removeId)
        {
            if (ids.Contains(removeId))
            {
                // IndexOf gives the first index only, so just one occurrence is dropped. Example:
                // ids [A,B,A] with removeId A gives [B,A].
                int index = Array.IndexOf(ids, removeId);
                // The new array is one shorter; j is the next free slot and falls one behind i
                // once index has been skipped.
                ObjectId[] newArr = new ObjectId[ids.Length - 1];

                int j = 0;
                for (int i = 0; i < ids.Length; i++)
                {
                    if (i != index)
                    {
                        newArr[j] = ids[i];
                        j++;
                    }
                }

                return newArr;
            }
            else
                return ids;
        }
        #endregion
    }
}
