/*
 * Builds AutoCAD block definitions for a catalog part from its 2D and 3D DXF files and, in
 * combined 2D/3D placement mode, assembles them into one named block. makePnBlockDefMethod reads
 * the placement option string to decide which blocks it needs. It imports any missing or
 * to-be-updated blocks from the DXF files exposed by CatalogPaletteControl, then deletes those
 * files. It then creates references to the imported blocks and copies the 2D block's attribute
 * definitions, and puts the references and copies into a new block named blockName.
 * getNonErasedTableRecordId supplies the 3D block id so that an erased record with the same name
 * is never referenced.
 */
using System;
using System.IO;
using System.Windows;
using System.Windows.Forms;

using Autodesk;
using Autodesk.AutoCAD;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;

namespace prideRa
{
    using aCommon;
    using Autodesk.AutoCAD.EditorInput;
    using Common;
    using psAcCommon;
    using psCommon;
    using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;
    using Exception = System.Exception;
    // For making the Primary (V7.4)
    //  It is important to bring up the 2D version of the sp first to avoid memory problems.
    //  Since this function will be used to make the Primaries in push buttons as well, it can only be called when necessary, 
    //  based on psPlacementOptionsValue.
    internal class MakePnBlockDefNew2D
    {
        /// <summary>
        /// Read once when the class is first used; when true, the method prints a confirmation once
        /// the combined block exists.
        /// </summary>
        public static bool dev = psCommon.registry.pmDebugMessagesValueGet();
        /// <summary>
        /// Set to true only after the user accepts the 2D fallback for a part without a 3D block;
        /// it is cleared at the start of every call, so callers must read it after the call
        /// returns.
        /// </summary>
        public static bool check2D = false;

        /// <summary>
        /// Works inside the caller's transaction and commits nothing itself; acBlkTbl must be open
        /// for write whenever the combined 2D/3D block has to be added, because a new record is
        /// added to it.
        /// </summary>
        public static void makePnBlockDefMethod(String psPlacementOptionsValue, Document acActiveDoc, Database acCurDb, Transaction acTrans,
            BlockTable acBlkTbl, String psActiveEnterpriseCode, String psCatalog, String psSyladsSymbols,
            String symbol2d, String symbol3d, String uniqueSpSymbol3D, String blockName, bool updateBlockDefinition)
        {
            // The temp folder only holds the DXF import log file.
            String tempPath = Path.GetTempPath();

            check2D = false;

            if (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                psAcCommon.Layers.createPs2dLayer();
            }

            String ps2dLayerName2D = null, ps3dLayerName3D = null;
            if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps2dLayerName2D = psAcCommon.Layers.ps2dLayerName;
            }

            // Leave if 2D Block Name is not available
            if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue) && !valid.str(symbol2d))
            {
                return;
            }
            
            // Ids of attribute definitions found in the 2D block record; they are deep-cloned
            // later so the combined block carries the same attributes.
            var _2dAttributeSet = new ObjectIdCollection();
            // Ids of those clones, which the combined block takes ownership of.
            var _3dEntitySet = new ObjectIdCollection();

            // Because && binds tighter than ||, import runs when a needed block is missing and
            // both the enterprise code and the catalog are valid, or whenever
            // updateBlockDefinition is true, whatever already exists. In 3D mode a missing block
            // only counts when symbol3d and uniqueSpSymbol3D differ; if both hold the same name,
            // nothing is imported here.
            if ((psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue) && !acBlkTbl.Has(symbol2d) || 
                psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue) && (!acBlkTbl.Has(symbol3d) || !acBlkTbl.Has(uniqueSpSymbol3D)) && symbol3d != uniqueSpSymbol3D || 
                psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && (!acBlkTbl.Has(symbol2d) || !acBlkTbl.Has(symbol3d) || !acBlkTbl.Has(uniqueSpSymbol3D))) && 
                valid.str(psActiveEnterpriseCode) && valid.str(psCatalog) ||
                updateBlockDefinition)
            {
                if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue)) // Handle 2D
                {
                    if (CatalogPaletteControl.dxf2dFileInfo != null && CatalogPaletteControl.dxf2dFileInfo.Exists)
                    {
                        Database dxfDB = null;
                        // Database(false, true) makes an empty side database with no default
                        // objects and no document, which DxfIn then fills.
                        dxfDB = new Database(false, true);
                        dxfDB.DxfIn(CatalogPaletteControl.dxf2dFileInfo.FullName, $"{tempPath}{"log.txt"}");
                        // Insert copies the whole DXF drawing into the current database as a block
                        // definition named symbol2d; the side database is disposed right after,
                        // since its content is no longer needed.
                        acCurDb.Insert(symbol2d, dxfDB, false);
                        dxfDB.Dispose();

                        using (ResultBuffer rb = new ResultBuffer())
                        {
                            // LispDataType.Text is the string type code that acedCmd expects for command
                            // tokens. The leading "._" calls the command by its English,
                            // undefined-proof name.
                            rb.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON")); // runBlockIcon
                            rb.Add(new TypedValue((int)LispDataType.Text, symbol2d)); 

                            // The command regenerates the preview icon of the new block and is
                            // only sent when the host is AutoCAD.
                            if (aCommon.Methods.isAutoCAD()) { aCommon.Methods.acedCmd(rb.UnmanagedObject); }
                        }
                    }
                }

                // The file at Dxf2DFilePath is deleted whenever the 2D DXF info reports an
                // existing file, in any mode, including 3D mode where nothing was imported from
                // it.
                if (CatalogPaletteControl.dxf2dFileInfo != null && CatalogPaletteControl.dxf2dFileInfo.Exists)
                {
                    File.Delete(CatalogPaletteControl.Dxf2DFilePath);
                }

                if (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue)) // Handle 3D || 2D & 3D
                {
                    if (CatalogPaletteControl.dxf3dFileInfo != null && CatalogPaletteControl.dxf3dFileInfo.Exists) 
                    {
                        Database dxfDB = null;
                        if (CatalogPaletteControl.dxf3dFileInfo.Exists)
                        {
                            dxfDB = new Database(false, true);
                            dxfDB.DxfIn(CatalogPaletteControl.dxf3dFileInfo.FullName, $"{tempPath}{"log.txt"}");
                            // The 3D drawing is stored under uniqueSpSymbol3D rather than
                            // symbol3d, and that is the name the rest of the method references.
                            acCurDb.Insert(uniqueSpSymbol3D, dxfDB, updateBlockDefinition);
                            dxfDB.Dispose();
                        }

                        using (ResultBuffer rb = new ResultBuffer())
                        {
                            rb.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON")); // runBlockIcon
                            rb.Add(new TypedValue((int)LispDataType.Text, uniqueSpSymbol3D)); 
                            aCommon.Methods.acedCmd(rb.UnmanagedObject);
                        }
                    }
                }

                if (CatalogPaletteControl.dxf3dFileInfo != null && CatalogPaletteControl.dxf3dFileInfo.Exists)
                {
                    File.Delete(CatalogPaletteControl.Dxf3DFilePath);
                }

                // Checks the import: runs when the 2D block is still missing in 2D mode, or the
                // unique 3D block is missing in 3D or combined mode.
                if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue) && !acBlkTbl.Has(symbol2d) || 
                    (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue)) && !acBlkTbl.Has(uniqueSpSymbol3D))
                {
                    // The 2D check comes first, so in 3D mode a missing 2D block ends the call
                    // with the 2D message before the 3D case is looked at.
                    if (!acBlkTbl.Has(symbol2d))
                    {
                        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage($"\n2D Block not found: {symbol2d}");
                        return;
                    }
                    else if (!acBlkTbl.Has(uniqueSpSymbol3D))
                    {
                        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage($"\n3D Block not found: {uniqueSpSymbol3D}");

                        // The 2D fallback needs the user's consent; Cancel returns without
                        // building anything.
                        if (System.Windows.Forms.MessageBox.Show("This part does not have 3D\n Press OK to insert in 2D", "Warning !",
                                MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) == DialogResult.OK)
                        {
                            // The stored option is switched to 2D for the recursive call and then
                            // set to 2D3D, so it ends as 2D3D even if it was 3D before this call.
                            psCommon.registry.psPlacementOptionSet("2D");
                            makePnBlockDefMethod("2D", acActiveDoc, acCurDb, acTrans, acBlkTbl, CatalogPaletteControl.CatalogCode,
                                CatalogPaletteControl.EnterpriseCode, psSyladsSymbols, symbol2d, symbol3d, uniqueSpSymbol3D, blockName, updateBlockDefinition);
                            // check2D is set only after the recursive call returns, because that
                            // call clears it at its start.
                            check2D = true;
                            psCommon.registry.psPlacementOptionSet("2D3D");
                        }

                        return;
                    }
                }
            }

            // Current space, opened for write, so that a 2D reference can be appended to it.
            var ms = (BlockTableRecord)acTrans.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);

            BlockTableRecord btr2d = null;
            BlockReference entity2d = null;

            // Only combined mode builds the 2D reference here; it is placed at the origin and
            // added to the combined block further down.
            if (psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && acBlkTbl.Has(symbol2d)) // Position 2D only
            {
                btr2d = (BlockTableRecord) acTrans.GetObject(acBlkTbl[symbol2d], OpenMode.ForRead);
                entity2d = new BlockReference(new Point3d(0.0, 0.0, 0.0), btr2d.ObjectId);
                
                if (layerTools.Methods.existLayer(ps2dLayerName2D))
                {
                    entity2d.Layer = ps2dLayerName2D;
                }

                if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue))
                {
                    ms.AppendEntity(entity2d);
                    acTrans.AddNewlyCreatedDBObject(entity2d, true);
                }

                // Collects the 2D block's attribute definitions; an entity must both have the
                // ATTDEF class name and cast to AttributeDefinition.
                foreach (ObjectId att2d in btr2d)
                {
                    Entity subEntity = (Entity)acTrans.GetObject(att2d, OpenMode.ForRead);
                    if (subEntity.GetRXClass().DxfName == "ATTDEF")
                    {
                        if (subEntity as AttributeDefinition != null)
                            _2dAttributeSet.Add(att2d);
                    }
                }
            }

            BlockReference entity3d = null;
            if (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue) || psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (acBlkTbl.Has(uniqueSpSymbol3D))
                {
                    // The opened record is not kept; the reference uses the id from
                    // getNonErasedTableRecordId, which passes over an erased record with the same
                    // name.
                    acTrans.GetObject(acBlkTbl[uniqueSpSymbol3D], OpenMode.ForRead);
                    var id = getNonErasedTableRecordId(acBlkTbl.Id, uniqueSpSymbol3D);
                    entity3d = new BlockReference(new Point3d(0.0, 0.0, 0.0), id);
                    if (layerTools.Methods.existLayer(ps3dLayerName3D)) { entity3d.Layer = ps3dLayerName3D; }
                    
                    IdMapping map = new IdMapping();
                    // Deep-clones the 2D attribute definitions into the current space, with the
                    // IdMapping pairing each source id with its copy; the source set is only
                    // filled in combined mode.
                    acCurDb.DeepCloneObjects(_2dAttributeSet, acCurDb.CurrentSpaceId, map, false);

                    foreach (IdPair p in map)
                    {
                        // Primary pairs are the objects that were asked to be cloned; other pairs
                        // are objects copied along with them and are skipped.
                        if (p.IsPrimary)
                        {
                            Entity subEntity = (Entity)acTrans.GetObject(p.Value, OpenMode.ForRead);
                            if (subEntity != null) { _3dEntitySet.Add(subEntity.ObjectId); }
                        }
                    }
                }
            }

            // The combined block is built only once: if a record named blockName already exists it
            // is left unchanged, even when updateBlockDefinition is true.
            if (psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && !acBlkTbl.Has(blockName))
            {
                BlockTableRecord emptyRecord = new BlockTableRecord();
                emptyRecord.Name = blockName;
                emptyRecord.Origin = new Point3d(0.0, 0.0, 0.0);
                // Adding a record needs the block table to be open for write.
                acBlkTbl.Add(emptyRecord);
                acTrans.AddNewlyCreatedDBObject(emptyRecord, true);

                if (entity2d != null)
                {
                    emptyRecord.AppendEntity(entity2d);
                    acTrans.AddNewlyCreatedDBObject(entity2d, true);
                }

                if (entity3d != null)
                {
                    emptyRecord.AppendEntity(entity3d);
                    // AssumeOwnershipOf moves the cloned attribute definitions out of the current
                    // space into the new block, so they become attribute definitions of blockName
                    // instead of loose entities in the drawing.
                    emptyRecord.AssumeOwnershipOf(_3dEntitySet);

                    acTrans.AddNewlyCreatedDBObject(entity3d, true);
                }
            }

            if (psCommon.registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // Refreshes the preview icon of the combined block.
                aCommon.Methods.runBlockIconCommand(blockName);
            }
 
            if (dev && acBlkTbl.Has(blockName))
            {
                Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\nBlock built.");
            }
        }

        /// <summary>
        /// Looks up a name in a symbol table and skips erased records. If the indexer's id is
        /// erased, every record is scanned for a non-erased one whose name matches without regard
        /// to case. Returns that id, or the erased id if no match is found, or ObjectId.Null if the
        /// name is absent. It opens its own transaction on the table's database and only reads, so
        /// nothing is committed.
        /// </summary>
        public static ObjectId getNonErasedTableRecordId(ObjectId TableId, string Name)
        {
            ObjectId CurrentId = ObjectId.Null;
            using (Transaction tr = TableId.Database.TransactionManager.StartTransaction())
            {
                SymbolTable table = tr.GetObject(TableId, OpenMode.ForRead) as SymbolTable;
                if (table.Has(Name))
                {
                    CurrentId = table[Name];
                    if (!CurrentId.IsErased)
                        return CurrentId;
                    foreach (ObjectId Id in table)
                    {
                        if (!Id.IsErased && String.Compare(((SymbolTableRecord) tr.GetObject(Id, OpenMode.ForRead)).Name, Name, true) == 0)
                            return Id;
                    }
                }
            }

            return CurrentId;
        }
    }
}
