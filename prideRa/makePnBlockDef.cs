using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

using Common;

using psCommon;
using psAcCommon;

using static psCommon.registry;

using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;

namespace prideRa
{
    /// <summary>
    /// Builds the combined part block from 2D and 3D symbols that are loaded through the external
    /// DXF retrieval routines, choosing the 32-bit or 64-bit routine by operating system.
    /// </summary>
    public class makePnBlockDef
    {
        /// <summary>
        /// Read once when the class is first used, so a change to the debug setting takes effect
        /// only in a new session.
        /// </summary>
        public static bool dev = pmDebugMessagesValueGet();
        /// <summary>
        /// Reset to false at the start of every call and set to true only after a 2D-only retry, so
        /// callers can tell that the 3D fallback was taken.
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
            check2D = false;

            // 2D layers
            if (isPsPlacementOption2D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                Layers.createPs2dLayer();
            }

            // 3D layers
            if (isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                Layers.createPs3dLayer();
            }

            // Get Layer Names
            string ps2dLayerName = null;
            string ps3dLayerName = null;
            if (isPsPlacementOption2D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps2dLayerName = Layers.ps2dLayerName;
            }
            
            if (isPsPlacementOption3D(psPlacementOptionsValue) ||
                isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps3dLayerName = Layers.ps3dLayerName;
            }

            // Ends quietly with no message when a 2D-only placement has no 2D symbol name.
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

                // 64 Bit
                if (Common.Windows.Is64BitOperatingSystem)
                {
                    // The retrieval routine is expected to add the missing symbol blocks to
                    // acCurDb, because the block table is checked again straight after this call.
                    dxfFiles64.getDxfFiles(psPlacementOptionsValue,
                                           acCurDb,
                                           psActiveEnterpriseCode,
                                           psCatalog,
                                           psSyladsSymbols,
                                           symbol2d,
                                           symbol3d,
                                           uniqueSpSymbol3D,
                                           updateBlockDefinition);
                }
                // 32 Bit
                else
                {
                    dxfFiles.getDxfFiles(psPlacementOptionsValue,
                                         acCurDb,
                                         psActiveEnterpriseCode,
                                         psCatalog,
                                         psSyladsSymbols,
                                         symbol2d,
                                         symbol3d,
                                         uniqueSpSymbol3D,
                                         updateBlockDefinition);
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

                            // The retry passes the 2D-only option string. The retry also
                            // swaps in the enterprise code and catalog values from insertPn in
                            // place of the arguments.
                            makePnBlockDefMethod("2D",
                                acActiveDoc,
                                acCurDb,
                                acTrans,
                                acBlkTbl,
                                insertPn.fCatalogCode,
                                insertPn.fEnterpriseCatalog,
                                psSyladsSymbols,
                                symbol2d,
                                symbol3d,
                                uniqueSpSymbol3D,
                                blockName,
                                updateBlockDefinition);

                            check2D = true;
                            // The option is restored to 2D3D after the retry, whatever it was
                            // before.
                            psPlacementOptionSet("2D3D"); // Button { "2D" and "2D3D"}
                        }
                    }
                    // Returns after both the retry and a cancel, so the outer call never builds a
                    // block.
                    return;
                }
            }

            // Get drawing Current Space Id
            BlockTableRecord acCurSpaceBlkTblRec;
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
                    // The 2D reference is added to the current space only in 2D mode. It is
                    // created only in 2D3D mode, though, so under the current conditions this
                    // branch does not run.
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

                    // add new block reference to the database
                    if (isPsPlacementOption3D(psPlacementOptionsValue))
                    {
                        // In 3D mode the 3D reference goes straight into the current space, and no
                        // combined block definition is built.
                        acCurSpaceBlkTblRec.AppendEntity(acBlkRefSymbol3d);
                        acTrans.AddNewlyCreatedDBObject(acBlkRefSymbol3d, true);
                    }

                    // Clone attributes from symbol2dBlockDef to the replaced symbol3d
                    IdMapping mapping = new IdMapping();
                    // The attribute definitions are copied into the current space first, and then
                    // moved into the new block definition with AssumeOwnershipOf. In 3D mode
                    // acObjIdColl is empty, so nothing is cloned.
                    acCurDb.DeepCloneObjects(acObjIdColl,
                        acCurDb.CurrentSpaceId,
                        mapping,
                        false);

                    // New temp table to hold the deep-copied attributes added below
                    foreach (IdPair idp in mapping)
                    {
                        // Only primary pairs are kept, so objects that are cloned as dependents of
                        // the attribute definitions are not handed to the block as loose entities.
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
                // acBlkTbl.Add fails if a block with this name already exists, so blockName must
                // be new to the drawing.
                blkDef.Name = blockName;
                blkDef.Origin = new Point3d(0, 0, 0);

                // Initializes first reference used in the newly created block "blkdef"
                acBlkTbl.Add(blkDef);
                // The definition has to be registered with the transaction before entities are
                // appended to it. That gives the appended references an owner inside the database.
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

        /// <summary>
        /// Returns the id of the named record in the given symbol table. Only when the direct
        /// lookup gives an erased record does it scan the table for a live record whose name
        /// matches without regard to case. It opens its own transaction, so it can be called while
        /// an outer one is active. If the name is absent, or every match is erased, it returns the
        /// erased id or ObjectId.Null, so callers get no failure signal.
        /// </summary>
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
                    // The indexer can return an erased record when a block of that name was
                    // deleted and then redefined, so the erased flag is checked before the id is
                    // trusted.
                    if (!id.IsErased)
                    {
                        return id;
                    }

                    foreach (ObjectId id2 in table)
                    {
                        if (!id2.IsErased)
                        {
                            SymbolTableRecord rec = (SymbolTableRecord)tr.GetObject(id2, OpenMode.ForRead);
                            // The third argument makes the comparison ignore case, matching how
                            // the table itself treats names.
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
