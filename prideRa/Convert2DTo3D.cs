/*
 * Converts selected 2D symbol block references in the active AutoCAD drawing into 3D block
 * references at the same position, rotation and scale, either in place or on displaced copies.
 * Converting2DTo3D drives the run. For each block reference it first reuses catalog results cached
 * earlier in the run by part number, then rebuilds multi-graphic parts from "xData" extended data,
 * and falls back to a catalog lookup when neither placed a block. The insert methods find or build
 * a block definition, place a reference, run a jig and leave the new id in insertPn.brPnId, which
 * the driver checks before erasing the original. State passes through static fields of this class
 * and of CatalogPaletteControl, so the per-item reset and the end-of-run clearing keep one block
 * or run from leaking into the next. VPointNet and its helpers separately turn a top view into an
 * oblique view zoomed to the drawing extents.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;
using Configura.Lib;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.GraphicsInterface;
using System.IO;
using EnterpriseManagerControl.v8;
using psCommon;
using aCommon;
using static psCommon.registry;
using static aCommon.sysvars;
using static prideRa.outPN;
using static psAcCommon.Methods;
using static psAcCommon.psSymbolMethods;
using psAcCommon;
using blockTools;
using layerTools;
using selectionSetTools;
using dictionaryTools;

namespace prideRa
{
    /// <summary>
    /// Has only static members; the conversion state lives in the static fields at the end of the
    /// class and is read and written by several methods in turn, so their call order matters.
    /// </summary>
    class Convert2DTo3D
    {
        public static string[] XdataFromAttribute { get; set;} = null;
        /// <summary>
        /// Command body: prompts for a selection, optionally copies it to a displaced location,
        /// then converts each block reference inside one outer transaction. An item counts as
        /// converted when insertPn.brPnId is non-null after the attempts; only then is the original
        /// erased and its attribute values copied onto the new reference. Items that fail keep
        /// their 2D block, and per-item errors are written to the command line without stopping the
        /// loop.
        /// </summary>
        public static void Converting2DTo3D()
        {
          


            // The catalog reader control is needed for the part lookups below; when it does not
            // exist yet the palette is built and then hidden, so the conversion runs without
            // showing it.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
                
            }
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            string psPlacementOptionsValue = registry.psPlacementOptionGet();
            // The UCS matrix is used to turn the picked points into world coordinates for the copy
            // displacement.
            Matrix3d m = ed.CurrentUserCoordinateSystem;
            

            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = "Select the items to convert to 3D ";
            PromptSelectionResult res = ed.GetSelection(pso);
            // Both conversion flags are raised before the selection status is checked. They are
            // lowered again once the whole selection is converted, and by the command on every early return.
            Convert2DTo3D.convert2DTO3D = true;
            Convert3DTo2D.convert3DTO2D = true;
            ObjectId[] objectIds = null;
           

            // A cancelled selection ends the command before any dialog or database change.
            if (res.Status != PromptStatus.OK) return;
            // Set up message dialog to ask if user wants to make a copy
             DialogResult dr = MessageBox.Show("Make a copy of drawing before converting?", "Warning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning);
            // Yes converts copies placed elsewhere. No converts the selected blocks in place after
            // a second warning. Cancel reaches neither branch below.
            if (dr == DialogResult.Yes) 
            {
                //Prompt for the start point
                PromptPointResult ppr = ed.GetPoint("\nBase point (lower left): ");
                // Escaping either point prompt leaves the drawing unchanged.
                if (ppr.Status != PromptStatus.OK) return;
                Point3d ptStart = (Point3d)ppr.Value;

                //Prompt for the end point
                PromptPointOptions ppo = new PromptPointOptions("\nSelect the destination point: ");
                ppo.BasePoint = ptStart;
                ppo.UseBasePoint = true;
                ppr = ed.GetPoint(ppo);
                // GetPoint returns UCS coordinates, so both points are transformed by the UCS
                // matrix before the vector is taken, giving a world displacement as TransformBy
                // expects. With the world UCS, picking (0,0,0) then (100,0,0) gives (100,0,0).
                if (ppr.Status != PromptStatus.OK) return;

                //Create a vector from those points
                Vector3d disp = ptStart.TransformBy(m).GetVectorTo(ppr.Value.TransformBy(m)); 
                objectIds = res.Value.GetObjectIds();
                try
                {
                    //Move the entities
                    CopyMove(objectIds, disp);
                    // From here on the conversion works on the clones collected by CopyMove, not
                    // on the selected originals. Clones on locked layers are neither moved nor
                    // collected, so they are left out of the conversion.
                    objectIds = new ObjectId[newobjectIds.Count];                    
                    for (int i = 0; i < newobjectIds.Count; i++)
                    {
                        objectIds[i] = newobjectIds[i];
                    }
                }
                catch (System.Exception ex)
                {
                    ed.WriteMessage("Error: " + ex.Message);
                    // The copy was not made, so nothing is converted and the selected originals
                    // stay as they are.
                    newobjectIds.Clear();
                    return;
                }
                
            }
            
            // Only Yes and No reach the conversion; Cancel or closing the dialog returns with
            // nothing changed.
            if (dr == DialogResult.Yes || dr == DialogResult.No)
            {
                if (dr == DialogResult.No)
                {
                    DialogResult dr2 = MessageBox.Show("Saving this drawing after converting to 3D MAY result in the loss of your 2D drawing. Continue?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning);
                    if (dr2 == DialogResult.No) return;
                }
               
                // The meter's limit is the number of clones collected by CopyMove.
                ProgressMeter progBar = new ProgressMeter();
                int count = newobjectIds.Count;
                progBar.Start("Converting to 3D");
                progBar.SetLimit(count);
                // Every item is read, and its original erased, under this one transaction; the
                // insert methods and RemoveBlock start nested transactions of their own while it
                // is active.
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    if (res.Status != PromptStatus.OK) return;
                    SelectionSet selSet = res.Value;
                    // In-place conversion has no clone list, so the selection itself is used.
                    if (objectIds == null) objectIds = selSet.GetObjectIds();
                    if (objectIds != null)
                    {
                        // The loop indexes the untouched copy while removing from the working
                        // list, which keeps the indexes valid. Anything that is not a block
                        // reference, such as lines or text, is dropped.
                        List<ObjectId> objectIdList = objectIds.ToList();
                        List<ObjectId> objectIdListTemp = objectIds.ToList();
                        for (int i = 0; i < objectIdListTemp.Count(); i++)
                        {
                            if (tr.GetObject(objectIdListTemp[i], OpenMode.ForRead, false) as BlockReference == null)
                            {
                                objectIdList.Remove(objectIdListTemp[i]);
                            }
                        }
                        objectIds = objectIdList.ToArray();
                    }

                    foreach (ObjectId objectId in objectIds)
                    {
                        // The insert methods write the new reference's id into insertPn.brPnId.
                        // Clearing it first lets the checks further down tell whether this item
                        // has been placed yet.
                        insertPn.brPnId = new ObjectId();
                        Boolean isXDATA = false;
                        // Let's give a chance for the message pump to run
                        System.Threading.Thread.Sleep(1);
                        // A short sleep and a Windows message pump after each meter step keep the
                        // progress display and the UI responsive during a long selection.
                        progBar.MeterProgress();
                        System.Windows.Forms.Application.DoEvents();                       
                        
                        if (tr.GetObject(objectId, OpenMode.ForRead, false) as BlockReference != null)
                        {
                            // The symbol data read here is passed to the attribute path, which may
                            // overwrite its part number, enterprise code and catalog code. It is
                            // later written onto the new block's attributes.
                            psSymbol ps = getPsSymbolMethods.getPsSymbol_Lite(objectId, db, tr);
                            try
                            {
                                Entity entity = tr.GetObject(objectId, OpenMode.ForWrite, false) as Entity;
                                BlockReference br = (BlockReference)tr.GetObject(objectId, OpenMode.ForRead, false);
                                tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                                // Position and rotation go into static fields because both
                                // conversion paths read them there when calling the insert
                                // methods. The rotation is in radians, as BlockReference reports
                                // it.
                                positionBlock = br.Position;
                                rotationBlock = br.Rotation;

                                string[,] allAttributeTagsAndValues = blockTools.Methods.getAllAttributeTagsAndValues(br, db);
                                // Project symbols first try to reuse catalog results cached from
                                // earlier items of this run that have the same part number.
                                if (entity != null && psAcCommon.Methods.isThisAProjectSymbol(entity.Id))
                                {
                                    Convert3DFromBlockAttributes(entity, br, db, ps, allAttributeTagsAndValues);
                                }
                                // isXDATA is false on every pass, so the extended-data path runs
                                // for each block reference, after the attribute path.
                                if (!isXDATA)
                                {
                                  isXDATA = Convert3DFromBlockXDATA(br, allAttributeTagsAndValues, objectId);
                                }
                                // The catalog lookup runs only when the symbol has a part number
                                // and neither earlier path placed a block for this item.
                                if (!string.IsNullOrEmpty(ps.partNumber) && insertPn.brPnId.IsNull)
                                {                                    
                                    CatalogPaletteControl.point3D = positionBlock;
                                    CatalogPaletteControl.insertingDegrees = rotationBlock;

                                    // Removing the handler before adding it keeps exactly one
                                    // subscription, however many items pass through here.
                                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= CatalogPaletteControl.MfcInformationDataChanged;
                                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += new EventHandler<CatalogReaderControl.MfcInformationDataChangedEventArgs>(CatalogPaletteControl.MfcInformationDataChanged);
                                    // The request identifies the part by enterprise code, catalog
                                    // code and part number only; the other fields are blanked.
                                    ManufactureInformation mfcInfo = new ManufactureInformation();
                                    mfcInfo.Code = ps.enterpriseCode;
                                    mfcInfo.CatalogInfo.Code = ps.catalogCode;
                                    mfcInfo.CatalogInfo.Name = string.Empty;
                                    mfcInfo.CatalogInfo.Version = string.Empty;
                                    mfcInfo.PartInformation.ID = 0;

                                    // Got rid of the ".SIF" extension if this is a Specification Interface Form

                                    mfcInfo.PartInformation.Name = ps.partNumber.Contains(".SIF") == true ? ps.partNumber.Replace(".SIF", "") : ps.partNumber;
                                    mfcInfo.PartInformation.Description = string.Empty;

                                    ManufactureInformation mfrInfo = CatalogPaletteControl.catalogReaderControl1.GetPartInformation(mfcInfo);

                                    if (ps.partNumber.Contains(".SIF") == true)  // Checks to see if there is a SIF file in there, so it can build part from mCAD
                                    {
                                        BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);

                                        // make2d3dBlockName builds the name from the requested
                                        // drawing fields. When it yields null, the name falls back
                                        // to the part number with ".SIF" replaced, so "ABC.SIF",
                                        // looked up as "ABC", gets the block name "ABC-3".
                                        string mgBlockName = make2d3dBlockName(ps.enterpriseCode, ps.catalogCode, mfcInfo.PartInformation.Drawing2D, mfcInfo.PartInformation.Drawing3D);
                                        if (mgBlockName == null)
                                        { mgBlockName = ps.partNumber.Replace(".SIF", "-3"); }
                                        // For SIF parts a block is only placed when the part was found
                                        // and a definition with that name exists in the drawing.
                                        if (mfrInfo != null && mgBlockName != null && bt.Has(mgBlockName))
                                        {
                                            // The palette's XML is read into blockData, the array
                                            // that insertOutPnGuts later takes as its values.
                                            CatalogPaletteControl.ReadXMLFile();
                                            CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);
                                            // The seven _lst lists are appended together, so one
                                            // index describes one part.
                                            // Convert3DFromBlockAttributes reads them by that
                                            // shared index for later blocks with the same part
                                            // number.
                                            _lstEc.Add(ps.enterpriseCode);
                                            _lstCc.Add(ps.catalogCode);
                                            _lstPn.Add(ps.partNumber);
                                            _lst2d.Add(mfrInfo.PartInformation.Drawing2D);
                                            _lst3d.Add(mfrInfo.PartInformation.Drawing3D);
                                            _lstBlockData.Add(CatalogPaletteControl.blockData);
                                            _lstBlockname.Add(mgBlockName);
                                            // The block is placed only when the name is non-empty
                                            // and the cross-reference array has exactly 18
                                            // entries; the cache entry above is kept either way.
                                            if (!string.IsNullOrEmpty(mgBlockName) && (CatalogPaletteControl.blockData.Length == 18))
                                            { insertPn.brPnId = insertOutPnGuts("3D", mgBlockName, ps.enterpriseCode, CatalogPaletteControl.blockData, positionBlock, rotationBlock); }
                                        }

                                    }
                                    else 
                                    {
                                        if (mfrInfo == null)
                                        {
                                            // A part the catalog could not resolve is handed to
                                            // the reader's search before the XML is read.
                                            CatalogPaletteControl.catalogReaderControl1.SearchForParts(mfcInfo, false);
                                        }

                                        CatalogPaletteControl.ReadXMLFile();
                                        CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);

                                        // Both symbol names in blockData must be non-empty before
                                        // a block name is made and cached.
                                        if (mfrInfo != null && !string.IsNullOrEmpty(CatalogPaletteControl.blockData[2]) && !string.IsNullOrEmpty(CatalogPaletteControl.blockData[3]))
                                        {
                                        // Unlike the SIF branch, the name is built from the
                                        // catalog code returned by the lookup. The cache entry is
                                        // stored even when the name comes back empty; only the
                                        // insert is skipped then.
                                        string mgBlockName = psAcCommon.psSymbolMethods.make2d3dBlockName(ps.enterpriseCode, mfrInfo.CatalogInfo.Code, mfrInfo.PartInformation.Drawing2D, mfrInfo.PartInformation.Drawing3D);
                                         _lstEc.Add(ps.enterpriseCode);
                                        _lstCc.Add(ps.catalogCode);
                                        _lstPn.Add(ps.partNumber);
                                        _lst2d.Add(mfrInfo.PartInformation.Drawing2D);
                                        _lst3d.Add(mfrInfo.PartInformation.Drawing3D);
                                        _lstBlockData.Add(CatalogPaletteControl.blockData);
                                        _lstBlockname.Add(mgBlockName);
                                            if (!string.IsNullOrEmpty(mgBlockName))
                                            { 
                                        insertPn.brPnId = insertOutPnGuts("3D", mgBlockName, ps.enterpriseCode, CatalogPaletteControl.blockData, positionBlock, rotationBlock);
                                            }
                                        }
                                    }
                                }
                            }
                            catch (System.Exception ex)
                            {
                                // A failure in a lookup or insert is reported and the loop moves
                                // on; insertPn.brPnId still shows whether a block was placed
                                // before the failure.
                                ed.WriteMessage("Error: " + ex.Message);
                            }
                            // A placed block replaces the original: the 2D reference is erased
                            // through RemoveBlock, then the symbol's attribute values are written
                            // onto the new reference.
                            if (!insertPn.brPnId.IsNull) { RemoveBlock(objectId); psAcCommon.Methods.setAttributeValues(tr, (BlockReference)tr.GetObject(insertPn.brPnId, OpenMode.ForRead), ps); }
                            // The multi-graphic state filled from extended data is reset after
                            // every item, so the next block does not inherit its pieces or
                            // offsets. Array.Clear keeps the array's length and nulls its entries,
                            // which is why the checks on mgSymbol3D test the first entry for null.
                            blkNameList3D.Clear();
                            CatalogPaletteControl.mgBlocksData3D.Clear();
                            CatalogPaletteControl.mgBlocksData2D.Clear();
                            Array.Clear(CatalogPaletteControl.mgSymbol3D, 0, CatalogPaletteControl.mgSymbol3D.Length);
                            ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset = "";
                            ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset = "";
                        }
                    }

                    // The nested transactions commit into this one, so their inserts and erasures
                    // become permanent only here.
                    tr.Commit();

               
                }

                // The part-number cache lasts one run only. Clearing it here, along with the clone
                // list and both conversion flags, leaves nothing behind for the next command.
                _lstEc.Clear();
                _lstCc.Clear();
                _lstPn.Clear();
                _lst2d.Clear();
                _lst3d.Clear();
                _lstBlockData.Clear();
                _lstBlockname.Clear();
                newobjectIds.Clear();
                convert2DTO3D = false;
                Convert3DTo2D.convert3DTO2D = false;
                progBar.Stop();

            }

        }

        /// <summary>
        /// Reads the block's extended data registered under "xData" and, when it lists 3D pieces,
        /// rebuilds the part from them through insertOutPnGutsMG. Returns true only when that
        /// insert was attempted. The palette fields it sets are read by BlockDataFill and
        /// insertOutPnGutsMG, so it must run before them.
        /// </summary>
        private static bool Convert3DFromBlockXDATA(BlockReference br, string[,] allAttributeTagsAndValues, ObjectId objectIds)
        {
            
            bool isXDATA = false;
            ResultBuffer rb = br.GetXDataForApplication("xData");
            TypedValue[] data = null;
            if (rb != null)
            {
                if (allAttributeTagsAndValues != null)
                {
                    // The options attribute feeds the combined block name. Backslashes and "??"
                    // pairs are stripped, so a value X\Y??Z becomes XYZ.
                    if (psAcCommon.Methods.getOptionsAttributeValue(allAttributeTagsAndValues, false) != null)
                    {
                        CatalogPaletteControl.optionsMG = (psAcCommon.Methods.getOptionsAttributeValue(allAttributeTagsAndValues, false)).Replace("\\", "").Replace("??", "");
                    }
                }
                data = rb.AsArray();
                // Only a buffer of exactly twelve values is read, and a buffer of any other length
                // is ignored. Entries 8 and 9 are split on '|' into the 2D and 3D symbol arrays,
                // and entry 11 is the placement string that BlockDataFill parses later.
                if (data.Length == 12)
                {

                    CatalogPaletteControl.ManufactureID = data[1].Value.ToString();
                    CatalogPaletteControl.EnterpriseCode = data[2].Value.ToString();
                    CatalogPaletteControl.CatalogCode = data[5].Value.ToString();
                    CatalogPaletteControl.PartNumber = data[6].Value.ToString();
                    CatalogPaletteControl.mgSymbol2D = data[8].Value.ToString().Split('|');
                    CatalogPaletteControl.mgSymbol3D = data[9].Value.ToString().Split('|');
                    blockInfoXML3D = data[11].Value.ToString();
                    // Each 3D piece name is queued for BlockDataFill, which pairs it with a
                    // four-value placement.
                    for (int i = 0; i < CatalogPaletteControl.mgSymbol3D.Length; i++)
                    {
                        blkNameList3D.Add(CatalogPaletteControl.mgSymbol3D[i]);
                    }
                }
                else
                {
                    rb = null;
                }
            }
            // After the reset at the end of each item the array holds nulls, so a block without a
            // usable buffer does not trigger an insert here.
            if (CatalogPaletteControl.mgSymbol3D.Length != 0 && CatalogPaletteControl.mgSymbol3D[0] != null && CatalogPaletteControl.mgSymbol3D[0] != "")
            {


                if (CatalogPaletteControl.mgSymbol3D[0].ToString() != "")
                {
                    // A multi-graphic block carries no symbol attributes, so its scale for the 3D
                    // block is taken here.
                    scale3D = br.ScaleFactors;
                    // The rotation passes straight into the new reference's Rotation, so it stays
                    // in radians.
                    insertPn.brPnId = insertOutPnGutsMG("3D", positionBlock, rotationBlock);
                    isXDATA = true;

                }

            }
            return isXDATA;
        }

        /// <summary>
        /// Fills ps from the block's part number, enterprise code and catalog code attributes and
        /// records its scale, then looks the part number up in the run's cache. Every cached entry
        /// with that part number and both drawing names set is inserted again with its stored block
        /// name and data. A successful insert leaves a non-null insertPn.brPnId, which makes the
        /// driver skip the catalog lookup. The returned flag says whether any entry matched.
        /// </summary>
        private static bool Convert3DFromBlockAttributes(Entity ent, BlockReference br, Database db, psSymbol ps, string[,] allAttributeTagsAndValues)
        {
            bool isAttributes = false;
            if (ent != null && psAcCommon.Methods.isThisAProjectSymbol(ent.Id) && allAttributeTagsAndValues!=null)
            {
                
                ps.partNumber = psAcCommon.Methods.getPartNumAttributeValue(allAttributeTagsAndValues, true);

                ps.enterpriseCode = psAcCommon.Methods.getEnterpriseCodeAttributeValue(allAttributeTagsAndValues, true);
                
                ps.catalogCode = psAcCommon.Methods.getCatalogCodeAttributeValue(allAttributeTagsAndValues, true);

                scale3D = br.ScaleFactors;

            }
            // The cache is empty for the first item of a run, so the first block of each part
            // number goes on to the catalog lookup.
            if (_lstPn.Count() > 0)
            {

                for (int i = 0; i < _lstPn.Count(); i++)
                {
                    if (_lstPn[i].ToString() == ps.partNumber && !string.IsNullOrEmpty(_lst2d[i]) && !string.IsNullOrEmpty(_lst3d[i]))
                    {
                        // make2d3dBlockName serves only as a test here; the name stored in
                        // _lstBlockname at caching time is the one inserted.
                        if (!string.IsNullOrEmpty(make2d3dBlockName(_lstEc[i], _lstCc[i], _lst2d[i], _lst3d[i])))
                        { insertPn.brPnId = insertOutPnGuts("3D", _lstBlockname[i], _lstEc[i], _lstBlockData[i], positionBlock, rotationBlock); }
                        isAttributes = true;
                    }
                
                }



            }
            return isAttributes;
        }

        // Multi-Graphic Methods

        public static void CopyMove(ObjectId[] objectIds, Autodesk.AutoCAD.Geometry.Vector3d disp)
        {
            // Deep-clones each entity into its own owner, moves the clone by disp and adds the
            // clone's id to newobjectIds, all in one transaction; the originals stay where they
            // are. Clones on locked layers stay at the original location and are not collected.
            // newobjectIds is not cleared here, so it must be empty beforehand; Converting2DTo3D
            // clears it at the end of a run and after a failed copy.
            Document dwg = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = dwg.Database;

            // Let's move the whole lot

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                foreach (ObjectId id in objectIds)
                {
                    ObjectId ownerId = ((Entity)tr.GetObject(id, OpenMode.ForRead)).OwnerId;
                    IdMapping idMap = new IdMapping();
                    ObjectIdCollection idColl = new ObjectIdCollection(new ObjectId[] { id });
                    // Cloning into the source's owner puts the copy in the same space as the
                    // original; false asks for the ids to be translated right away rather than
                    // deferred.
                    db.DeepCloneObjects(idColl, ownerId, idMap, false);
                    Entity ent = tr.GetObject(id, OpenMode.ForRead) as Entity;
                    foreach (IdPair pair in idMap)
                    {
                        // The mapping can also list objects cloned along with the entity, such as
                        // attribute references; the primary entry is the clone of the selected
                        // entity itself.
                        if (pair.IsPrimary)
                        {
                            // We are only cloning a block, so only handling the
                            // primary entry in the IdMapping object

                            Entity ent2 =
                              tr.GetObject(pair.Value, OpenMode.ForWrite,
                                           false,
                                           // Open erased items (so hopefully we'll avoid
                                           // the error in AcDbEntity.cpp:667)
                                           true) as Entity;
                            if (ent2 != null)
                            {
                                LayerTable acLyrTbl;
                                acLyrTbl = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                                LayerTableRecord acLyrTblRec;
                                acLyrTblRec = tr.GetObject(acLyrTbl[ent2.Layer], OpenMode.ForWrite) as LayerTableRecord;
                                // An entity on a locked layer cannot be modified, so such a clone
                                // is neither moved nor recorded.
                                if (acLyrTblRec.IsLocked == false)
                                {
                                    
                                    // The displacement matrix moves the clone without rotating or
                                    // scaling it.
                                    ent2.TransformBy(Matrix3d.Displacement(disp));
                                    newobjectIds.Add(ent2.Id);
                                }
                                
                            }
                        }
                    }
                    
                    
                }
                
                tr.Commit();
            }
        }



        /// <summary>
        /// Erases one entity in a transaction of its own. Called inside another transaction, as the
        /// driver does, the erase becomes final only when that outer transaction commits.
        /// </summary>
        public static void RemoveBlock(ObjectId objectIds)
        {
            Document dwg = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = dwg.Database;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTableRecord btr = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                // Obtain reference to block to delete
                Entity ents = (Entity)tr.GetObject(objectIds, OpenMode.ForWrite, false);
                ents.Erase(true);
                tr.Commit();
            }
        }

        /// <summary>
        /// Makes an in-memory copy of each entity with Clone and passes it to the transaction's
        /// CopyFrom, all in a single transaction.
        /// </summary>
        public static void CopyBlock(ObjectId[] objectIds)
        {
            Document dwg = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = dwg.Database;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTableRecord btr = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                foreach (ObjectId id  in objectIds)
                {
                    Entity ents = (Entity)tr.GetObject(id, OpenMode.ForWrite, false);
                    Entity copy = (Entity)ents.Clone();
                    tr.CopyFrom(copy);
                }
                tr.Commit();
            }
        }



        /// <summary>
        /// Erases every entity in the collection in one transaction. If any id cannot be opened,
        /// the exception leaves before the commit and none of the erasures take effect.
        /// </summary>
        public static void RemoveBlock(ObjectIdCollection objectIds)
        {
            Document dwg = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = dwg.Database;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTableRecord btr = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);
                // Obtain reference to block to delete
                foreach (ObjectId objectId in objectIds)
                {
                    Entity ents = (Entity)tr.GetObject(objectId, OpenMode.ForWrite, false);
                    ents.Erase(true);
                }
                tr.Commit();
            }
        }

        /// <summary>
        /// Turns the 3D piece names queued in blkNameList3D and the placement string blockInfoXML3D
        /// into one BlockData entry per name, in order, in mgBlocksData3D. Both '|' and ';' act as
        /// separators, and each piece takes four numbers: X, Y, Z and an angle in degrees. For
        /// "|0;0;0;0|10;0;0;90" and two names, the pieces go to (0,0,0) at 0 and (10,0,0) at 90; a
        /// third name would find too few numbers and keep BlockData's default point and angle. The
        /// name queue is emptied afterwards.
        /// </summary>
        public static void BlockDataFill()
        {
            if (blockInfoXML3D != null)
            {

                // Dropping the leading '|' keeps the first split entry from being empty, which
                // would shift every group by one.
                blockInfoXML3D = blockInfoXML3D.TrimStart('|');
                List<string> fullList = blockInfoXML3D.Split('|').ToList();
                string[] blockInfoXMLFileArray;
                blockInfoXMLFileArray = blockInfoXML3D.Replace("|", ";").Split(';');
                int j = 0;
                // j advances by four only when a full group exists, so groups are consumed in
                // order and names past the last group get defaults.
                for (int i = 0; i < blkNameList3D.Count; i++)
                {
                    CatalogPaletteControl.BlockData tempBlockData = new CatalogPaletteControl.BlockData();
                    // The ".dxf" suffix matters because insertOutPnGutsMG reads each piece from a
                    // file of this name and names its block definition after it.
                    tempBlockData.BlockName = blkNameList3D[i] + ".dxf";
                    if (blockInfoXMLFileArray.Length > (j + 3))
                    {
                        tempBlockData.InsertionPoint = new Point3d(Convert.ToDouble(blockInfoXMLFileArray[j]), Convert.ToDouble(blockInfoXMLFileArray[1 + j]), Convert.ToDouble(blockInfoXMLFileArray[2 + j]));
                            tempBlockData.Angle = Convert.ToDouble(blockInfoXMLFileArray[3 + j]);
                            j = j + 4;
                    }
                    CatalogPaletteControl.mgBlocksData3D.Add(tempBlockData);
                }
            }
            blkNameList3D.Clear();
        }



        /// <summary>
        /// Builds one combined 3D block from the multi-graphic pieces named in the palette fields
        /// and places it at point and degrees with scale3D. The pieces are fetched through
        /// BlockDownloader, read from DXF files in a temp folder and inserted as loose references.
        /// They are then cloned into a definition and erased, and the combined block is placed with
        /// a jig. Returns the new reference's id, or ObjectId.Null when a piece fails to load or an
        /// AutoCAD error is caught. Runs under a document lock.
        /// </summary>
        public static ObjectId insertOutPnGutsMG(string psPlacementOptionsValue, Point3d point, double degrees)
        {

            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;
            BlockReference brOut = null;
            CatalogPaletteControl.psPlacementOptionsValue = psPlacementOptionsValue;
            // Lock the document for the transaction to avoid any problem
            using (doc.LockDocument())
            {
               
            // idColl gathers the loose piece references so they can be cloned into the combined
            // definition and then erased.
            List<String> blockNames = new List<string>();
            List<ObjectId> idColl = new List<ObjectId>();
            string mgBlockName = "";
            bool first = false;
            Vector3d[] nVectors = null;

            // BlockDataFill must run before the insert loop, which places one piece for each entry
            // it adds to mgBlocksData3D.
            BlockDataFill();

            BlockDownloader blockDownloader = new BlockDownloader();
            // The downloader's finish and error events are routed to the palette's handlers.
            blockDownloader.OpenBlockFinished += new BlockDownloader.OpenBlockFinishedEventHandler(CatalogPaletteControl.OpenBlockFinished);
            blockDownloader.OpenBlockError += new BlockDownloader.OpenBlockErrorEventHandler(CatalogPaletteControl.OpenBlockError);

            // Try and extract each type of MG symbol
            if (CatalogPaletteControl.mgSymbol3D.Length != 0)
            {
                // Each 3D piece name is requested in turn. An empty array falls back to the single
                // Symbol3D name already set on the palette.
                if (CatalogPaletteControl.mgSymbol3D[0] != null)
                {
                    for (int i = 0; i < CatalogPaletteControl.mgSymbol3D.Length; i++)
                    {
                        CatalogPaletteControl.Symbol3D = CatalogPaletteControl.mgSymbol3D[i];
                        blockDownloader.GetBlock(CatalogPaletteControl.ManufactureID, CatalogPaletteControl.Symbol3D, false, true);
                    }
                }
            }
            else
            {
                blockDownloader.GetBlock(CatalogPaletteControl.ManufactureID, CatalogPaletteControl.Symbol3D, false, true);
            }
            // Pieces are read from a fixed folder under the user's temp path with a 3D subfolder;
            // Path.GetTempPath already ends with a separator.
            string tempDir = Path.GetTempPath() + "LanleVel Temp\\" + "3D";

            try
            {
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    first = false;
                    BlockTable blkTable = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                    
                    foreach (CatalogPaletteControl.BlockData insert in CatalogPaletteControl.mgBlocksData3D)
                    {    try
                        {                                
                            // Each piece is read from its DXF into a side database and inserted
                            // into the drawing as a block definition named after the file, ".dxf"
                            // included.
                            string FileToOpen = tempDir + "\\" + insert.BlockName;
                            using (Database db2 = new Database(false, true))
                            {
                                // DxfIn writes its log into the same folder as the pieces.
                                db2.DxfIn(FileToOpen, tempDir + "\\log.txt");
                                db.Insert(insert.BlockName, db2, true);
                            }
                            using (ResultBuffer rb = new ResultBuffer())
                            {
                                // The _BLOCKICON command runs for the new definition through
                                // acedCmd, with the block name as its argument.
                                rb.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                                rb.Add(new TypedValue((int)LispDataType.Text, insert.BlockName));

                                aCommon.Methods.acedCmd(rb.UnmanagedObject);
                            }
                            // Each piece reference goes into the current space at its own offset
                            // and angle; it exists only to be cloned into the combined definition.
                            BlockReference blockRef = new BlockReference(insert.InsertionPoint, blkTable[insert.BlockName]);                              
                                // Placement angles are in degrees and the factor is pi/180, so 90
                                // becomes about 1.5708 radians.
                                blockRef.Rotation = insert.Angle * 0.0174532925199433;
                                ObjectId objectIds = ((BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite)).AppendEntity(blockRef);
                            tr.AddNewlyCreatedDBObject(blockRef, true);
                            idColl.Add(objectIds);
                            // Node vectors come from the first piece's definition only, measured
                            // from its origin, and are later handed to the jig for the combined
                            // block.
                            if (first == false)
                            {
                                BlockTableRecord btr = (BlockTableRecord)tr.GetObject(blkTable[insert.BlockName], OpenMode.ForRead);
                                var x = btr.Origin.X;
                                var y = btr.Origin.Y;
                                var z = btr.Origin.Z;
                                Vector3d vec00 = new Vector3d(x, y, z);
                                nVectors = blockTools.Methods.getBlockReferenceNodeVectors(btr, tr, vec00);
                                first = true;
                                                                 
                            }
                        }
                        catch (Autodesk.AutoCAD.Runtime.Exception ex)
                        {
                            ed.WriteMessage(ex.Message);
                            // Without this piece the combined block would be incomplete, so none
                            // is placed, the pieces already inserted are rolled back and the 2D
                            // block stays.
                            return ObjectId.Null;
                        }


                    }
                    tr.Commit();
                }
                
                // The combined name is built only for the "3D" option: with enterprise E, catalog
                // C, part P and options O it is E_C_P_O_-3, and with empty options E_C_P__-3. For
                // any other option the name stays empty.
                if (psPlacementOptionsValue == "3D") { mgBlockName = CatalogPaletteControl.EnterpriseCode + "_" + CatalogPaletteControl.CatalogCode + "_" + CatalogPaletteControl.PartNumber + "_" + CatalogPaletteControl.optionsMG + "_" + "-3"; }

                using (Transaction trs = db.TransactionManager.StartTransaction())
                {
                    BlockTable blkTable = (BlockTable)trs.GetObject(db.BlockTableId, OpenMode.ForWrite);
                        ObjectId[] objectsArr = idColl.ToArray();

                        ObjectId blkId2 = ObjectId.Null;
                        BlockTableRecord btrMG = new BlockTableRecord();
                        // When a definition with this name already exists, it is placed as it is;
                        // the pieces are cloned only into a new one.
                        if (!blkTable.Has(mgBlockName))
                        {
                            btrMG.Name = mgBlockName;
                            blkTable.Add(btrMG);
                            trs.AddNewlyCreatedDBObject(btrMG, true);
                            blkId2 = blkTable[mgBlockName];
                        }
                        else
                        {
                            blkId2 = blkTable[mgBlockName];
                        }
                        ObjectIdCollection adjObjIds = new ObjectIdCollection(objectsArr);
                        // And clone them to the ObjectIdCollection - passing
                        // in the Id of the BlockTableRecord to clone them into
                        IdMapping iMap = new IdMapping();
                        // The loose piece references are cloned into a new combined definition and
                        // then erased, so only the single combined block is placed.
                        if (!btrMG.ObjectId.IsNull)
                            db.DeepCloneObjects(adjObjIds, blkId2, iMap, false);

                        // The loose piece references are erased whether or not they were cloned,
                        // so only the combined block remains in the drawing.
                        foreach (ObjectId objectIds in objectsArr)
                        {
                            Entity ent = objectIds.GetObject(OpenMode.ForWrite, false) as Entity;
                            ent.Erase();
                        }
                    trs.Commit();
                }
                using (Transaction trs = db.TransactionManager.StartTransaction())
                {
                    BlockTable blkTable = (BlockTable)trs.GetObject(db.BlockTableId, OpenMode.ForWrite);
                    if (!blkTable.Has(mgBlockName))
                    {
                        ed.WriteMessage("\nBlock non found.");
                    }
                    BlockTableRecord blkRec = (BlockTableRecord)trs.GetObject(blkTable[mgBlockName], OpenMode.ForWrite);//Insert only
                    brOut = new BlockReference(new Point3d(), blkRec.ObjectId);
                    brOut.Position = point;
                    brOut.Rotation = degrees;
                    // scale3D was taken from the original 2D reference, so the 3D block keeps that
                    // scale.
                    brOut.ScaleFactors = scale3D;
                    ((BlockTableRecord)trs.GetObject(db.CurrentSpaceId, OpenMode.ForWrite)).AppendEntity(brOut);
                    trs.AddNewlyCreatedDBObject(brOut, true);
                    // Setting insertPn.brPnId marks the item as placed for the driver, which then
                    // erases the 2D original.
                    insertPn.brPnId  = brOut.ObjectId;

                    Dictionary<ObjectId, AttInfo> attDict = null;
                    if (!(brOut.ObjectId.IsNull))
                    {
                        // The attribute information gathered here is passed to the jig together
                        // with the node vectors.
                        attDict = Methods.getDictionaryAttributeInformation(trs, blkRec, brOut);
                    }

                    // Just wrap the rest of the code in SysVarCache block
                    using (new SysVarCache())
                    {
                       // SetSnap and ResetSnap are paired inside the SysVarCache scope, which is
                       // disposed when the using block ends, after the jig.
                       insertPn.SetSnap();

                    BlockJig blockJig = new BlockJig(trs, brOut, attDict, nVectors);
                    blockJig.Cleanup();
                        insertPn.ResetSnap();

                    }
                    trs.Commit();
                }

            }
            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                ed.WriteMessage(ex.Message);
            }
            // brOut stays null when an AutoCAD error is caught before the reference is created,
            // which gives ObjectId.Null.
            return brOut != null ? brOut.Id : ObjectId.Null;
            }
        }

        // This insert process is the same as within 2D

        

        public static ObjectId insertOutPnGuts(string psPlacementOptionsValue, string blockName, string psEnterpriseCode, string[] values, Point3d point, double degrees)
        {
            // Places a reference to a part symbol at point and degrees with scale3D, choosing
            // between the 2D and 3D names by the placement option. When no definition with the
            // chosen name exists, MakePnBlockDefNew2D is asked to build one. If that fails, the
            // part number is appended to tempPartNumber, checkError is set and ObjectId.Null is
            // returned. The placed reference gets extended data, node vectors and attribute
            // information for the jig, and its id is also left in insertPn.brPnId for the driver.
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            BlockTable blkTable;
            BlockTableRecord currSpc;
            BlockReference blockRef;

            // Abbreviate some frequently used strings
            string blockNameOriginal = blockName;
            // values is XMLFileToCrossRef's data: 0 enterprise, 1 part number, 2 2D symbol, 3 3D
            // symbol, 4 catalog, 5 options, 6-11 info texts, 12 quantity. It holds no tags or
            // description.
            _catalogCode = values[4];
            // The fields of values are also copied into the static underscore fields of this
            // class.
            _partNumber = values[1];
            string symbol2D = _symbol2D = values[2];
            string symbol3D = _symbol3D = values[3];
            string enterpriseCode = _enterpriseCode = values[0];
            _options = values[5];
            _quantity = values[12];
            string _iText = values[6];
            string _iText2 = values[7];
            string _iText3 = values[8];
            string _iText4 = values[9];
            string _iText5 = values[10];
            string[] _attDefsPartNum = psAcCommon.Methods.attDefsPartNum;
            string[] _attDefsEnterpriseCode = psAcCommon.Methods.attDefsEnterpriseCode;
            string[] _attDefsCatalogCode = psAcCommon.Methods.attDefsCatalogCode;
            string[] _attDefsQty = psAcCommon.Methods.attDefsQty;
            string[] _attDefsOptions = psAcCommon.Methods.attDefsOptions;
            string[] _attDefsTag1 = psAcCommon.Methods.attDefsTag1;
            string[] _attDefsTag2 = psAcCommon.Methods.attDefsTag2;
            string[] _attDefsTag3 = psAcCommon.Methods.attDefsTag3;
            string[] _attDefsTag4 = psAcCommon.Methods.attDefsTag4;
            string[] _attDefsTag5 = psAcCommon.Methods.attDefsTag5;
            string[] _attDefsDescrip = psAcCommon.Methods.attDefsDescrip;
            string[] _attDefsIText = psAcCommon.Methods.attDefsIText;
            string[] _attDefsIText2 = psAcCommon.Methods.attDefsIText2;
            string[] _attDefsIText3 = psAcCommon.Methods.attDefsIText3;
            string[] _attDefsIText4 = psAcCommon.Methods.attDefsIText4;
            string[] _attDefsIText5 = psAcCommon.Methods.attDefsIText5;
            string[] _attDefsIText6 = psAcCommon.Methods.attDefsIText6;
            string[] _attDefsConn1 = psAcCommon.Methods.attDefsConn1;
            string[] _attDefsConn2 = psAcCommon.Methods.attDefsConn2;
            string[] _attDefsConn3 = psAcCommon.Methods.attDefsConn3;
            string[] _attDefsConn4 = psAcCommon.Methods.attDefsConn4;
            // With the 2D-and-3D option a blank symbol name is taken from the other one, so "" and
            // "S" become "S" and "S".
            if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // if one of the 2D and 3D symbol names is blank use the other one
                if (symbol3D == "") { symbol3D = symbol2D; }
                if (symbol2D == "") { symbol2D = symbol3D; } 
            }

            // Make sure symbol names have the correct format for PN placement options
            string symbol3D_out = null;
            // A 3D symbol that already ends in "-3", such as "S-3", is used as it is; any other
            // name goes through makeUniqueSymbol3d.
            if (isPsPlacementOption3D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (Common.valid.str(symbol3D))
                {
                    if (symbol3D.Substring(symbol3D.Length - 2) != "-3")
                    {
                        symbol3D_out = psAcCommon.Methods.makeUniqueSymbol3d(symbol3D);
                    }
                    else
                    {
                        symbol3D_out = symbol3D;
                    }
                }
            }

            // Pick a symbol and symbol value to use based on the placement options
            if (isPsPlacementOption2D(psPlacementOptionsValue))
            {
                // The 2D option uses the 2D symbol as the block name and drops the 3D one.
                blockName = symbol2D;
                symbol3D = null;
            }
            else if (isPsPlacementOption3D(psPlacementOptionsValue))
            {
                // For the 3D option a caller's name that already ends in "-3" is kept. Any other
                // name, or none, is replaced by the formatted 3D symbol, and the 2D name is
                // dropped.
                if (Common.valid.str(blockName))
                {
                    if (blockName.Substring(blockName.Length - 2) != "-3")
                    {
                        blockName = symbol3D_out;
                        symbol2D = null;
                    }
                }
                else // if no name is given we use best effort to generate a symbol name from supplied info
                {
                    blockName = symbol3D_out;
                    symbol2D = null;
                }
            }
            // In the case that the above code comes up with null for blockName then we are going to reset back
            // to what PLC gave us so that we at least have something showing up in the drawing
            if (blockName == null) { blockName = blockNameOriginal; }

            // The block table, current space and new reference are all handled in this one
            // transaction. Returning early disposes it without a commit, so nothing from a failed
            // attempt is kept.
            using (Transaction trans = doc.TransactionManager.StartTransaction())  //trans
            {
                    blkTable = (BlockTable)trans.GetObject(db.BlockTableId, OpenMode.ForWrite);
                    currSpc = (BlockTableRecord)trans.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                    // Check to see if our block already exists in this drawing
                    if (!blkTable.Has(blockName))
                    {
                        blkTable.UpgradeOpen();
                        // Call a method to generate our pn if it doesn't exist
                        MakePnBlockDefNew2D.makePnBlockDefMethod(psPlacementOptionsValue, doc, db, trans, blkTable, enterpriseCode,
                            psEnterpriseCode, insertPn.psSyladsSymbols, symbol2D, symbol3D, symbol3D_out, blockName, false);
                    }

                    if (!blkTable.Has(blockName))  // Make sure it got created so we don't try and reference or insert a block that doesn't exist
                    {
                        ed.WriteMessage("\nBlock not found.");
                        // Failed part numbers build up in tempPartNumber, each followed by a
                        // comma, as in "P1,P2,", and checkError is raised.
                        tempPartNumber = tempPartNumber + values[1] + ",";
                        checkError = true;
                        return ObjectId.Null;
                    }

                    Vector3d[] nVectors = null;
                    double x, y, z;
                    BlockTableRecord btr;
                    // The node vectors passed to the jig come from the 2D definition for the 2D
                    // option. For 2D-and-3D they also come from the 2D definition when it exists,
                    // measured from the 3D definition's origin. Otherwise a single vector at the
                    // definition's origin is used.
                    if (isPsPlacementOption2D(psPlacementOptionsValue))
                    {
                        btr = (BlockTableRecord)trans.GetObject(blkTable[symbol2D], OpenMode.ForRead);
                        x = btr.Origin.X;
                        y = btr.Origin.Y;
                        z = btr.Origin.Z;
                        Vector3d vec00 = new Vector3d(x, y, z);
                        nVectors = blockTools.Methods.getBlockReferenceNodeVectors(btr, trans, vec00);
                    }
                    else
                    {
                        btr = (BlockTableRecord)trans.GetObject(blkTable[blockName], OpenMode.ForRead);
                        x = btr.Origin.X;
                        y = btr.Origin.Y;
                        z = btr.Origin.Z;
                        Vector3d vec00 = new Vector3d(x, y, z);
                        if (isPsPlacementOption2D3D(psPlacementOptionsValue))
                        {
                            var exists = blockTools.Methods.existBlock(symbol2D);
                            if (exists == true) 
                            {
                                nVectors = blockTools.Methods.getBlockReferenceNodeVectors((BlockTableRecord)trans.GetObject(blkTable[symbol2D], OpenMode.ForRead), trans, vec00);
                            }
                            else {
                                nVectors = new Vector3d[1];
                                nVectors[0] = vec00; 
                            }
                        }
                        else 
                        {
                            nVectors = new Vector3d[1];
                            nVectors[0] = vec00;
                        }
                    }

                    // Create a Ref of our block and insert it into CurrentSpaceId (ie current document)
                    blockRef = new BlockReference(new Point3d(), btr.ObjectId);
                    blockRef.Position = point;
                    blockRef.Rotation = degrees;
                    // scale3D is a static set by the attribute or extended-data path before this
                    // call, so the new reference copies the source block's scale.
                    blockRef.ScaleFactors = scale3D;
                    ObjectId blockRefObjId = currSpc.AppendEntity(blockRef);
                    trans.AddNewlyCreatedDBObject(blockRef, true);
                    insertPn.brPnId = blockRef.ObjectId;  // to be used to query from or persist in the event of a cancel

                    Dictionary<ObjectId, AttInfo> attDict = null;
                    if (!(blockRef.ObjectId.IsNull))
                    {
                        attDict = Methods.getDictionaryAttributeInformation(trans, btr, blockRef);
                    }

                    // Extended data is attached to the new reference before the jig starts.
                    xData.SetXDataCPC(trans.GetObject(blockRef.ObjectId, OpenMode.ForRead));
                    // Just wrap the rest of the code in SysVarCache block
                    using (new SysVarCache())
                    {
                        insertPn.SetSnap();
                        BlockJig blockJig = new BlockJig(trans, blockRef, attDict, nVectors);
                        blockJig.Cleanup();
                        insertPn.ResetSnap();

                    }
                    trans.Commit();
            }
            // The id returned is the same one left in insertPn.brPnId.
            return blockRef.Id;
        }
        /// <summary>
        /// Turns the current view into an oblique view of the whole drawing, but only when it is
        /// the orthographic top view; any other view is left as it is. The direction lies 222
        /// degrees round from the X axis in the XY plane and 30 degrees above it. The view is
        /// zoomed to the drawing extents, stored once under the name VPNetView and made current
        /// through a copy. Errors are written to the command line.
        /// </summary>
        public static void VPointNet()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            try
            {
                ViewTableRecord view = ed.GetCurrentView();
                // ViewOrthographic is compared by its enum name, so only the TopView value passes.
                if (view.ViewOrthographic.ToString() == "TopView")
                {
                    // Start a transaction
                    using (Transaction acTrans = db.TransactionManager.StartTransaction())
                    {
                        ViewTable acViewTbl = acTrans.GetObject(db.ViewTableId,
                                                                      OpenMode.ForRead) as ViewTable;

                        // These angles give a direction of about (-0.643, -0.579, 0.5): the XY
                        // direction (-0.743, -0.669, 0) tilted upward by 30 degrees.
                        view.ViewDirection = ComputeViewDirection(DegToRad(222), DegToRad(30));
                        view.Name = "VPNetView";

                        // Call defined method to zoom to extents 
                        SetViewToExtents(new Extents3d(db.Extmin, db.Extmax), view);
                        // A view already stored under this name is kept unchanged; only the
                        // current view gets the new direction and extents.
                        if (!acViewTbl.Has(view.Name))
                        {
                            acViewTbl.UpgradeOpen();

                            // Add the new view to the view table and the transaction
                            acViewTbl.Add(view);
                            acTrans.AddNewlyCreatedDBObject(view, true);
                        }
                        // Set the current view to be the modified view
                        using (ViewTableRecord copyOfView = new ViewTableRecord())
                        {
                            // SetCurrentView receives a separate copy, disposed right after,
                            // rather than the record that may now belong to the view table.
                            copyOfView.CopyFrom(view);
                            ed.SetCurrentView(copyOfView);
                        }
                        // Commit the changes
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
        /// Fits the view to the extents. The extents are moved into display coordinates, then
        /// height and width are chosen to cover them at the view's current aspect ratio, centered
        /// on them. Extents3d is a value type, so the transform changes only this method's copy.
        /// </summary>
        private static void SetViewToExtents(Extents3d extents, AbstractViewTableRecord view)
        {
            // Compute the view aspect ratio
            double aspect = view.Width / view.Height;
            // Get the view matrix and apply it
            Matrix3d matWcsToDcs = Matrix3d.PlaneToWorld(view.ViewDirection);
            // The matrix maps display to world coordinates: the plane of the view direction, moved
            // to the target and rotated by the negated twist. Its inverse maps the extents into
            // display space.
            matWcsToDcs = Matrix3d.Displacement(view.Target -
                          Point3d.Origin) * matWcsToDcs;
            matWcsToDcs = Matrix3d.Rotation(-view.ViewTwist,
                          view.ViewDirection,
                          view.Target) * matWcsToDcs;
            matWcsToDcs = matWcsToDcs.Inverse();

            extents.TransformBy(matWcsToDcs);

            double dXa, dYa;
            Point2d oViewCtr;

            // Calculate the ratios for relationship between the
            // actual model view size and the current view size

            dXa = (extents.MaxPoint.X) - (extents.MinPoint.X);
            // The width and height of the transformed extents are compared with the view's aspect
            // ratio below.
            dYa = (extents.MaxPoint.Y) - (extents.MinPoint.Y);

            // Calculate the center point of the view

            oViewCtr = new Point2d((extents.MaxPoint.X + extents.MinPoint.X) * 0.5,
                                   (extents.MaxPoint.Y + extents.MinPoint.Y) * 0.5);

            // The tighter fit wins. With an aspect of 2, extents 100 by 40 give height 50 and
            // width 100, while extents 60 by 40 keep height 40 and give width 80.
            if (dXa > dYa * aspect)
            {
                dYa = dXa / aspect;

            }
            view.Height = dYa;
            view.Width = dYa * aspect;
            view.CenterPoint = oViewCtr;
        }
        /// <summary>
        /// Builds a unit view direction from two angles in radians. The X axis is rotated about Z
        /// by the first angle, then that vector is tilted toward +Z by the second, about the axis
        /// perpendicular to it in the XY plane. A tilt of 0 stays in the XY plane, and one of pi/2
        /// points straight up.
        /// </summary>
        private static Vector3d ComputeViewDirection(double angleInXyPlane,
                                                     double angleFromXyPlane)
        {
            // Parameter is provided in radians
            // Compute vector in x-y plane from angle
            Vector3d vecInXyPlane = Vector3d.XAxis.RotateBy(angleInXyPlane,
                                                            Vector3d.ZAxis);

            // Use cross product of that vector and Z axis to get axis of rotation for second rotation
            Vector3d crossProd = vecInXyPlane.CrossProduct(Vector3d.ZAxis);
            // Rotating about the cross product with Z turns the vector toward +Z, so a positive
            // second angle lifts it above the XY plane.
            return vecInXyPlane.RotateBy(angleFromXyPlane, crossProd);
        }

        /// <summary>
        /// 180 degrees gives pi, and 222 gives about 3.8746.
        /// </summary>
        private static double DegToRad(double deg)
        {
            return (deg * System.Math.PI / 180);
        }

        /// <summary>
        /// Ids of the clones made by CopyMove. They become the conversion list on the copy path,
        /// set the progress meter's limit and are cleared at the end of a run or after a failed
        /// copy.
        /// </summary>
        public static ObjectIdCollection newobjectIds = new ObjectIdCollection();
        public static ObjectIdCollection idCollection = new ObjectIdCollection();
        /// <summary>
        /// Position and rotation of the block being converted, set per item by the driver and
        /// passed on by both conversion paths to the insert methods.
        /// </summary>
        public static Point3d positionBlock = new Point3d();
        public static double rotationBlock = 0;
        /// <summary>
        /// Scale of the source block, set by the attribute and extended-data paths and applied to
        /// each new 3D reference.
        /// </summary>
        public static Scale3d scale3D = new Scale3d();

        /// <summary>
        /// Run-scoped cache of earlier catalog results, one part per index across all seven lists:
        /// part number, enterprise code, catalog code, 2D and 3D drawing names, block name and
        /// block data. The driver appends to all of them together, Convert3DFromBlockAttributes
        /// reads them and they are cleared after each run.
        /// </summary>
        public static List<string> _lstPn = new List<string>();
        public static List<string> _lstEc = new List<string>();
        public static List<string> _lstCc = new List<string>();
        public static List<string> _lst2d = new List<string>();
        public static List<string> _lst3d = new List<string>();
        public static List<string> _lstBlockname = new List<string>();
        public static List<string[]> _lstBlockData = new List<string[]>();


       

        /// <summary>
        /// Copies of the values fields taken by insertOutPnGuts on its latest call.
        /// </summary>
        public static string _partNumber = "";
        public static string _catalogCode = "";
        public static string _enterpriseCode = "";
        public static string _symbol2D = "";
        public static string _symbol3D = "";
        public static string _options = "";
        public static string _quantity = ""; 
        /// <summary>
        /// Raised while a conversion runs, together with Convert3DTo2D.convert3DTO2D, and lowered
        /// when the run completes.
        /// </summary>
        public static bool convert2DTO3D = false;
        /// <summary>
        /// Raw placement string from entry 11 of the extended data; BlockDataFill trims it in place
        /// before parsing.
        /// </summary>
        public static string blockInfoXML3D = "";
        /// <summary>
        /// 3D piece names queued from the extended data. BlockDataFill consumes and empties the
        /// queue, and the driver clears it again after each item.
        /// </summary>
        public static List<String> blkNameList3D = new List<string>();

    }

}
