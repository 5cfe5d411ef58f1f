/*
 * Places catalog parts as attributed block references in the active AutoCAD drawing, and can merge
 * the references placed so far into one block. An outPnMethod overload stores the tag and option
 * overrides in static fields, resets the insertPn flags and calls insertOutPn. insertOutPn looks
 * the part up through the catalog reader, builds the cross-reference array from the XML file and
 * hands that array to insertOutPnGuts. insertOutPnGuts picks a 2D, 3D or combined block from the
 * placement option read from the registry, creates the definition if needed, inserts and jigs the
 * reference, fills its attributes and appends it to lstBlockReferences. CombineBlocks later
 * explodes every listed reference into a new block named "Test", copies attribute text back
 * through getPlacedAttributeText, erases the originals and empties the list.
 */
using System;
using System.Collections.Generic;
using System.Data.SQLite;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.DatabaseServices.Filters;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Common;
using EnterpriseManagerControl.v8;
using psAcCommon;
using psCommon;
using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using blockTools;
using layerTools;
using Autodesk.AutoCAD.BoundaryRepresentation;
using aCommon;

namespace prideRa
{
    /// <summary>
    /// Has no instance state: everything shared between calls lives in its static fields or is read
    /// and written through insertPn and CatalogPaletteControl.
    /// </summary>
    public class outPN
    {
        /// <summary>
        /// Tags and option carry values from outPnMethod into insertOutPnGuts. The seven-argument
        /// overload clears them, so values from an earlier call do not apply.
        /// </summary>
        static public string tag1 = "";
        static public string tag2 = "";
        static public string tag3 = "";
        static public string tag4 = "";
        static public string tag5 = "";
        /// <summary>
        /// When non-empty, opt replaces the options attribute text even if the catalog value Att1
        /// is also set.
        /// </summary>
        static public string opt = "";
        /// <summary>
        /// Set to true by insertOutPnGuts when the block is still missing after the definition
        /// step; nothing in this class sets it back to false.
        /// </summary>
        static public bool checkError = false;
        /// <summary>
        /// Collects values[1] of each part whose block could not be found, each followed by a
        /// comma, so two failures for "P1" and "P2" leave "P1,P2,". Nothing in this class clears
        /// it.
        /// </summary>
        static public string tempPartNumber = "";
        /// <summary>
        /// Holds every reference inserted by insertOutPnGuts, in insertion order. CombineBlocks
        /// treats index 0 as the base and clears the list only after its commit.
        /// </summary>
        static public List<BlockReference> lstBlockReferences = new List<BlockReference>();

        /// <summary>
        /// Stores tg1..tg5 and op as overrides, then places the part only when both the part number
        /// and the catalog are non-empty. If either is empty, the override fields are still
        /// overwritten and nothing is inserted.
        /// </summary>
        public static void outPnMethod(string sMFG, string sPN, string sCat, double x, double y, double z, double angle, string tg1, string tg2, string tg3, string tg4, string tg5, string op)
        {
            tag1 = tg1; tag2 = tg2; tag3 = tg3; tag4 = tg4; tag5 = tg5; opt = op;
            if (!string.IsNullOrEmpty(sPN) && !string.IsNullOrEmpty(sCat))
            {
                Point3d point = new Point3d(x, y, z);
                // Clearing crossRefValues makes insertOutPn take its catalog lookup branch, which
                // runs only when that array is null or empty.
                insertPn.crossRefValues = null;
                insertPn.repeat = false;
                insertPn.skipInserting = false;
                insertPn.skipRotating = false;
                insertPn.hideBlock = false;
                insertOutPn(sMFG, sPN, sCat, point, angle);
                // SaveSnap runs after insertOutPn whether or not a block was placed.
                insertPn.SaveSnap();
            }
        }

        /// <summary>
        /// Behaves like the thirteen-argument overload, but empties every override first, so the
        /// options and tag attributes receive only catalog or insertPn values.
        /// </summary>
        public static void outPnMethod(string sMFG, string sPN, string sCat, double x, double y, double z, double angle)
        {
            tag1 = tag2 = tag3 = tag4 = tag5 = opt = "";
            if (!string.IsNullOrEmpty(sPN) && !string.IsNullOrEmpty(sCat))
            {
                Point3d point = new Point3d(x, y, z);
                insertPn.crossRefValues = null;
                insertPn.repeat = false;
                insertPn.skipInserting = false;
                insertPn.skipRotating = false;
                insertPn.hideBlock = false;
                insertOutPn(sMFG, sPN, sCat, point, angle);
                insertPn.SaveSnap();
            }
        }

        /// <summary>
        /// Returns the id of the placed reference, or ObjectId.Null when the part lookup fails,
        /// either drawing name is missing, the symbol name is empty or insertOutPnGuts cannot find
        /// the block.
        /// </summary>
        private static ObjectId insertOutPn(string sMFG, string sPN, string sCatalog, Point3d point, double degrees)
        {
            // Reset first so that a failed lookup returns Null rather than the id from the
            // previous placement.
            insertPn.brPnId = ObjectId.Null;
            insertPn.psPlacementOptionsValue = registry.psPlacementOptionGet();

            // Registers the system variable event only in a workspace or in combined 2D/3D mode.
            if (aCommon.Methods.isWorkSpace() || registry.isPsPlacementOption2D3D(insertPn.psPlacementOptionsValue))
            {
                Methods.addSysVarAppEvent();
            }

            if (Common.valid.str(sPN) && Common.valid.str(sCatalog))
            {
                if (insertPn.crossRefValues == null || insertPn.crossRefValues.Length == 0)
                {
                    // catalog looking XRef stuff
                    CatalogPaletteControl.point3D = point;
                    CatalogPaletteControl.insertingDegrees = degrees;
                    // The handler is attached only for this lookup and detached again before the
                    // method returns normally.
                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += zxfPnForm.MfcInformationDataChanged;

                    // The request carries only the catalog code and the part name; every other
                    // identifying field is blank and the part ID is zero.
                    ManufactureInformation mFrq = new ManufactureInformation();
                    mFrq.Code = "";
                    mFrq.CatalogInfo.Code = sCatalog;
                    mFrq.CatalogInfo.Name = "";
                    mFrq.CatalogInfo.Version = "";
                    mFrq.PartInformation.ID = 0;
                    mFrq.PartInformation.Name = sPN.ToString();
                    mFrq.PartInformation.Description = "";
                    ManufactureInformation mF = CatalogPaletteControl.catalogReaderControl1.GetPartInformation(mFrq);
                    // The XML file is read and converted into blockData before mF is checked, so
                    // blockData is refreshed even when the part is not found. That array is what
                    // insertOutPnGuts indexes from 0 to 17.
                    CatalogPaletteControl.ReadXMLFile();
                    CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);
                    if (mF != null)
                    {
                        // A part lacking either a 2D or a 3D drawing name is skipped entirely:
                        // nothing is inserted and Null is returned.
                        if (!string.IsNullOrEmpty(mF.PartInformation.Drawing2D) && !string.IsNullOrEmpty(mF.PartInformation.Drawing3D))
                        {
                            // This combined block name is used as-is only in 2D/3D mode;
                            // insertOutPnGuts swaps in the part number for 2D and the 3D symbol
                            // for 3D.
                            string sym = psSymbolMethods.make2d3dBlockName(mF.Code, mF.CatalogInfo.Code, mF.PartInformation.Drawing2D, mF.PartInformation.Drawing3D);
                            if (!string.IsNullOrEmpty(sym))
                            {
                                {
                                    insertPn.brPnId = insertOutPnGuts(insertPn.psPlacementOptionsValue, sym, mF.Code, CatalogPaletteControl.blockData, point, degrees);
                                }

                            }
                        }
                    }
                }
            }
            CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= zxfPnForm.MfcInformationDataChanged;
            // Cleared so that the next call performs its own catalog lookup.
            insertPn.crossRefValues = null;
            return insertPn.brPnId;
        }


        /// <summary>
        /// values must hold at least 18 entries. Index 0 is the manufacturer as given, 1 the text
        /// written to part-number attributes, 2 the part number, 3 the symbol and 4 the catalog,
        /// and 5 to 17 map to Att1..Att13. Returns the new reference's id, or Null when the block
        /// cannot be found; in that case the transaction is disposed without Commit and its changes
        /// are discarded.
        /// </summary>
        public static ObjectId insertOutPnGuts(string psPlacementOptionsValue, string blockName, string psEnterpriseCode,
                                                string[] values, Point3d point, double degrees)
        {
            // acDoc is used without a null check, so a document must be active when this is
            // called.
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            Database acCurDb = acDoc.Database;

            string sCat = values[4];
            string sMfg = values[1];
            string sPn = values[2];
            string sSy = values[3];
            string originalSMfg = values[0];
            // Att1..Att13 are positional. For example, values[12] is Att8, which fills the
            // quantity attribute, and values[17] is Att13, which fills conn4.
            string Att1 = values[5];
            string Att2 = values[6];
            string Att3 = values[7];
            string Att4 = values[8];
            string Att5 = values[9];
            string Att6 = values[10];
            string Att7 = values[11];
            string Att8 = values[12];
            string Att9 = values[13];
            string Att10 = values[14];
            string Att11 = values[15];
            string Att12 = values[16];
            string Att13 = values[17];

            // Each array lists the tag names that belong to one attribute role; any tag found in
            // an array gets that role's value in the loop below.
            string[] partNum = psAcCommon.Methods.attDefsPartNum;
            string[] enterpriseCode = psAcCommon.Methods.attDefsEnterpriseCode;
            string[] catalogCode = psAcCommon.Methods.attDefsCatalogCode;
            string[] qty = psAcCommon.Methods.attDefsQty;
            string[] opts = psAcCommon.Methods.attDefsOptions;
            string[] tg1 = psAcCommon.Methods.attDefsTag1;
            string[] tg2 = psAcCommon.Methods.attDefsTag2;
            string[] tg3 = psAcCommon.Methods.attDefsTag3;
            string[] tg4 = psAcCommon.Methods.attDefsTag4;
            string[] tg5 = psAcCommon.Methods.attDefsTag5;
            string[] descrip = psAcCommon.Methods.attDefsDescrip;
            string[] itext1 = psAcCommon.Methods.attDefsIText;
            string[] itext2 = psAcCommon.Methods.attDefsIText2;
            string[] itext3 = psAcCommon.Methods.attDefsIText3;
            string[] itext4 = psAcCommon.Methods.attDefsIText4;
            string[] itext5 = psAcCommon.Methods.attDefsIText5;
            string[] itext6 = psAcCommon.Methods.attDefsIText6;
            string[] conn1 = psAcCommon.Methods.attDefsConn1;
            string[] conn2 = psAcCommon.Methods.attDefsConn2;
            string[] conn3 = psAcCommon.Methods.attDefsConn3;
            string[] conn4 = psAcCommon.Methods.attDefsConn4;

            // The passed-in option is replaced by the value now stored in the registry, so every
            // mode test below uses the registry setting rather than the argument.
            psPlacementOptionsValue = psCommon.registry.psPlacementOptionGet();

            // this section deals with 2d3d outrange elements that may not have a 2d equivelant.
            // it consolodates the blokname & partnumber into one if empty
            if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // Example: a symbol of "" with part number "ABC" leaves both as "ABC"; if both are
                // empty they stay empty.
                if (sSy == "")
                {
                    sSy = sPn;
                }
                if (sPn == "")
                {
                    sPn = sSy;
                }
            }

            // symbol3d stays null in 2D mode, or when the symbol is not a valid string.
            string symbol3d = null;
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (valid.str(sSy))
                {
                    // A symbol already ending in "-3" is taken as the 3D name, so "VALVE-3" is
                    // kept unchanged; any other symbol is passed to makeUniqueSymbol3d.
                    if (sSy.Substring(sSy.Length - 2) != "-3")
                    {
                        symbol3d = psAcCommon.Methods.makeUniqueSymbol3d(sSy);
                    }
                    else
                    {
                        symbol3d = sSy;
                    }
                }
            }


            // use 2d or 3d as blockname
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue))
            {
                // In 2D mode the part number names the block and the symbol is dropped. In 3D mode
                // the 3D symbol names it and the part number is dropped. In 2D/3D mode the
                // caller's combined name is kept.
                blockName = sPn;
                sSy = null;
            }
            else if (registry.isPsPlacementOption3D(psPlacementOptionsValue))
            {
                blockName = symbol3d;
                sPn = null;
            }


            // In combined mode the plan-view check decides which layer is thawed: plan view thaws
            // the 2D layer, and any other view thaws the 3D layer.
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || (registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && aCommon.Methods.isPlanView()))
            {
                psAcCommon.Layers.thawPs2dLayer();
            }

            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || (registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && !aCommon.Methods.isPlanView()))
            {
                psAcCommon.Layers.thawPs3dLayer();
            }

            BlockReference br;
            using (Transaction acTrans = acDoc.TransactionManager.StartTransaction())
            {
                BlockTable blockTable = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite) as BlockTable;
                BlockTableRecord acBlkTblRec = acTrans.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite) as
                                                BlockTableRecord;

                // Makes the backup if it doesnt exist
                if (!blockTable.Has(blockName))
                {
                    blockTable.UpgradeOpen();
                    // Builds the missing definition inside this transaction, so it is kept only if
                    // the transaction is committed later.
                    MakePnBlockDefNew.makePnBlockDefMethod(psPlacementOptionsValue, acDoc, acCurDb, acTrans,
                                                            blockTable, originalSMfg, psEnterpriseCode,
                                                            insertPn.psSyladsSymbols, sPn, sSy, symbol3d,
                                                            blockName, false);

                    // With no 3D block, the user's choice to insert in 2D places the 2D symbol.
                    if (MakePnBlockDefNew.check2D == true)
                    {
                        blockName = sPn;
                        psPlacementOptionsValue = "2D";
                    }

                    // A second lookup is needed because the definition step may fail, or may have
                    // switched blockName to the 2D part number.
                    if (!blockTable.Has(blockName))
                    {
                        acDoc.Editor.WriteMessage("\nBlock not found.");
                        // Records the failing entry and returns without Commit, so the transaction
                        // is aborted on dispose and nothing is added to lstBlockReferences.
                        tempPartNumber += values[1] + ",";
                        checkError = true;
                        return ObjectId.Null;
                    }
                }

                #region nodeLocation
                Vector3d[] nodeLocation = null; // This is all for MFG Connectivity -------------

                //This is taking the block in question, exploding it to find attribute definitions that match what we need to find the nodelocation
                //Then finding the nodelocation of those attributes
                //A vector then is made of all matched points in hte attribute definition

                BlockTableRecord btr;
                // In 2D mode blockName equals sPn at this point, including after the check2D
                // switch, so btr is the block that will be inserted.
                if (registry.isPsPlacementOption2D(psPlacementOptionsValue))
                {
                    btr = acTrans.GetObject(blockTable[sPn], OpenMode.ForRead) as BlockTableRecord;
                    Vector3d basepoint = new Vector3d(btr.Origin.X, btr.Origin.Y, btr.Origin.Z);
                    nodeLocation = blockTools.Methods.getBlockReferenceNodeVectors(btr, acTrans, basepoint);
                }
                else
                {
                    btr = acTrans.GetObject(blockTable[blockName], OpenMode.ForRead) as BlockTableRecord;

                    Vector3d basepoint = new Vector3d(btr.Origin.X, btr.Origin.Y, btr.Origin.Z);

                    // In combined mode the connection points come from the 2D block, with the
                    // inserted block's origin passed as the base point. Without a 2D block the
                    // origin itself is the only node.
                    if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && blockTools.Methods.existBlock(sPn))
                    {
                        // Get 2D From the 2d/3d option
                        nodeLocation = blockTools.Methods.getBlockReferenceNodeVectors(acTrans.GetObject(blockTable[sPn], OpenMode.ForRead) as BlockTableRecord, acTrans, basepoint);
                    }
                    else
                    {
                        // A single node at the block origin, used in 3D mode and in combined mode
                        // when no 2D block exists.
                        nodeLocation = new Vector3d[1];
                        nodeLocation[0] = basepoint;
                    }
                }
                #endregion 
                //---------------------- Injert Part---------------

                br = new BlockReference(new Point3d(), btr.ObjectId);
                br.Position = point;
                // BlockReference.Rotation takes radians, so the degree value is converted first.
                br.Rotation = Common.Angles.Degrees_Radians_Conversion(degrees);

                // The reference is listed before it is added to the database; CombineBlocks
                // explodes and erases every listed reference.
                lstBlockReferences.Add(br);

                acBlkTblRec.AppendEntity(br);
                acTrans.AddNewlyCreatedDBObject(br, true);

                // Set before the transaction commits; the id returned at the end of the method is
                // the same one.
                insertPn.brPnId = br.ObjectId;
                Dictionary<ObjectId, AttInfo> dicObjectidAttInfo = null;
                if (!br.ObjectId.IsNull)
                {
                    // Validate Id and if valid they we will get a dictionary of 
                    // attribute reference records with their attdef info.
                    dicObjectidAttInfo = Methods.getDictionaryAttributeInformation(acTrans, btr, br);
                }
                // The dictionary stays null when the id is null; it is passed to the scaling call
                // and to the jig either way.
                insertPn.scaleBlockWithAllAttributes(br, dicObjectidAttInfo, acTrans);

                // SetSnap, the jig and ResetSnap run inside the SysVarCache scope. If the jig
                // throws, ResetSnap is skipped, but the using block still disposes the cache.
                using (new SysVarCache())
                {
                    insertPn.SetSnap();

                    BlockJig blockJig = new BlockJig(acTrans, br, dicObjectidAttInfo, nodeLocation);

                    blockJig.Cleanup();

                    insertPn.ResetSnap();
                }

                // Called once here inside the transaction, after the jig, and once more after the
                // commit.
                Methods.managePs2dPs3dLayers();

                // Go thru attributes and place their values
                foreach (ObjectId id in br.AttributeCollection)
                {
                    AttributeReference acAttRef = acTrans.GetObject(id, OpenMode.ForWrite) as AttributeReference;
                    if (acAttRef != null)
                    {
                        // Roles are tested in a fixed order and the first array that contains the
                        // tag wins, so a tag listed in two arrays only receives the earlier role's
                        // value.
                        if (partNum.Contains(acAttRef.Tag))
                        {
                            // Part-number attributes take values[1], not the part number held at
                            // values[2].
                            if (valid.str(sMfg))
                                acAttRef.TextString = sMfg;
                        }
                        else if (enterpriseCode.Contains(acAttRef.Tag))
                        {
                            if (valid.str(psEnterpriseCode))
                                acAttRef.TextString = psEnterpriseCode;
                        }
                        else if (catalogCode.Contains(acAttRef.Tag))
                        {
                            if (valid.str(sCat))
                                acAttRef.TextString = sCat;
                        }
                        else if (qty.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att8))
                                acAttRef.TextString = Att8;
                        }
                        else if (opts.Contains(acAttRef.Tag))
                        {
                            // Example: Att1 "A" with opt "B" gives "B"; with opt empty it gives
                            // "A"; if neither applies, the text is left unchanged.
                            if (valid.str(Att1))
                                acAttRef.TextString = Att1;
                            if (!string.IsNullOrEmpty(opt))
                                acAttRef.TextString = opt;
                        }
                        else if (descrip.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att9))
                                acAttRef.TextString = Att9;
                        }
                        else if (itext1.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att2))
                                acAttRef.TextString = Att2;
                        }
                        else if (itext2.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att3))
                                acAttRef.TextString = Att3;
                        }
                        else if (itext3.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att4))
                                acAttRef.TextString = Att4;
                        }
                        else if (itext4.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att5))
                                acAttRef.TextString = Att5;
                        }
                        else if (itext5.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att6))
                                acAttRef.TextString = Att6;
                        }
                        else if (itext6.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att7))
                                acAttRef.TextString = Att7;
                        }
                        else if (conn1.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att10))
                                acAttRef.TextString = Att10;
                        }
                        else if (conn2.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att11))
                                acAttRef.TextString = Att11;
                        }
                        else if (conn3.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att12))
                                acAttRef.TextString = Att12;
                        }
                        else if (conn4.Contains(acAttRef.Tag))
                        {
                            if (valid.str(Att13))
                                acAttRef.TextString = Att13;
                        }
                        else if (tg1.Contains(acAttRef.Tag))
                        {
                            // The tags follow the same pattern: insertPn.t1 first, then tag1 from
                            // outPnMethod if it is non-empty. The seven-argument overload empties
                            // tag1, so after that call only t1 applies.
                            if (valid.str(insertPn.t1))
                                acAttRef.TextString = insertPn.t1;
                            if (!string.IsNullOrEmpty(tag1))
                                acAttRef.TextString = tag1;
                        }

                        else if (tg2.Contains(acAttRef.Tag))
                        {
                            if (valid.str(insertPn.t2))
                                acAttRef.TextString = insertPn.t2;
                            if (!string.IsNullOrEmpty(tag2))
                                acAttRef.TextString = tag2;
                        }
                        else if (tg3.Contains(acAttRef.Tag))
                        {
                            if (valid.str(insertPn.t3))
                                acAttRef.TextString = insertPn.t3;
                            if (!string.IsNullOrEmpty(tag3))
                                acAttRef.TextString = tag3;
                        }
                        else if (tg4.Contains(acAttRef.Tag))
                        {
                            if (valid.str(insertPn.t4))
                                acAttRef.TextString = insertPn.t4;
                            if (!string.IsNullOrEmpty(tag4))
                                acAttRef.TextString = tag4;
                        }
                        else if (tg5.Contains(acAttRef.Tag))
                        {
                            if (valid.str(insertPn.t5))
                                acAttRef.TextString = insertPn.t5;
                            if (!string.IsNullOrEmpty(tag5))
                                acAttRef.TextString = tag5;
                        }
                    }
                }

                // The commit keeps the new definition, the reference and the filled attribute
                // values together.
                acTrans.Commit();
            }

            Methods.managePs2dPs3dLayers();

            // Returns the id of the reference inserted in this call.
            return br.Id;
        }

        /// <summary>
        /// Merges every reference in lstBlockReferences into one new block named "Test", placed at
        /// the first reference's position, carries their attribute text over and erases the
        /// originals. When "Test" already exists it only prints a message, and the list is kept.
        /// </summary>
        public static void CombineBlocks()
        {
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            if (acDoc == null)
            {
                return;
            }
            Editor acEd = acDoc.Editor;
            Database acCurDb = acDoc.Database;

            using (OpenCloseTransaction tr = new OpenCloseTransaction())
            {
                BlockTable bt = tr.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite) as BlockTable;
                string blkName = "Test";
                if (bt.Has(blkName))
                {
                    acEd.WriteMessage("\nBlock already exit with this name!");
                    tr.Commit();
                    return;
                }

                // Selectedentities collects the exploded entities that go into the new block.
                // explodeEntities holds one collection per stored reference, index-aligned with
                // lstBlockReferences.
                DBObjectCollection Selectedentities = new DBObjectCollection();

                List<DBObjectCollection> explodeEntities = new List<DBObjectCollection>();

                for (int i = 0; i < lstBlockReferences.Count; i++)
                {
                    explodeEntities.Add(new DBObjectCollection());
                }
                for (int i = 0; i < lstBlockReferences.Count; i++)
                {
                    // Each stored reference is replaced in the list by its write-open copy from
                    // this transaction, then exploded into new objects that are not yet in the
                    // database; Explode leaves the reference itself unchanged.
                    lstBlockReferences[i] = tr.GetObject(lstBlockReferences[i].ObjectId, OpenMode.ForWrite) as BlockReference;
                    lstBlockReferences[i].Explode(explodeEntities[i]);
                }

                List<string> listAttrTag = new List<string>();
                // All of the first reference's exploded entities go in, and its attribute
                // definition tags become the set used to drop duplicates from the other
                // references.
                if (explodeEntities.Count > 0)
                {
                    foreach (DBObject obj in explodeEntities[0])
                    {
                        AttributeDefinition attDef = obj as AttributeDefinition;
                        if (attDef != null)
                        {
                            listAttrTag.Add(attDef.Tag);
                        }
                        Selectedentities.Add(obj);
                    }
                }

                // Only tags from the first reference are tracked. If the first has PN and QTY and
                // the second has PN and DESC, the block gets PN, QTY and DESC; a DESC on both the
                // second and the third would appear twice.
                for (int i = 1; i < lstBlockReferences.Count; i++)
                {
                    foreach (DBObject obj in explodeEntities[i])
                    {
                        AttributeDefinition attDef = obj as AttributeDefinition;
                        if (attDef != null)
                        {
                            if (listAttrTag.Contains(attDef.Tag))
                            {
                                continue;
                            }
                        }
                        Selectedentities.Add(obj);
                    }
                }

                // The new definition is added even when the list is empty, which leaves an empty
                // "Test" block with no reference.
                BlockTableRecord btr = new BlockTableRecord();
                btr.Origin = Point3d.Origin;
                btr.Name = blkName;
                ObjectId newBlockId = bt.Add(btr);
                tr.AddNewlyCreatedDBObject(btr, true);

                foreach (Object obj in Selectedentities)
                {
                    Entity acEnt = obj as Entity;
                    if (acEnt != null)
                    {
                        // Shifts each entity so the first reference's insertion point becomes the
                        // block's base point. With the first reference at (10,5,0), an entity at
                        // (12,5,0) is stored at (2,0,0).
                        Matrix3d acMat3d = Matrix3d.Displacement(Point3d.Origin - lstBlockReferences[0].Position);
                        acEnt.TransformBy(acMat3d);
                        btr.AppendEntity(acEnt);
                        tr.AddNewlyCreatedDBObject(acEnt, true);
                    }
                }

                BlockTableRecord cs = tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite) as BlockTableRecord;

                if (lstBlockReferences.Count > 0)
                {
                    // The combined reference is placed where the first reference was, so after the
                    // shift above the geometry stays where it was drawn.
                    BlockReference brefblk = new BlockReference(lstBlockReferences[0].Position, newBlockId);
                    cs.AppendEntity(brefblk);
                    tr.AddNewlyCreatedDBObject(brefblk, true);
                    foreach (ObjectId id in btr)
                    {
                        DBObject obj = tr.GetObject(id, OpenMode.ForRead);
                        if (obj is AttributeDefinition)
                        {
                            AttributeDefinition acAtt = obj as AttributeDefinition;
                            // Constant attribute definitions get no reference; every other one
                            // gets an AttributeReference positioned by the new reference's
                            // transform.
                            if (!acAtt.Constant)
                            {
                                using (AttributeReference acAttRef = new AttributeReference())
                                {
                                    acAttRef.SetAttributeFromBlock(acAtt, brefblk.BlockTransform);
                                    // Text comes from the first stored reference carrying the same
                                    // tag, and falls back to the definition's default when no
                                    // stored reference has it.
                                    acAttRef.TextString = getPlacedAttributeText(acAtt.Tag, acAttRef.TextString);
                                    brefblk.AttributeCollection.AppendAttribute(acAttRef);
                                    tr.AddNewlyCreatedDBObject(acAttRef, true);
                                }
                            }
                        }
                    }
                    // The stored references were opened in the placement transaction, which has
                    // since been committed. They were opened again for write before the explode,
                    // because Erase needs a write-open object.
                    for (int i = 0; i < lstBlockReferences.Count; i++)
                    {
                        if (!lstBlockReferences[i].IsWriteEnabled)
                            lstBlockReferences[i] = tr.GetObject(lstBlockReferences[i].ObjectId, OpenMode.ForWrite) as BlockReference;
                    }
                    for (int i = 0; i < lstBlockReferences.Count; i++)
                    {
                        // Erasing comes after the new reference and its attributes are built,
                        // because getPlacedAttributeText reads the stored references' attributes.
                        lstBlockReferences[i].Erase();
                    }
                }
                tr.Commit();
                // Cleared only after the commit, so the next placement starts a fresh set.
                lstBlockReferences.Clear();
                explodeEntities.Clear();
            }
        }

        /// <summary>
        /// Walks the stored references in list order and returns the text of the first attribute
        /// whose tag matches by string equality, or defaultText when none matches or the list is
        /// empty. Example: references 0 and 1 whose PN attributes hold "X1" and "X2" give "X1".
        /// </summary>
        private static string getPlacedAttributeText(string tag, string defaultText)
        {
            // Reads through its own OpenCloseTransaction, which is committed before returning on
            // both paths.
            using (OpenCloseTransaction atr = new OpenCloseTransaction())
            {
                foreach (BlockReference bref in lstBlockReferences)
                {
                    foreach (ObjectId attId in bref.AttributeCollection)
                    {
                        AttributeReference attRef = atr.GetObject(attId, OpenMode.ForRead) as AttributeReference;
                        if (attRef != null && attRef.Tag == tag)
                        {
                            string text = attRef.TextString;
                            atr.Commit();
                            return text;
                        }
                    }
                }
                atr.Commit();
            }
            return defaultText;
        }

    }
}
