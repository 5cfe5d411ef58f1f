/*
 * Replaces selected catalog part symbols (block references that carry "xData") with a 2D block
 * built from catalog data, either on displaced copies or in place. Converting3DTo2D drives the
 * run. With a copy, it clones the selection through CopyMove, which fills newobjectIds, and
 * ConvertTo2D then swaps each copy. Without a copy, it loops over the selection itself. Both loops
 * read part codes from the xData, take block data from cached lists or a lookup through the
 * catalog palette's reader control, erase the old reference with RemoveBlock and place the new one
 * with insertOutPnGuts. VPointNet separately turns a view that is not a top view into a top view
 * fitted to the drawing extents.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.Runtime;
using System.Windows.Forms;
using Oid = Autodesk.AutoCAD.DatabaseServices.ObjectId;
using Oids = Autodesk.AutoCAD.DatabaseServices.ObjectIdCollection;
using VarCache = aCommon.SysVarCache;
using valid = Common.valid;
using sysVars = Common.sysVars;
using attDefs= psAcCommon.Methods;
using psSymbolMethods = psAcCommon.psSymbolMethods;
using Common;
using scaleTools;
using dictTools = dictionaryTools.Methods;
using EnterpriseManagerControl.v8;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;
using Autodesk.AutoCAD.Windows;
namespace prideRa
{
    /// <summary>
    /// All state is held in static fields shared by every method. Values such as scale3D, the part
    /// codes and the cache lists carry over from one step or one call to the next until they are
    /// overwritten or cleared.
    /// </summary>
    class Convert3DTo2D
    {    
        /// <summary>
        /// Holds the ids of the clones made by CopyMove. ConvertTo2D walks this collection, and
        /// Converting3DTo2D clears it after a successful copy run, so clones from an earlier run
        /// are not converted again.
        /// </summary>
        public static ObjectIdCollection newobjectIds = new ObjectIdCollection();
        /// <summary>
        /// Scratch collection used to pass a single id to the collection overload of RemoveBlock.
        /// ConvertTo2D clears it right after each call, so it holds at most one id between uses.
        /// </summary>
        public static ObjectIdCollection idCollection = new ObjectIdCollection();
        public static Point3d positionBlock;
        public static double rotationBlock = 0;
        /// <summary>
        /// Scale of the reference being replaced. It is set just before insertOutPnGuts runs, and
        /// insertOutPnGuts copies it onto the new reference, so the replacement keeps the old
        /// scale.
        /// </summary>
        public static Scale3d scale3D;
        /// <summary>
        /// These seven lists form a lookup cache and are read by a shared index i: entry i of each
        /// list describes the same part. Six of them are appended together after a successful
        /// catalog lookup, and all seven are cleared at the end of each conversion run.
        /// </summary>
        public static List<string> _lstPn = new List<string>();
        public static List<string> _lstEc = new List<string>();
        public static List<string> _lstCc = new List<string>();
        public static List<string> _lst2d = new List<string>();
        public static List<string> _lst3d = new List<string>();
        public static List<string> _lstBlockname = new List<string>();
        public static List<string[]> _lstBlockData = new List<string[]>();
        /// <summary>
        /// Codes read from the xData of the reference currently being processed. They are
        /// overwritten for every reference and then used to build the catalog query.
        /// </summary>
        public static string PartNumber = "";
        public static string EnterpriceCode = "";
        public static string ManufactureCode = "";
        public static bool convert3DTO2D = false;


        /// <summary>
        /// Entry point of the conversion. It asks for a selection and whether to work on a copy,
        /// then runs the copy branch (CopyMove plus ConvertTo2D) or the in-place loop below.
        /// Choosing Cancel at the first question, or No at the second, ends the command without
        /// changing the drawing.
        /// </summary>
        public static void Converting3DTo2D()
        {          
            // The catalog reader control on the palette is what performs the part lookups later.
            // If it does not exist yet, the palette is created and then hidden, so that the
            // control exists without the palette showing.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }

            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            var psPlacementOptionsValue = psCommon.registry.psPlacementOptionGet();
            // GetPoint returns points in UCS coordinates. This matrix turns them into WCS
            // coordinates, so the displacement for the copy is correct when a UCS other than world
            // is active.
            Matrix3d UserCoordinateSystemMatrix3d = ed.CurrentUserCoordinateSystem;
            PromptSelectionOptions pOpts = new PromptSelectionOptions();
            pOpts.MessageForAdding = "Select the itmes to convert to 2D ";
            PromptSelectionResult selRes = ed.GetSelection(pOpts);
            // Both flags are raised before the selection result is checked. They are lowered again
            // at the end of the copy and the in-place branch, and by the command on every early return.
            convert3DTO2D = true;
            Convert2DTo3D.convert2DTO3D = true;
            if (selRes.Status != PromptStatus.OK)
            {
                return;
            }
            // Yes leads to the copy branch and No to the in-place branch. Cancel matches neither
            // test, so the method ends.
            DialogResult resultMakeCopy = MessageBox.Show("Make a copy of drawing before converting?", "Warning",
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
            if (resultMakeCopy == DialogResult.Yes)
            {
                // Two picks define the copy offset: a base point, then a destination point that is
                // rubber-banded from that base.
                PromptPointResult getBasePointResult = ed.GetPoint("\nBase point (lower left): ");

                if (getBasePointResult.Status != PromptStatus.OK)
                {
                    return;
                }

                Point3d basePoint = getBasePointResult.Value;
                PromptPointOptions ppo = new PromptPointOptions("\nSelect the destination point: ") { BasePoint = basePoint, UseBasePoint = true };
                getBasePointResult = ed.GetPoint(ppo);
                if (getBasePointResult.Status != PromptStatus.OK)
                {
                    return;
                }
                // Calculate the displacement vector
                Vector3d displacement;
                // Both points are moved to WCS before the vector between them is taken. Example:
                // with the world UCS, a base of (0,0,0) and a destination of (100,50,0) give a
                // displacement of (100,50,0).
                Point3d basePoint1 = basePoint.TransformBy(UserCoordinateSystemMatrix3d);
                displacement = basePoint1.GetVectorTo(getBasePointResult.Value.TransformBy(UserCoordinateSystemMatrix3d));
                // Move and copy the selected objects
                ObjectId[] objectIds = selRes.Value.GetObjectIds();
                try
                { 
                    // The order matters. CopyMove fills newobjectIds, ConvertTo2D consumes it, and
                    // the collection is then cleared. The flags are lowered only when both calls
                    // finish without throwing.
                    CopyMove(objectIds, displacement);
                    ConvertTo2D();
                    newobjectIds.Clear();
                    convert3DTO2D = false;
                    Convert2DTo3D.convert2DTO3D = false;
                }
                catch (System.Exception ex)
                {
                    // Any exception from the copy or the conversion ends up here. Only the message
                    // is written, and newobjectIds and the flags are left as they were at the
                    // point of failure.
                    ed.WriteMessage("Error: " + ex.Message);
                }
            }

            // In-place branch. The selected references themselves are erased and replaced, so the
            // second warning guards against losing the 3D symbols when the drawing is saved.
            if (resultMakeCopy == DialogResult.No)

            {
                DialogResult resultSave = MessageBox.Show("Saving this drawing after converting to 2D MAY result in the loss of your 3D drawing. Continue?", "Warning",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                if (resultSave == DialogResult.Yes)
                {

                    bool blnPassed = false;
                    var pm_1 = new ProgressMeter();
                    int nNumberOfIts = newobjectIds.Count;
                    pm_1.Start("Converting to 2D");
                    pm_1.SetLimit(nNumberOfIts);
                    // One outer transaction spans the whole loop. The calls to RemoveBlock and
                    // insertOutPnGuts inside it start nested transactions, and their changes
                    // become final with the commit after the loop.
                    using (Transaction tr = db.TransactionManager.StartTransaction())
                    {
                        if (selRes.Status != PromptStatus.OK)
                        {
                            return;
                        }
                        ObjectId[] objectIds = selRes.Value.GetObjectIds();
                        foreach (ObjectId objectId in objectIds)
                        {
                            // The one-millisecond sleep and DoEvents give the progress meter a
                            // chance to repaint between objects.
                            System.Threading.Thread.Sleep(1);
                            pm_1.MeterProgress();
                            System.Windows.Forms.Application.DoEvents();

                            Entity acEnt = tr.GetObject(objectId, OpenMode.ForWrite) as Entity;
                            // Anything selected without "xData" (other blocks and entities) is
                            // left as it is.
                            if (acEnt.GetXDataForApplication("xData") == null) continue;
                            try
                            {
                            // An entity that carries "xData" but is not a BlockReference makes
                            // this cast throw. The catch at the end of the loop body writes the
                            // message and the loop moves on to the next object.
                            BlockReference blkRef = (BlockReference)tr.GetObject(objectId, OpenMode.ForRead);
                            // The xData values are read by position: index 1 holds the enterprise
                            // code, 2 the part number, 5 the manufacture code, 8 the origin text
                            // and 9 the insertion angle.
                            TypedValue[] values1 = blkRef.GetXDataForApplication("xData").AsArray();
                            // Captures the old symbol before it is erased, so that its attribute
                            // values can later be copied onto the replacement by
                            // setAttributeValues.
                            psAcCommon.psSymbol ps = psAcCommon.getPsSymbolMethods.getPsSymbol_Lite(objectId, db, tr);

                            PartNumber = values1[2].Value.ToString();
                            EnterpriceCode = values1[1].Value.ToString();
                            ManufactureCode = values1[5].Value.ToString();
                            // The origin is stored as text such as "(10,20,0)". Trimming the
                            // parentheses and splitting on commas gives "10", "20" and "0", which
                            // are parsed into the point (10,20,0).
                            string[] symbolOrigin = values1[8].Value.ToString().Trim(new char[] { '(', ')' }).Split(',');
                            CatalogPaletteControl.point3D = new Point3d(double.Parse(symbolOrigin[0]), double.Parse(symbolOrigin[1]), double.Parse(symbolOrigin[2]));
                            // This value is passed unchanged to insertOutPnGuts and becomes the
                            // new reference's Rotation.
                            CatalogPaletteControl.insertingDegrees = Convert.ToDouble(values1[9].Value.ToString());
                                // Every reference passes its own scale on, as in ConvertTo2D.
                                scale3D = blkRef.ScaleFactors;
                                // blnPassed is lowered only here, for project symbols. It is
                                // raised by a cache hit below, and the catalog lookup further down
                                // runs only while it is false.
                                if (acEnt != null && attDefs.isThisAProjectSymbol(acEnt.Id) == true)
                                {
                                    blnPassed = false;
                                }
                                // Cache scan. Entry i is reused when its part number matches and
                                // both of its drawing names are non-empty. The new block is then
                                // inserted from the cached block name and block data, with no
                                // catalog query.
                                if ((_lstPn.Count()) > 0)
                                {
                                    for (int i = 0; i < _lstPn.Count(); i++)
                                    {
                                        if (_lstPn[i].ToString() == PartNumber && !string.IsNullOrEmpty(_lst2d[i]) && !string.IsNullOrEmpty(_lst3d[i]))
                                        {
                                            if (!string.IsNullOrEmpty(psSymbolMethods.make2d3dBlockName(_lstEc[i], _lstCc[i], _lst2d[i], _lst3d[i])))
                                            {
                                                // "2D" is passed as the placement option. The
                                                // insertion point and angle are the ones just parsed
                                                // from the xData, so the replacement lands where the
                                                // old symbol's origin was recorded.
                                                insertPn.brPnId = insertOutPnGuts("2D", _lstBlockname[i], _lstEc[i], _lstBlockData[i], CatalogPaletteControl.point3D, CatalogPaletteControl.insertingDegrees);
                                            }
                                            blnPassed = true;
                                        }
                                    }
                                }
                                // Catalog lookup path. It is used when the reference has a part
                                // number and no cache hit has raised blnPassed.
                                if (!string.IsNullOrEmpty(PartNumber) && blnPassed == false)
                                {
                                    symbolOrigin = values1[8].Value.ToString().Trim(new char[] { '(', ')' }).Split(',');
                                    CatalogPaletteControl.point3D = new Point3d(double.Parse(symbolOrigin[0]), double.Parse(symbolOrigin[1]), double.Parse(symbolOrigin[2]));
                                    CatalogPaletteControl.insertingDegrees = Convert.ToDouble(values1[9].Value.ToString());
                                    // Removing the handler before adding it keeps exactly one
                                    // subscription. In C#, removing a delegate that is not
                                    // attached does nothing, so this pair is also fine on the
                                    // first call.
                                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= CatalogPaletteControl.MfcInformationDataChanged;
                                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += new EventHandler<CatalogReaderControl.MfcInformationDataChangedEventArgs>(CatalogPaletteControl.MfcInformationDataChanged);
                                    // The query identifies the part by enterprise code, catalog
                                    // code and part name. The other fields are blanked and the ID
                                    // is set to zero.
                                    EnterpriseManagerControl.v8.ManufactureInformation mfcInfo = new EnterpriseManagerControl.v8.ManufactureInformation();
                                    mfcInfo.Code = EnterpriceCode;
                                    mfcInfo.CatalogInfo.Code = ManufactureCode;
                                    mfcInfo.CatalogInfo.Name = "";
                                    mfcInfo.CatalogInfo.Version = "";
                                    mfcInfo.PartInformation.ID = 0;
                                    mfcInfo.PartInformation.Name = PartNumber;
                                    mfcInfo.PartInformation.Description = "";
                                    EnterpriseManagerControl.v8.ManufactureInformation infoReturn = CatalogPaletteControl.catalogReaderControl1.GetPartInformation(mfcInfo);
                                    // The lookup counts as usable unless the query object's error
                                    // message contains this inactive or unavailable text. In that
                                    // case the original reference is kept and nothing is inserted.
                                    if (!mfcInfo.ErrorInformation.Message.Contains("is not active or not available"))
                                    {
                                        // The original is erased, in its own nested transaction,
                                        // before the drawing names are checked.
                                        RemoveBlock(new[] { objectId });
                                        // Reloads the cross-reference data into
                                        // CatalogPaletteControl.blockData. insertOutPnGuts reads
                                        // that array by position, and it is also stored in the
                                        // cache.
                                        CatalogPaletteControl.ReadXMLFile();
                                        CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);
                                        // A replacement is built only when the catalog returns
                                        // both a 2D and a 3D drawing name, since make2d3dBlockName
                                        // takes both.
                                        if (infoReturn != null && !string.IsNullOrEmpty(infoReturn.PartInformation.Drawing2D) && !string.IsNullOrEmpty(infoReturn.PartInformation.Drawing3D))
                                        {
                                            var mfcInfoTemp = psSymbolMethods.make2d3dBlockName(mfcInfo.Code, infoReturn.CatalogInfo.Code, infoReturn.PartInformation.Drawing2D, infoReturn.PartInformation.Drawing3D);
                                            // The six parallel lists are appended together so that
                                            // index i stays aligned across them for later cache
                                            // hits.
                                            _lstEc.Add(EnterpriceCode);
                                            _lstCc.Add(ManufactureCode);
                                            _lst2d.Add(infoReturn.PartInformation.Drawing2D);
                                            _lst3d.Add(infoReturn.PartInformation.Drawing3D);
                                            _lstBlockData.Add(CatalogPaletteControl.blockData);
                                            _lstBlockname.Add(mfcInfoTemp);
                                            if (!string.IsNullOrEmpty(mfcInfoTemp))
                                            {
                                                insertPn.brPnId = insertOutPnGuts("2D", mfcInfoTemp, mfcInfo.Code, CatalogPaletteControl.blockData, CatalogPaletteControl.point3D, CatalogPaletteControl.insertingDegrees);
                                                // If the insertion produced a reference, the
                                                // attribute values of the old symbol, captured in
                                                // ps, are written onto it.
                                                if (!insertPn.brPnId.IsNull) attDefs.setAttributeValues(tr, (BlockReference)tr.GetObject(insertPn.brPnId, OpenMode.ForRead), ps);
                                            }
                                        }
                                    }
                                }
                            }
                            catch (System.Exception ex)
                            {
                                // The per-object catch writes the error and lets the loop continue
                                // with the next selected object.
                                ed.WriteMessage("Error: " + ex.Message);
                            }
                        }
                        tr.Commit();
                    }
                    // The cache is cleared after the commit, so every run starts with an empty
                    // cache and queries the catalog again.
                    _lstEc.Clear();
                    _lstCc.Clear();
                    _lstPn.Clear();
                    _lst2d.Clear();
                    _lst3d.Clear();
                    _lstBlockData.Clear();
                    _lstBlockname.Clear();
                    convert3DTO2D = false;
                    Convert2DTo3D.convert2DTO3D = false;
                    pm_1.Stop();
                }
                if (resultSave == DialogResult.No)
                {
                    return;
                }
            }
        }
        /// <summary>
        /// Copies each given entity into the current space and moves the copy by disp. The
        /// originals are left untouched, and each new id is appended to newobjectIds for
        /// ConvertTo2D.
        /// </summary>
        public static void CopyMove(ObjectId[] objectIds, Vector3d disp)
        {
            Database db = Application.DocumentManager.MdiActiveDocument.Database;
            {
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    // Open the current space for write
                    BlockTableRecord currentSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                    foreach (ObjectId objectId in objectIds)
                    {
                        // Clone yields a copy that is not yet in any database. Passing false as
                        // openErased makes an erased id fail here instead of being opened.
                        Entity entity = (Entity)((Entity)tr.GetObject(objectId, OpenMode.ForWrite, false)).Clone();
                        // The copy must be appended to the space and registered with the
                        // transaction before the commit; otherwise it never becomes part of the
                        // drawing.
                        currentSpace.AppendEntity(entity);
                        tr.AddNewlyCreatedDBObject(entity, true);
                        // The displacement matrix moves the copy by the vector alone, with no
                        // rotation or scaling. Example: a copy at (5,5,0) moved by (100,50,0) ends
                        // up at (105,55,0).
                        entity.TransformBy(Matrix3d.Displacement(disp));
                        newobjectIds.Add(entity.Id);                     
                    }
                    tr.Commit();
                }
            }
        }
        /// <summary>
        /// Erases each given entity in a transaction of its own. When called while an outer
        /// transaction is open, as both conversion loops do, this transaction is nested and its
        /// erasures become final only with the outer commit.
        /// </summary>
        public static void RemoveBlock(ObjectId[] objectIds)
        {
           var db = Application.DocumentManager.MdiActiveDocument.Database;
            {
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    BlockTableRecord currentSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                    foreach (ObjectId objectId in objectIds)
                    {
                        Entity entity = (Entity)tr.GetObject(objectId, OpenMode.ForWrite, false);
                        entity.Erase();
                    }
                    tr.Commit();
                }
            }
        }
        /// <summary>
        /// Same as the array overload, for an ObjectIdCollection. ConvertTo2D uses it through the
        /// one-id idCollection.
        /// </summary>
        public static void RemoveBlock(ObjectIdCollection objectIds)
        {
            var db = Application.DocumentManager.MdiActiveDocument.Database;
            {
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    BlockTableRecord currentSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                    foreach (ObjectId objectId in objectIds)
                    {
                        Entity entity = (Entity)tr.GetObject(objectId, OpenMode.ForWrite, false);
                        entity.Erase();
                    }
                    tr.Commit();
                }
            }
        }
        /// <summary>
        /// Converts the clones listed in newobjectIds. For each one it reads the xData, erases the
        /// clone and inserts a 2D replacement at the clone's own position, using the cache or a
        /// catalog lookup. The cache lists are cleared at the end.
        /// </summary>
        public static void ConvertTo2D()
        {
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            Database db = acDoc.Database;
            bool blnPFound = false;
            var pm_1 = new ProgressMeter();
            int nNumberOfIts = newobjectIds.Count;
            pm_1.Start("Converting to 2D");
            pm_1.SetLimit(nNumberOfIts);
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                // Loops over every clone, including those without "xData", so the progress meter
                // limit matches the count of newobjectIds.
                foreach (ObjectId objectId in newobjectIds)
                {
                    System.Threading.Thread.Sleep(1);
                    pm_1.MeterProgress();
                    System.Windows.Forms.Application.DoEvents();
                    // Copies that are no block with "xData" stay in the drawing as plain displaced
                    // entities.
                    if (tr.GetObject(objectId, OpenMode.ForRead) is BlockReference && tr.GetObject(objectId, OpenMode.ForRead).GetXDataForApplication("xData") != null)
                    {
                        BlockReference blkRef = (BlockReference)tr.GetObject(objectId, OpenMode.ForRead);
                        // The clone's position is used instead of the origin stored at xData index
                        // 8. That stored origin belongs to the source reference, while the clone
                        // has been moved by the displacement.
                        Point3d blockPos = blkRef.Position;
                        TypedValue[] values1 = blkRef.GetXDataForApplication("xData").AsArray();
                        psAcCommon.psSymbol ps = psAcCommon.getPsSymbolMethods.getPsSymbol_Lite(objectId, db, tr);
                        PartNumber = values1[2].Value.ToString();
                        EnterpriceCode = values1[1].Value.ToString();
                        ManufactureCode = values1[5].Value.ToString();
                        try
                        {
                            Entity acEnt = tr.GetObject(objectId, OpenMode.ForWrite) as Entity;
                            scale3D = blkRef.ScaleFactors;
                            // Reset for each clone; the catalog lookup below runs only while it is
                            // false.
                            blnPFound = false;
                            CatalogPaletteControl.point3D = blockPos;
                            CatalogPaletteControl.insertingDegrees = Convert.ToDouble(values1[9].Value.ToString());
                            // Same cache rule as the in-place loop: a match on part number with
                            // both drawing names present reuses entry i.
                            if ((_lstPn.Count()) > 0)
                            {
                                for (int i = 0; i < _lstPn.Count(); i++)
                                {
                                    if (_lstPn[i].ToString() == PartNumber && !string.IsNullOrEmpty(_lst2d[i]) && !string.IsNullOrEmpty(_lst3d[i]))
                                    {
                                        if (!string.IsNullOrEmpty(psSymbolMethods.make2d3dBlockName(_lstEc[i], _lstCc[i], _lst2d[i], _lst3d[i])))
                                        {
                                            // The clone is erased through the collection overload
                                            // of RemoveBlock, and idCollection is emptied at once
                                            // so that the next call erases only its own clone.
                                            idCollection.Add(acEnt.Id);
                                            RemoveBlock(idCollection);
                                            idCollection.Clear();
                                            insertPn.brPnId = insertOutPnGuts("2D", _lstBlockname[i], _lstEc[i], _lstBlockData[i], CatalogPaletteControl.point3D, CatalogPaletteControl.insertingDegrees);
                                        }
                                    }
                                }
                            }
                            if (!string.IsNullOrEmpty(PartNumber) && blnPFound == false)
                            {
                                CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= CatalogPaletteControl.MfcInformationDataChanged;
                                CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += new EventHandler<CatalogReaderControl.MfcInformationDataChangedEventArgs>(CatalogPaletteControl.MfcInformationDataChanged);
                                EnterpriseManagerControl.v8.ManufactureInformation mfcInfo = new EnterpriseManagerControl.v8.ManufactureInformation();
                                mfcInfo.Code = EnterpriceCode;
                                mfcInfo.CatalogInfo.Code = ManufactureCode;
                                mfcInfo.CatalogInfo.Name = "";
                                mfcInfo.CatalogInfo.Version = "";
                                mfcInfo.PartInformation.ID = 0;
                                mfcInfo.PartInformation.Name = PartNumber;
                                mfcInfo.PartInformation.Description = "";
                                EnterpriseManagerControl.v8.ManufactureInformation infoReturn = CatalogPaletteControl.catalogReaderControl1.GetPartInformation(mfcInfo);
                                // blockData is reloaded from the XML file before the check below,
                                // because that check reads blockData rather than the lookup
                                // result.
                                CatalogPaletteControl.ReadXMLFile();
                                CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);
                                // blockData indexes 2 and 3 are the positions insertOutPnGuts
                                // reads as the 2D and 3D drawing names. Unlike the in-place loop,
                                // this path does not test the query's error message.
                                if (infoReturn != null && !string.IsNullOrEmpty(CatalogPaletteControl.blockData[2]) && !string.IsNullOrEmpty(CatalogPaletteControl.blockData[3]))
                                {
                                    idCollection.Add(acEnt.Id);
                                    RemoveBlock(idCollection);
                                    idCollection.Clear();
                                    // The block name is built from the lookup result's catalog
                                    // code and drawing names. It is then cached with the codes
                                    // read from the xData.
                                    var mfcInfoTemp = psSymbolMethods.make2d3dBlockName(mfcInfo.Code, infoReturn.CatalogInfo.Code, infoReturn.PartInformation.Drawing2D, infoReturn.PartInformation.Drawing3D);                                
                                    _lstEc.Add(EnterpriceCode);
                                    _lstCc.Add(ManufactureCode);
                                    _lst2d.Add(infoReturn.PartInformation.Drawing2D);
                                    _lst3d.Add(infoReturn.PartInformation.Drawing3D);
                                    _lstBlockData.Add(CatalogPaletteControl.blockData);
                                    _lstBlockname.Add(mfcInfoTemp);
                                    if (!string.IsNullOrEmpty(mfcInfoTemp))
                                    {
                                        // Same insertion as in the in-place loop. The point is the
                                        // clone's position, and the attributes of the clone's
                                        // symbol are copied onto the new reference.
                                        insertPn.brPnId = insertOutPnGuts("2D", mfcInfoTemp, mfcInfo.Code, CatalogPaletteControl.blockData, CatalogPaletteControl.point3D, CatalogPaletteControl.insertingDegrees);
                                        if (!insertPn.brPnId.IsNull) attDefs.setAttributeValues(tr, (BlockReference)tr.GetObject(insertPn.brPnId, OpenMode.ForRead), ps);
                                    }
                                }
                            }
                        }
                        catch (System.Exception ex)
                        {
                            ed.WriteMessage("Error: " + ex.Message);
                        }
                    }
                }
                tr.Commit();
            }
            // The cache is cleared only after the commit. Converting3DTo2D clears newobjectIds
            // itself once this method returns.
            _lstEc.Clear();
            _lstCc.Clear();
            _lstPn.Clear();
            _lst2d.Clear();
            _lst3d.Clear();
            _lstBlockData.Clear();
            _lstBlockname.Clear();
            pm_1.Stop();
        }

        /// <summary>
        /// Places a reference to a part block, defining the block first if it is missing, and fills
        /// its attributes from values. The block name used depends on the placement option. The id
        /// of the new reference is returned and also stored in insertPn.brPnId; ObjectId.Null is
        /// returned when the block cannot be defined.
        /// </summary>
        public static Autodesk.AutoCAD.DatabaseServices.ObjectId insertOutPnGuts(string psPlacementOptionsValue, string blockName, string psEnterpriseCode, string[] values, Autodesk.AutoCAD.Geometry.Point3d point, double degrees)
        {
            Autodesk.AutoCAD.DatabaseServices.ObjectId brPnIdTemp;
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = acDoc.Editor;
            Database acCurDb = acDoc.Database;
            Autodesk.AutoCAD.DatabaseServices.BlockTable acBlkTbl;
            Autodesk.AutoCAD.DatabaseServices.BlockTableRecord acBlkTblRec;
            Autodesk.AutoCAD.DatabaseServices.BlockReference blkRef;
            // values is read by fixed position: 0 description, 1 code, 2 2D drawing, 3 3D drawing,
            // 4 catalog code, then manufacturer through connection 2 at indexes 5 to 17. It
            // therefore needs at least 18 entries.
            string mfcInformationCatalogCode = values[4];
            string mfcInformationCode = values[1];
            string mfcInformationDrawing2D = values[2];
            string mfcInformationDrawing3D = values[3];
            string mfcInformationDescription = values[0];
            string mfcInformationManufacturer = values[5];
            string mfcInformationProductLine = values[6];
            string mfcInformationProduct = values[7];
            string mfcInformationModel = values[8];
            string mfcInformationSize = values[9];
            string mfcInformationRating = values[10];
            string mfcInformationFinish = values[11];
            string mfcInformationMaterial = values[12];
            string mfcInformationArrangement = values[13];
            string mfcInformationProtection = values[14];
            string mfcInformationAdditionalInformation = values[15];
            string mfcInformationConn1 = values[16];
            string mfcInformationConn2 = values[17];
            // Each set lists the attribute tags that count as one field. The attribute loop below
            // tests a tag against these sets.
            string[] attributesPartNum = attDefs.attDefsPartNum;
            string[] attributesEnterpriseCode = attDefs.attDefsEnterpriseCode;
            string[] attributesCatalogCode = attDefs.attDefsCatalogCode;
            string[] attributesQty = attDefs.attDefsQty;
            string[] attributesOptions = attDefs.attDefsOptions;
            string[] attributesTag1 = attDefs.attDefsTag1;
            string[] attributesTag2 = attDefs.attDefsTag2;
            string[] attributesTag3 = attDefs.attDefsTag3;
            string[] attributesTag4 = attDefs.attDefsTag4;
            string[] attributesTag5 = attDefs.attDefsTag5;
            string[] attributesDescrip = attDefs.attDefsDescrip;
            string[] attributesIText = attDefs.attDefsIText;
            string[] attributesIText2 = attDefs.attDefsIText2;
            string[] attributesIText3 = attDefs.attDefsIText3;
            string[] attributesIText4 = attDefs.attDefsIText4;
            string[] attributesIText5 = attDefs.attDefsIText5;
            string[] attributesIText6 = attDefs.attDefsIText6;
            string[] attributesConn1 = attDefs.attDefsConn1;
            string[] attributesConn2 = attDefs.attDefsConn2;
            string[] attributesConn3 = attDefs.attDefsConn3;
            string[] attributesConn4 = attDefs.attDefsConn4;

            // Under the combined 2D/3D option, a missing drawing name is filled from the other
            // one, so both names are present if either one is.
            if (psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (mfcInformationDrawing3D == "")
                {
                    mfcInformationDrawing3D = mfcInformationDrawing2D;
                }
                if (mfcInformationDrawing2D == "")
                {
                    mfcInformationDrawing2D = mfcInformationDrawing3D;
                }
            }

            string mfcInfo3d = null;
            // The 3D block name is derived only for the 3D and combined options. A name already
            // ending in "-3" is used as it is; any other name goes through makeUniqueSymbol3d.
            // Example: "ABC-3" is kept, while "ABC" becomes makeUniqueSymbol3d("ABC").
            if (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (valid.str(mfcInformationDrawing3D) == true)
                {
                    if (mfcInformationDrawing3D.Substring(mfcInformationDrawing3D.Length - 2) != "-3")
                    {
                        mfcInfo3d = attDefs.makeUniqueSymbol3d(mfcInformationDrawing3D);
                    }
                    else
                    {
                        mfcInfo3d = mfcInformationDrawing3D;
                    }
                }
             }


            // The 2D option inserts the 2D drawing and drops the 3D name. The 3D option inserts
            // the derived 3D name and drops the 2D name. Any other option keeps the blockName
            // passed by the caller.
            if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue))
            {
                blockName = mfcInformationDrawing2D;
                mfcInformationDrawing3D = null;
            }
            else if (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue))
            {
                blockName = mfcInfo3d;
                mfcInformationDrawing2D = null;
            }

            using (var tr = acDoc.TransactionManager.StartTransaction())
            { 
                acBlkTbl = (Autodesk.AutoCAD.DatabaseServices.BlockTable)tr.GetObject(acCurDb.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                acBlkTblRec = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(acCurDb.CurrentSpaceId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                // A missing definition is built by makePnBlockDefMethod within this transaction,
                // and the check is then repeated.
                if (!acBlkTbl.Has(blockName))
                {
                    acBlkTbl.UpgradeOpen();
                    MakePnBlockDefNew.makePnBlockDefMethod(psPlacementOptionsValue, acDoc, acCurDb, tr, acBlkTbl, mfcInformationDescription, psEnterpriseCode, insertPn.psSyladsSymbols, mfcInformationDrawing2D, mfcInformationDrawing3D, mfcInfo3d, blockName, false);
                    // If the block is still missing, the part code plus a comma is appended to
                    // outPN.tempPartNumber and outPN.checkError is raised. Returning here disposes
                    // the transaction without a commit, which rolls back anything created in it.
                    // Example: "A," followed by code "B" becomes "A,B,".
                    if (!acBlkTbl.Has(blockName))
                    {
                        acDoc.Editor.WriteMessage(
                                "\nBlock not found.");
                        outPN.tempPartNumber = outPN.tempPartNumber + values[1] + ",";
                        outPN.checkError = true;
                        brPnIdTemp = Autodesk.AutoCAD.DatabaseServices.ObjectId.Null;
                        return brPnIdTemp;
                    }
                }
                // fromVectors are the node vectors handed to the jig. Under 2D they come from the
                // 2D definition, measured from its origin. Otherwise they come from the 2D
                // definition only under the combined option when that block exists, and fall back
                // to the inserted definition's origin alone.
                Autodesk.AutoCAD.Geometry.Vector3d[] fromVectors;
                if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue))
                {
                    {
                        Autodesk.AutoCAD.DatabaseServices.BlockTableRecord blkDef = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(acBlkTbl[mfcInformationDrawing2D], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                        Autodesk.AutoCAD.Geometry.Vector3d defbase = new Autodesk.AutoCAD.Geometry.Vector3d(blkDef.Origin.X, blkDef.Origin.Y, blkDef.Origin.Z);
                        fromVectors = blockTools.Methods.getBlockReferenceNodeVectors(blkDef, tr, defbase);
                    }
                }
                else
                {
                    Autodesk.AutoCAD.DatabaseServices.BlockTableRecord blkDef = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(acBlkTbl[blockName], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                    Autodesk.AutoCAD.Geometry.Vector3d defbase = new Autodesk.AutoCAD.Geometry.Vector3d(blkDef.Origin.X, blkDef.Origin.Y, blkDef.Origin.Z);
                    fromVectors = null;
                    if (psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && blockTools.Methods.existBlock(mfcInformationDrawing2D))
                    {
                        fromVectors = blockTools.Methods.getBlockReferenceNodeVectors((Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(acBlkTbl[mfcInformationDrawing2D], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), tr, defbase);
                    }
                    else
                        fromVectors = new Autodesk.AutoCAD.Geometry.Vector3d[] { defbase };
                }
                Autodesk.AutoCAD.DatabaseServices.BlockTableRecord owner;
                if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue))
                {
                    owner = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(acBlkTbl[mfcInformationDrawing2D], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                }
                else
                    owner = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(acBlkTbl[blockName], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                // The reference starts at the origin and then gets the caller's point and angle.
                // It also gets the static scale3D, which the conversion loops set from the
                // replaced reference just before the call.
                blkRef = new Autodesk.AutoCAD.DatabaseServices.BlockReference(new Autodesk.AutoCAD.Geometry.Point3d(), owner.ObjectId);
                blkRef.Position = point;
                blkRef.Rotation = degrees;
                blkRef.ScaleFactors = scale3D;
                acBlkTblRec.AppendEntity(blkRef);
                tr.AddNewlyCreatedDBObject(blkRef, true);
                // The id is stored before the commit, so insertPn.brPnId already names the new
                // reference while the jig runs.
                insertPn.brPnId = blkRef.ObjectId;
                Dictionary<Autodesk.AutoCAD.DatabaseServices.ObjectId, AttInfo> attInfo = null;
                if (!(blkRef.ObjectId == Autodesk.AutoCAD.DatabaseServices.ObjectId.Null))
                {
                    attInfo = Methods.getDictionaryAttributeInformation(tr, owner, blkRef);
                }
                // The snap settings are changed only inside this using block. SetSnap and
                // ResetSnap surround the jig's creation and cleanup.
                using (new aCommon.SysVarCache())
                {
                    insertPn.SetSnap();
                    var jig = new BlockJig(tr, blkRef, attInfo, fromVectors);
                    jig.Cleanup();
                    insertPn.ResetSnap();
                }
                // Each tag is tested against the sets in the order written, and only the first set
                // that contains it is filled. A value is written only when valid.str accepts it;
                // otherwise the text from the block definition stays.
                foreach (Autodesk.AutoCAD.DatabaseServices.ObjectId arId in blkRef.AttributeCollection)
                {
                    Autodesk.AutoCAD.DatabaseServices.AttributeReference attRef = tr.GetObject(arId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite) as Autodesk.AutoCAD.DatabaseServices.AttributeReference;
                    if (attRef != null)
                    {
                        if (attributesPartNum.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationCode))
                            {
                                attRef.TextString = mfcInformationCode;
                            }
                        }
                        else if (attributesEnterpriseCode.Contains(attRef.Tag))
                        {
                            if (valid.str(psEnterpriseCode))
                            {
                                attRef.TextString = psEnterpriseCode;
                            }
                        }
                        else if (attributesCatalogCode.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationCatalogCode))
                            {
                                attRef.TextString = mfcInformationCatalogCode;
                            }
                        }
                        else if (attributesQty.Contains(attRef.Tag))
                        {
                            // The quantity tags receive the material value (index 12), as mapped
                            // here.
                            if (valid.str(mfcInformationMaterial))
                            {
                                attRef.TextString = mfcInformationMaterial;
                            }
                        }
                        else if (attributesOptions.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationManufacturer))
                            {
                                attRef.TextString = mfcInformationManufacturer;
                            }
                            // A non-empty outPN.opt replaces the manufacturer value written just
                            // above, so it takes precedence.
                            if (!string.IsNullOrEmpty(outPN.opt))
                            {
                                attRef.TextString = outPN.opt;
                            }
                        }
                        else if (attributesDescrip.Contains(attRef.Tag))
                        {
                            // The description tags receive the arrangement value (index 13).
                            if (valid.str(mfcInformationArrangement))
                            {
                                attRef.TextString = mfcInformationArrangement;
                            }
                        }
                        else if (attributesIText.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationProductLine))
                            {
                                attRef.TextString = mfcInformationProductLine;
                            }
                        }
                        else if (attributesIText2.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationProduct))
                            {
                                attRef.TextString = mfcInformationProduct;
                            }
                        }
                        else if (attributesIText3.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationModel))
                            {
                                attRef.TextString = mfcInformationModel;
                            }
                        }
                        else if (attributesIText4.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationSize))
                            {
                                attRef.TextString = mfcInformationSize;
                            }
                        }
                        else if (attributesIText5.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationRating))
                            {
                                attRef.TextString = mfcInformationRating;
                            }
                        }
                        else if (attributesIText6.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationFinish))
                            {
                                attRef.TextString = mfcInformationFinish;
                            }
                        }
                        else if (attributesConn1.Contains(attRef.Tag))
                        {
                            // Connection tags 1 and 2 receive the protection and additional
                            // information values (indexes 14 and 15). Connection tags 3 and 4
                            // receive values 16 and 17.
                            if (valid.str(mfcInformationProtection))
                            {
                                attRef.TextString = mfcInformationProtection;
                            }
                        }
                        else if (attributesConn2.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationAdditionalInformation))
                            {
                                attRef.TextString = mfcInformationAdditionalInformation;
                            }
                        }
                        else if (attributesConn3.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationConn1))
                            {
                                attRef.TextString = mfcInformationConn1;
                            }
                        }
                        else if (attributesConn4.Contains(attRef.Tag))
                        {
                            if (valid.str(mfcInformationConn2))
                            {
                                attRef.TextString = mfcInformationConn2;
                            }
                        }
                        else if (attributesTag1.Contains(attRef.Tag))
                        {
                            // Tag fields follow a two-step rule: insertPn.t1 is written first, and
                            // a non-empty outPN.tag1 then overwrites it. The same rule holds for
                            // tags 2 to 5.
                            if (valid.str(insertPn.t1))
                            {
                                attRef.TextString = insertPn.t1;
                            }
                            if (!string.IsNullOrEmpty(outPN.tag1))
                            {
                                attRef.TextString = outPN.tag1;
                            }
                        }
                        else if (attributesTag2.Contains(attRef.Tag))
                        {
                            if (valid.str(insertPn.t2))
                            {
                                attRef.TextString = insertPn.t2;
                            }
                            if (!string.IsNullOrEmpty(outPN.tag2))
                            {
                                attRef.TextString = outPN.tag2;
                            }
                        }
                        else if (attributesTag3.Contains(attRef.Tag))
                        {
                            if (valid.str(insertPn.t3))
                            {
                                attRef.TextString = insertPn.t3;
                            }
                            if (!string.IsNullOrEmpty(outPN.tag3))
                            {
                                attRef.TextString = outPN.tag3;
                            }
                        }
                        else if (attributesTag4.Contains(attRef.Tag))
                        {
                            if (valid.str(insertPn.t4))
                            {
                                attRef.TextString = insertPn.t4;
                            }
                            if (!string.IsNullOrEmpty(outPN.tag4))
                            {
                                attRef.TextString = outPN.tag4;
                            }
                        }
                        else if (attributesTag5.Contains(attRef.Tag))
                        {
                            if (valid.str(insertPn.t5))
                            {
                                attRef.TextString = insertPn.t5;
                            }
                            if (!string.IsNullOrEmpty(outPN.tag5))
                            {
                                attRef.TextString = outPN.tag5;
                            }
                        }
                    }
                }
                // Committing makes the new reference, any new block definition and the attribute
                // texts part of the drawing.
                tr.Commit();
            }
            return blkRef.ObjectId;
        }

        /// <summary>
        /// If the current view is not an orthographic top view, it is turned to look straight down
        /// and fitted to the drawing extents. The result is saved as the named view "VPNetView" if
        /// that name is free, and made current.
        /// </summary>
        public static void VPointNet()
        {
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Database acCurDb = acDoc.Database;
            Editor ed = acDoc.Editor;
            try
            {
                ViewTableRecord vtr = ed.GetCurrentView();
                // The check compares the enum's text with "TopView", so any other orthographic
                // setting, or none, leads to the change.
                if (vtr.ViewOrthographic.ToString() != "TopView") 
                {
                    using (Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
                    {
                        ViewTable vt = acTrans.GetObject(acCurDb.ViewTableId, OpenMode.ForRead) as ViewTable;
                        // An angle of 270 degrees in the XY plane and 90 degrees from it gives a
                        // direction of (0,0,1), which looks down the Z axis (see
                        // ComputeViewDirection).
                        vtr.ViewDirection = ComputeViewDirection(DegToRad(270.0), DegToRad(90.0));
                        vtr.Name = "VPNetView";
                        // Refreshes Extmin and Extmax so that the fit uses the current drawing
                        // content.
                        acCurDb.UpdateExt(true);
                        SetViewToExtents(new Extents3d(acCurDb.Extmin, acCurDb.Extmax), vtr);
                        // The record is added to the view table only when no view of that name
                        // exists. An existing "VPNetView" is left unchanged.
                        if (!vt.Has(vtr.Name))
                        {
                            vt.UpgradeOpen();
                            vt.Add(vtr);
                            acTrans.AddNewlyCreatedDBObject(vtr, true);
                        }
                        // The editor receives a separate copy of the view settings. The copy is
                        // disposed when the block ends, and the record that may have been added to
                        // the table is left untouched.
                        using (ViewTableRecord tempNewView = new ViewTableRecord())
                        {
                            tempNewView.CopyFrom(vtr);
                            ed.SetCurrentView(tempNewView);
                        }
                        acTrans.Commit();
                    }
                }
            }
            catch (System.Exception ex)
            {
                ed.WriteMessage("Error: " + ex.Message);
            }
        }
        /// <summary>
        /// Fits view to extents while keeping its width-to-height ratio. The extents are taken into
        /// view coordinates, and the smallest height that shows them completely is chosen, with no
        /// margin.
        /// </summary>
        private static void SetViewToExtents(Extents3d extents, AbstractViewTableRecord view)
        {
            double aspect = view.Width / view.Height;
            // This builds the view-to-world transform: the plane normal to the view direction,
            // moved to the target and turned by the negative twist about it. Inverting it gives
            // the world-to-view transform that is applied to the extents.
            Matrix3d matWCS2DCS = Matrix3d.PlaneToWorld(view.ViewDirection);
            matWCS2DCS = Matrix3d.Displacement(view.Target - Point3d.Origin) * matWCS2DCS;
            matWCS2DCS = Matrix3d.Rotation(-view.ViewTwist, view.ViewDirection, view.Target) * matWCS2DCS;
            matWCS2DCS = matWCS2DCS.Inverse();
            extents.TransformBy(matWCS2DCS);
            double width = extents.MaxPoint.X - extents.MinPoint.X;
            double height = extents.MaxPoint.Y - extents.MinPoint.Y;
            Point2d center = new Point2d((extents.MaxPoint.X + extents.MinPoint.X) * 0.5, (extents.MaxPoint.Y + extents.MinPoint.Y) * 0.5);
            // If the extents are wider than the view's ratio allows, the height is grown to fit
            // the width. Example: with an aspect of 2, extents 300 wide and 100 tall give a height
            // of 150 and a width of 300. Extents 100 by 100 keep a height of 100 and get a width
            // of 200.
            if (width > (height * aspect))
                height = width / aspect;
            view.Height = height;
            view.Width = (height * aspect);
            view.CenterPoint = center;
        }
        /// <summary>
        /// The direction is X turned by angleInXyPlane about Z, then tilted by angleFromXyPlane
        /// about the axis at right angles to it within the XY plane. Example: 270 degrees gives
        /// (0,-1,0) and the axis (-1,0,0); a 90-degree tilt then gives (0,0,1), up to rounding.
        /// </summary>
        private static Vector3d ComputeViewDirection(double angleInXyPlane, double angleFromXyPlane)
        {
            Vector3d dir = Vector3d.XAxis.RotateBy(angleInXyPlane, Vector3d.ZAxis);
            Vector3d ortho = dir.CrossProduct(Vector3d.ZAxis);
            return dir.RotateBy(angleFromXyPlane, ortho);
        }
        /// <summary>
        /// Converts degrees to radians. Example: 270 gives 3π/2, about 4.712, and 90 gives π/2,
        /// about 1.571.
        /// </summary>
        private static double DegToRad(double deg)
        {
            return (((deg) * System.Math.PI) / 180.0);
        }
    }
}
