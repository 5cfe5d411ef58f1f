using System;
using System.IO;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Geometry;

using Common;

using psCommon;
using psAcCommon;

using static psCommon.registry;

using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;

namespace prideRa
{
    /// <summary>
    /// Same flow as makePnBlockDef, except that the symbols are read from the DXF files that
    /// CatalogPaletteControl has located instead of through the external retrieval routines.
    /// </summary>
    internal class MakePnBlockDefNew
    {
        /// <summary>
        /// Read once when the class is first used, so a change to the debug setting takes effect
        /// only in a new session.
        /// </summary>
        public static bool dev = pmDebugMessagesValueGet();
        /// <summary>
        /// Reset at the start of each call and set to true only after the user accepts the 2D-only
        /// retry.
        /// </summary>
        public static bool check2D = false;

        // PN block link
        public static void
            makePnBlockDefMethod(string psPlacementOptionsValue,
                                 Document acActiveDoc,
                                 Database acCurDb,
                                 Transaction acTrans,
                                 BlockTable acBlkTbl,
                                 string psActiveEnterpriseCode,
                                 string psCatalog,
                                 string psSyladsSymbols, // from syladsPnVars installation
                                 string symbol2d, // from new getCatalogNames routine
                                 string symbol3d, // from new getCatalogNames routine
                                 string uniqueSpSymbol3D, // adds SP code to 3d symbol name
                                 string blockName, // ID number of part which shows up in DataExtraction
                                 bool updateBlockDefinition)
        {
            // Check for 2d layer
            // Creates layer if necessary
            var tempFolder = Path.GetTempPath();
            check2D = false;

            // 2D layers
            if (isPsPlacementOption2D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                psAcCommon.Layers.createPs2dLayer();
            }

            // 3D layers
            if (isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                psAcCommon.Layers.createPs3dLayer();

            }

            // Get Layer Names
            string ps2dLayerName = null;
            string ps3dLayerName = null;
            if (isPsPlacementOption2D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps2dLayerName = psAcCommon.Layers.ps2dLayerName;
            }
            
            if (isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps3dLayerName = psAcCommon.Layers.ps3dLayerName;
            }

            // Returns with no message for a 2D-only placement that has no 2D symbol name, before
            // any file is read.
            if (isPsPlacementOption2D(psPlacementOptionsValue) &&
                // Placement options set to 2D and 2D catalog value is not found
                valid.str(symbol2d) == false)
            {
                return;
            }

            // Initalize variables
            ObjectIdCollection acObjIdColl = new ObjectIdCollection();
            ObjectIdCollection acObjIdColl2 = new ObjectIdCollection();

            // Enterprise code and catalog number exists
            if ((
                // Checks for 2d 3d or 2d and 3d symbols in the current drawing
                (
                // Checks for 2d symbol in the current drawing
                (isPsPlacementOption2D(psPlacementOptionsValue) &&
                !acBlkTbl.Has(symbol2d))
                
                ||
                // Checks for 3d symbol in the current drawing
                (isPsPlacementOption3D(psPlacementOptionsValue) &&
                !acBlkTbl.Has(symbol3d))
                
                ||
                // Checks for 2d and 3d symbol in the current drawing
                (isPsPlacementOption2D3D(psPlacementOptionsValue) &&
                (!acBlkTbl.Has(symbol2d) ||
                !acBlkTbl.Has(symbol3d) ||
                !acBlkTbl.Has(uniqueSpSymbol3D))))


                // Variables required to retrieve symbols
                &&
                valid.str(psActiveEnterpriseCode) &&
                valid.str(psCatalog))
                |
                // Update block definition check box
                updateBlockDefinition)
            {
                // retrieving dxf files

                // Inserting 2D DXF file
                if (isPsPlacementOption2D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
                {
                    if (CatalogPaletteControl.dxf2dFileInfo != null &&
                    CatalogPaletteControl.dxf2dFileInfo.Exists)
                    {
                        Database db = null;
                        db = new Database(false, true);
                        // The DXF log is written to log.txt in the user's temp folder.
                        // Path.GetTempPath ends with a separator, so plain concatenation gives a
                        // valid path.
                        db.DxfIn(CatalogPaletteControl.dxf2dFileInfo.FullName, $"{tempFolder}{"log.txt"}");
                        // Passing false keeps any existing definition named symbol2d. Only the 3D
                        // insert below honours updateBlockDefinition.
                        acCurDb.Insert(symbol2d, db, false);
                        db.Dispose();
                        // Run block icon command
                        using (var resBuf = new ResultBuffer())
                        {
                            resBuf.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                            resBuf.Add(new TypedValue((int)LispDataType.Text, symbol2d));
                            if (aCommon.Methods.isAutoCAD())
                            {
                                // BLOCKICON runs only on AutoCAD. The 3D branch below calls
                                // acedCmd without this check.
                                aCommon.Methods.acedCmd(resBuf.UnmanagedObject);
                            }
                        }
                    }
                    else
                    {
                        // Create a database for an empty DXF file
                        Database db = null;
                        // When no 2D file is available, the placeholder block nogra takes its
                        // place, and the name is recorded for the palette.
                        CatalogPaletteControl.Symbol2D = "nogra";
                        symbol2d = "nogra";
                        db = new Database(false, true);
                        try
                        {
                            // FindFile searches the support paths. When the file is missing it
                            // throws, which the catch turns into a message box, so the method goes
                            // on without a 2D block.
                            FileInfo mewFile = new FileInfo(HostApplicationServices.Current.FindFile("nogra.dxf", acCurDb, FindFileHint.Default));
                            // Read the DXF file into the database
                            db.DxfIn(mewFile.FullName, $"{tempFolder}{"log.txt"}");

                            acCurDb.Insert("nogra", db, false);

                            // Dispose of the database
                            db.Dispose();

                            // Run block icon command
                            using (var resBuf = new ResultBuffer())
                            {
                                resBuf.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                                resBuf.Add(new TypedValue((int)LispDataType.Text, "nogra"));
                                if (aCommon.Methods.isAutoCAD())
                                {
                                    aCommon.Methods.acedCmd(resBuf.UnmanagedObject);
                                }
                            }
                        }
                        catch (System.Exception)
                        {
                            MessageBox.Show("nogra.dxf file not find");
                        }
                        
                    }
                    // Reset DXF file variable
                    CatalogPaletteControl.dxf2dFileInfo = null;
                }

                // Inserting 3D DXF file
                if (isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
                {
                    if (CatalogPaletteControl.dxf3dFileInfo != null &&
                    CatalogPaletteControl.dxf3dFileInfo.Exists)
                    {
                        Database db = null;
                        if (CatalogPaletteControl.dxf3dFileInfo.Exists)
                        {
                            db = new Database(false, true);
                            db.DxfIn(CatalogPaletteControl.dxf3dFileInfo.FullName, $"{tempFolder}{"log.txt"}");
                            // updateBlockDefinition decides whether an existing 3D block of this
                            // name is redefined from the file.
                            acCurDb.Insert(uniqueSpSymbol3D, db, updateBlockDefinition);
                            db.Dispose();
                        }
                        // Run block icon command
                        using (var resBuf = new ResultBuffer())
                        {
                            resBuf.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                            resBuf.Add(new TypedValue((int)LispDataType.Text, uniqueSpSymbol3D));
                            aCommon.Methods.acedCmd(resBuf.UnmanagedObject);
                        }
                    }
                    // Reset DXF file variable
                    CatalogPaletteControl.dxf3dFileInfo = null;
                }   

                // Block resolution check
                if (((isPsPlacementOption2D(psPlacementOptionsValue) &&
                !acBlkTbl.Has(symbol2d)) ||


                // Placement options == 3d and uniqueSpSymbol3D block value is not found
                ((isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue)) &&
                !acBlkTbl.Has(uniqueSpSymbol3D))))
                {
                    // 2D symbol is required for 2d placement and 2d3d placement
                    if (!acBlkTbl.Has(symbol2d))
                    {
                        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(string.Format("\n2D Block not found: {0}", symbol2d));
                        return;
                    }

                    if (!acBlkTbl.Has(uniqueSpSymbol3D))
                    {
                        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(string.Format("\n3D Block not found: {0}", uniqueSpSymbol3D));                     

                        if (MessageBox.Show("This part does not have 3D\n" +
                        " Press OK to insert in 2D", "Warning !",
                        MessageBoxButtons.OKCancel,
                        MessageBoxIcon.Warning) == DialogResult.OK)
                        {
                            psPlacementOptionSet("2D");

                            // The retry uses the 2D option string and reuses the block table. It
                            // also takes the catalog and enterprise values from
                            // CatalogPaletteControl, which land in the reverse argument slots:
                            // CatalogCode in psActiveEnterpriseCode and EnterpriseCode in
                            // psCatalog.
                            makePnBlockDefMethod("2D",
                                acActiveDoc,
                                acCurDb,
                                acTrans,
                                acBlkTbl,
                                CatalogPaletteControl.CatalogCode,
                                CatalogPaletteControl.EnterpriseCode,
                                psSyladsSymbols,
                                symbol2d,
                                symbol3d,
                                uniqueSpSymbol3D,
                                blockName,
                                updateBlockDefinition);

                            check2D = true;
                            // The option is put back to 2D3D after the retry.
                            psPlacementOptionSet("2D3D"); // Button { "2D" and "2D3D"}
                        }
                    }
                    // Returns after both the retry and a cancel, so no combined block is built in
                    // this call.
                    return;
                }
            }

            // Get drawing Current Space Id
            BlockTableRecord acCurSpaceBlkTblRec;
            // Opened for write because 2D references may be appended to it, and cloned attribute
            // definitions are placed here before they are moved.
            acCurSpaceBlkTblRec = acTrans.GetObject(acCurDb.CurrentSpaceId,
                OpenMode.ForWrite) as BlockTableRecord;

            // Initalize varibles
            BlockTableRecord symbol2dBlockDef = null;
            BlockReference acBlkRefSymbol2d = null;
            BlockReference acBlkRefSymbol3d = null;

            // Create 2d symbol:
            if (isPsPlacementOption2D3D(psPlacementOptionsValue) &&
                acBlkTbl.Has(symbol2d))
            {
                // Initializes a block reference table out of the symbol retrieved in AddPnSymbol 2d/3d calls getDxfFiles and then updates the 2d symbol in the database after retrieval
                symbol2dBlockDef = acTrans.GetObject(acBlkTbl[symbol2d], OpenMode.ForRead) as BlockTableRecord;

                // Creates pointer to a block reference table of symbol2dBlockDef
                acBlkRefSymbol2d = new BlockReference(new Point3d(0, 0, 0), symbol2dBlockDef.ObjectId);

                // Assigns layer name if exists
                if (layerTools.Methods.existLayer(ps2dLayerName))
                {
                    acBlkRefSymbol2d.Layer = ps2dLayerName;
                }

                // add new block reference to the database
                if (isPsPlacementOption2D(psPlacementOptionsValue))
                {
                    // The 2D reference is created only in 2D3D mode, so this 2D-mode branch is
                    // never reached.
                    acCurSpaceBlkTblRec.AppendEntity(acBlkRefSymbol2d);
                    acTrans.AddNewlyCreatedDBObject(acBlkRefSymbol2d, true);
                }

                // assigns attribute definitions to the temp object ID collection (acObjIdColl)
                foreach (ObjectId acObjId in symbol2dBlockDef)
                {
                    Entity acEnt = acTrans.GetObject(acObjId, OpenMode.ForRead) as Entity;
                    if (acEnt.GetRXClass().DxfName == "ATTDEF" &&
                        acEnt as AttributeDefinition != null)
                    {
                        acObjIdColl.Add(acObjId);
                    }
                }
            }

            // Create 3d symbols
            if (isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // checks for symbol3d existence
                if (acBlkTbl.Has(uniqueSpSymbol3D))
                {
                    // Initializes symbol3dBlockDef block reference table with the uniqueSpSymbol3D block
                    BlockTableRecord symbol3dBlockDef = acTrans.GetObject(acBlkTbl[uniqueSpSymbol3D],
                        OpenMode.ForRead) as BlockTableRecord;

                    // Get block ObjectID, check for erased symbol on the database and replace with an actual symbol
                    ObjectId _symbol3dId = getNonErasedTableRecordId(acBlkTbl.Id, uniqueSpSymbol3D);

                    // Initializes pointer acBlkRefSymbol3d to the symbol3d block reference table
                    acBlkRefSymbol3d = new BlockReference(new Point3d(0, 0, 0), _symbol3dId);

                    // Assigns layer name if exists
                    if (layerTools.Methods.existLayer(ps3dLayerName))
                    {
                        acBlkRefSymbol3d.Layer = ps3dLayerName;
                    }

                    // Clone attributes from symbol2dBlockDef to the replaced symbol3d
                    IdMapping mapping = new IdMapping();
                    // The attribute definitions are cloned into the current space and then moved
                    // to the new definition. In 3D mode acObjIdColl is empty, so nothing is
                    // cloned.
                    acCurDb.DeepCloneObjects(acObjIdColl,
                        acCurDb.CurrentSpaceId,
                        mapping,
                        false);

                    // New temp table to hold the deep-copied attributes added below
                    foreach (IdPair idp in mapping)
                    {
                        // Only primary clones are collected, so dependents are not moved into the
                        // block.
                        if (idp.IsPrimary)
                        {
                            // assigns attributes to the temp object ID collection acObjIdColl2
                            Entity acEnt = acTrans.GetObject(idp.Value, OpenMode.ForRead) as Entity;
                            if (acEnt != null)
                            {
                                acObjIdColl2.Add(acEnt.ObjectId);
                            }
                        }
                    }
                }
            }
            if (isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // Create the new block definition
                BlockTableRecord blkDef = new BlockTableRecord();
                // The name must be new to the drawing, because acBlkTbl.Add fails when a block
                // with that name already exists.
                blkDef.Name = blockName;
                blkDef.Origin = new Point3d(0, 0, 0);

                // Initializes first reference used in the newly created block "blkdef"
                acBlkTbl.Add(blkDef);
                // The definition is registered with the transaction before the references are
                // appended.
                acTrans.AddNewlyCreatedDBObject(blkDef, true);

                // append 2d symbol if exists
                if (acBlkRefSymbol2d != null)
                {
                    blkDef.AppendEntity(acBlkRefSymbol2d);
                    acTrans.AddNewlyCreatedDBObject(acBlkRefSymbol2d, true);
                }
                // append 3d symbol with attributes if exists
                if (acBlkRefSymbol3d != null)
                {
                    blkDef.AppendEntity(acBlkRefSymbol3d);
                    // move deep cloned attributes from acObjIdColl2 to block
                    blkDef.AssumeOwnershipOf(acObjIdColl2);
                    acTrans.AddNewlyCreatedDBObject(acBlkRefSymbol3d, true);
                }
            }

            //  run command after block is built
            if (isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                aCommon.Methods.runBlockIconCommand(blockName);
            }

            // check if a block has been built
            if (dev && acBlkTbl.Has(blockName))
            {
                Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\nBlock built.");
            }
        }

        public static ObjectId getNonErasedTableRecordId(ObjectId TableId, string Name)
        {
            ObjectId id = ObjectId.Null;

            using (Transaction tr = TableId.Database.TransactionManager.StartTransaction())
            {
                SymbolTable table =
                    (SymbolTable)tr.GetObject(TableId, OpenMode.ForRead, false);

                if (table.Has(Name))
                {
                    id = table[Name];
                    if (!id.IsErased)
                    {
                        return id;
                    }

                    foreach (ObjectId id2 in table)
                    {
                        if (!id2.IsErased)
                        {
                            SymbolTableRecord rec = (SymbolTableRecord)tr.GetObject(id2, OpenMode.ForRead);
                            if (string.Compare(rec.Name, Name, true) == 0)
                            {
                                return id2;
                            }
                        }
                    }
                }
            }
            return id;
        }
    }
}
