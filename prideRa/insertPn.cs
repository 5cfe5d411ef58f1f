/*
 * Places catalog parts as AutoCAD block references. A part's data sits in the string array
 * CatalogPaletteControl.blockData, and a block name is built from it. insertPnGuts, or
 * insertPnGutsForPsUpgrade, which may first rename the definition under the symbol being replaced,
 * then creates the definition if needed, adds a scaled reference, lets the user place and rotate
 * it with jigs, and fills its attributes. Much of the state is static and shared between calls:
 * part and catalog codes, the skip, hide and repeat flags, the rotation point and angle, and the
 * snap values that SetSnap records and ResetSnap restores. insertPnForPsUpgrade must set upgradeId
 * before insertPnGutsForPsUpgrade runs, because the rename step reads it. A rotation can also be
 * kept in XData under PMPS_PN, written by SetStoredRotation and read back by GetStoredRotation.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.DatabaseServices.Filters;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.EditorInput;

using Common;

using static psCommon.registry;
using static Autodesk.AutoCAD.ApplicationServices.Core.Application;
using static aCommon.Methods;
using static blockTools.Methods;
using static Common.convert;
using static Common.gather;
using static Common.switches;
using static Common.valid;
using static psAcCommon.Methods;
using static psAcCommon.Layers;
using static psAcCommon.psSymbolMethods;
using static scaleTools.Methods;

namespace prideRa
{
    /// <summary>
    /// All members are static. One placement's part codes, flags, points and counter therefore stay
    /// visible to the next call. The insert methods read the flags but never reset them, so a value
    /// set for one placement holds until something changes it.
    /// </summary>
    public class insertPn
    {

        /// <summary>
        /// Read once, when the class is first used, so later changes to the debug setting are not
        /// seen here. It gates the dump of the values array and the jig progress messages.
        /// </summary>
        static bool dev = pmDebugMessagesValueGet();

        public static string[] crossRefValues;   

        public static string t1;

        public static string t2;

        public static string t3;

        public static string t4;

        public static string t5;

        /// <summary>
        /// Passed unchanged to makePnBlockDefMethod each time a definition is built or rebuilt.
        /// </summary>
        public static string psSyladsSymbols = "aaa";

        /// <summary>
        /// Set from values[1] by both insert routines and written to part-number attributes.
        /// insertPnMethod() also uses it as the part name of the catalog lookup, and
        /// insertPnForPsUpgrade does nothing unless valid.str accepts it.
        /// </summary>
        public static string fPartNum = "";

        /// <summary>
        /// Set from values[4] by both insert routines and written to catalog-code attributes.
        /// insertPnMethod() uses it as the catalog code of the lookup.
        /// </summary>
        public static string fCatalogCode = "";

        /// <summary>
        /// Written to attributes whose tag is in attDefsOptions. It is cleared to an empty string
        /// when the insert jig is cancelled, so a cancelled placement leaves no options behind for
        /// the next one.
        /// </summary>
        public static string fOptions = "";

        public static string fEnterpriseCatalog = "";
        /// <summary>
        /// When true, the insert jig is not shown. The new reference goes straight to
        /// rotationBasePoint, and its attributes are moved to match.
        /// </summary>
        public static bool skipInserting = false;

        /// <summary>
        /// When true, the rotate jig is skipped. The turn by rotationAngle less the stored rotation
        /// is still applied to the reference.
        /// </summary>
        public static bool skipRotating = false;
        /// <summary>
        /// When true, each new reference is made invisible right after it is added. If it cannot be
        /// opened as an Entity, the pass is abandoned with continue and its transaction is disposed
        /// without a commit.
        /// </summary>
        public static bool hideBlock = false;
        /// <summary>
        /// Condition of the do-while loop in both insert routines. While it stays true, each pass
        /// places another reference; the loop ends only when it is false at the bottom or through
        /// an early return.
        /// </summary>
        public static bool repeat = true;

        /// <summary>
        /// Pivot of the final rotation, and the insertion point when skipInserting is set. The
        /// insert routines read it but never assign it.
        /// </summary>
        public static Point3d rotationBasePoint = new Point3d();

        /// <summary>
        /// Copied from rotationBasePoint by insertPnGuts just before the rotation, so it holds the
        /// last pivot used there. insertPnGutsForPsUpgrade does not update it.
        /// </summary>
        public static Point3d mgInsertionPoint3d = new Point3d();

        /// <summary>
        /// Target angle in radians of the final rotation. The reference turns by this angle minus
        /// its stored rotation: with a stored 0 and this set to Math.PI/2, it turns a quarter turn
        /// about rotationBasePoint.
        /// </summary>
        public static double rotationAngle = new double();

        /// <summary>
        /// Id of the last reference created. It is reset to Null at the start of
        /// insertPnMethod(bool) and insertPnForPsUpgrade, so a call that places nothing returns
        /// Null rather than an earlier id.
        /// </summary>
        public static ObjectId brPnId = new ObjectId();

        /// <summary>
        /// Suffix for the Test names that insertPnGutsForPsUpgrade gives to replaced definitions.
        /// Being static, it keeps rising from one call to the next and starts at 0.
        /// </summary>
        public static int counter = 0;

        /// <summary>
        /// The symbol that insertPnForPsUpgrade replaces: only the definition it is on is renamed.
        /// </summary>
        static ObjectId upgradeId = ObjectId.Null;

        /// <summary>
        /// Registered application name that labels the rotation XData. AddRegAppTableRecord adds it
        /// to the drawing first, because XData naming an unregistered application is rejected.
        /// </summary>
        const string kRegAppName = "PMPS_PN";
        const int kAppCode = 1001; // XData code for application name
        const int kRotCode = 1040; // XData code for extra stored data

        /// <summary>
        /// Last placement option read by the two entry methods. insertPnGuts and
        /// insertPnGutsForPsUpgrade take a parameter of the same name that hides this field, so
        /// their switch to 2D changes only their local copy.
        /// </summary>
        public static string psPlacementOptionsValue = null;

        /// <summary>
        /// Places a fresh copy of the part in blockData to upgrade the symbol id. It stores id in
        /// upgradeId, highlights that reference among ids, builds a block name from slots 0, 4, 2
        /// and 3, and hands off to insertPnGutsForPsUpgrade. Nothing is placed, and Null is
        /// returned, unless blockData[0], fPartNum and fCatalogCode pass valid.str and slots 2 and
        /// 3 are non-empty.
        /// </summary>
        public static ObjectId insertPnForPsUpgrade(ObjectId id, ObjectIdCollection ids, bool updateBlockDefinition)
        {
            brPnId = ObjectId.Null;
            // Must be set before insertPnGutsForPsUpgrade runs: its 2D rename step opens this id
            // as a BlockReference to find which definition to rename.
            upgradeId = id;
            
            psPlacementOptionsValue = psPlacementOptionGet();

            // The event hook is added only when isWorkSpace() holds or the option is the combined
            // 2D/3D one.
            if (isWorkSpace() || isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                Methods.addSysVarAppEvent();
            }

            // Slot 0 is used twice: as the catalog value for the block name, and, through
            // insertPnGutsForPsUpgrade's psEnterpriseCode parameter, as the text for
            // enterprise-code attributes.
            var  cat = CatalogPaletteControl.blockData[0];  

            if (valid.str(cat) && valid.str(fPartNum) && valid.str(fCatalogCode) && (!String.IsNullOrEmpty(CatalogPaletteControl.blockData[2]) && !String.IsNullOrEmpty(CatalogPaletteControl.blockData[3])))
            {
                using (Transaction acTrans = DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction())
                {
                    // Scans the supplied ids for id. A cast failure on an id that is not a
                    // BlockReference, or any other error, is swallowed and the scan carries on;
                    // the loop stops at the first match.
                    foreach (ObjectId i in ids)
                    {
                        try
                        {
                            BlockReference entity = (BlockReference)acTrans.GetObject(i, OpenMode.ForWrite);

                            if ((entity != null) & (i == id))
                            {
                                entity.UpgradeOpen();
                                // Marks on screen the symbol being replaced. The transaction then
                                // commits with no other change to that reference.
                                entity.Highlight();
                                break;
                            }
                        }
                        catch
                        {

                        }

                    }
                    acTrans.Commit();
                }

                if (!String.IsNullOrEmpty(CatalogPaletteControl.blockData[2]) && (!String.IsNullOrEmpty(CatalogPaletteControl.blockData[3])))
                {
                    var psEnterpriseCodeValue = CatalogPaletteControl.blockData[4];
                    var pnPartNum = CatalogPaletteControl.blockData[2];
                    var pnDescription = CatalogPaletteControl.blockData[3];
                    // An empty or null name from make2d3dBlockName skips the insert, and brPnId
                    // stays Null.
                    var blockName = make2d3dBlockName(cat, psEnterpriseCodeValue, pnPartNum, pnDescription);

                    if (!String.IsNullOrEmpty(blockName))
                    {
                        // The whole blockData array goes in as values. There slots 2 and 3 are
                        // read as the 2D and 3D block names, slot 1 as the part number and slot 4
                        // as the catalog code, and slots up to 17 are read, so the array needs at
                        // least 18 entries.
                        brPnId = insertPnGutsForPsUpgrade(psPlacementOptionsValue, blockName, cat, CatalogPaletteControl.blockData, updateBlockDefinition);
                    }

                }

            }

            return brPnId;

        }

        /// <summary>
        /// Places the part named by fPartNum and fCatalogCode: it is looked up in the catalog first,
        /// as optionView does (the palette places nothing for it), so blockData holds that part.
        /// </summary>
        public static ObjectId insertPnMethod()
        {
            // The palette is built on demand only to get catalogReaderControl1. Its palette set is
            // hidden at once, so nothing appears to the user.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }
            // The lookup key comes from fCatalogCode and fPartNum, which must be set before this
            // method is called.
            EnterpriseManagerControl.v8.ManufactureInformation mfgInfo = new EnterpriseManagerControl.v8.ManufactureInformation();
            mfgInfo.CatalogInfo.Code = fCatalogCode;
            mfgInfo.PartInformation.Name = fPartNum;
            // runOptionView is forced to true only for the lookup and restored in finally, so its
            // old value returns even if GetPartInformation throws. A null result returns Null and
            // leaves blockData untouched.
            bool runOptionView = OptionView.runOptionView;
            OptionView.runOptionView = true;
            try
            {
                if (CatalogPaletteControl.catalogReaderControl1.GetPartInformation(mfgInfo) == null)
                    return ObjectId.Null;
            }
            finally
            {
                OptionView.runOptionView = runOptionView;
            }
            // blockData is rebuilt by passing the old array to XMLFileToCrossRef and storing what
            // it returns. insertPnMethod(false) then places from that array, rebuilding the
            // definition only if it is missing.
            CatalogPaletteControl.ReadXMLFile();
            CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);
            return insertPnMethod(false);
        }

        /// <summary>
        /// Places the part held in blockData. With updateBlockDefinition true, makePnBlockDefMethod
        /// rebuilds the definition even when one of that name exists. Returns Null when blockData
        /// is null, slot 2 or 3 is empty, no block name is made, the block is not found or the
        /// insert jig is cancelled; otherwise it returns the id of the last reference placed.
        /// </summary>
        public static ObjectId insertPnMethod(bool updateBlockDefinition)
        {
            brPnId = ObjectId.Null;
            
            psPlacementOptionsValue = psPlacementOptionGet();
                       

            if (isWorkSpace() || isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                Methods.addSysVarAppEvent();
            }
            
            if (CatalogPaletteControl.blockData != null)
            {

                if (!String.IsNullOrEmpty(CatalogPaletteControl.blockData[2]) && !String.IsNullOrEmpty(CatalogPaletteControl.blockData[3]))
                {
                    var cat = CatalogPaletteControl.blockData[0];
                    var psEnterpriseCodeValue = CatalogPaletteControl.blockData[4];
                    var pnPartNum = CatalogPaletteControl.blockData[2];
                    var pnDescription = CatalogPaletteControl.blockData[3];
                    var blockName = make2d3dBlockName(cat, psEnterpriseCodeValue, pnPartNum, pnDescription);

                    if (!String.IsNullOrEmpty(blockName))
                    {
                        // blockData[0] is passed as psEnterpriseCode, so slot 0 is the value that
                        // enterprise-code attributes receive.
                        brPnId = insertPnGuts(psPlacementOptionsValue, blockName, CatalogPaletteControl.blockData[0], CatalogPaletteControl.blockData, updateBlockDefinition);
                    }
                }


            }

            return brPnId;

        }

        /// <summary>
        /// Adds regAppName to the drawing's registered application table when it is missing, using
        /// its own transaction on the active document. The table is opened for read and upgraded
        /// only when a record must be added, so calling it with a name already present changes
        /// nothing.
        /// </summary>
        internal static void AddRegAppTableRecord(string regAppName)
        {
            var doc = DocumentManager.MdiActiveDocument;

            var ed = doc.Editor;
            var db = doc.Database;

            using (var tr = doc.TransactionManager.StartTransaction())
            {
                var rat = (RegAppTable)tr.GetObject(db.RegAppTableId, OpenMode.ForRead, false);

                if (!rat.Has(regAppName))
                {
                    rat.UpgradeOpen();

                    var ratr = new RegAppTableRecord();

                    ratr.Name = regAppName;

                    rat.Add(ratr);
                    // The new record is handed to the transaction after Add so it is tracked and
                    // committed with it.
                    tr.AddNewlyCreatedDBObject(ratr, true);
                }

                tr.Commit();
            }
        }

        /// <summary>
        /// Writes rotation into obj's XData as a 1001 application-name entry followed by a 1040
        /// real, the pair GetStoredRotation looks for. Any XData already present is kept and the
        /// pair is appended after it. obj must be open for write to set XData.
        /// </summary>
        public static void SetStoredRotation(DBObject obj, double rotation)
        {
            AddRegAppTableRecord(kRegAppName);

            ResultBuffer rb = obj.XData;

            if (rb == null)
                rb = new ResultBuffer(new TypedValue(kAppCode, kRegAppName),
                                      new TypedValue(kRotCode, rotation));
            else
            {
                rb.Add(new TypedValue(kAppCode, kRegAppName));
                rb.Add(new TypedValue(kRotCode, rotation));
            }

            obj.XData = rb;
            rb.Dispose();
        }

        /// <summary>
        /// Returns the real that directly follows a 1001 entry in obj's XData, or 0.0 when there is
        /// no XData or no such pair. Any application name counts, and when several pairs match the
        /// last one wins. Example: [1001 PMPS_PN, 1040 0.75] gives 0.75, while [1001 PMPS_PN, 1000
        /// text] gives 0.0 because the entry after the name is not 1040.
        /// </summary>
        public static double GetStoredRotation(DBObject obj)
        {
            double rot = 0.0;
            ResultBuffer rb = obj.XData;

            if (rb != null)
            {
                bool found = false;

                foreach (TypedValue tv in rb)
                {
                    // If we found the application code in the
                    // previous iteration, take the stored value

                    if (found)
                    {
                        if (tv.TypeCode == kRotCode)
                            rot = (double)tv.Value;

                        found = false;
                    }

                    // If we find the application code, let's go around
                    // again to check next object

                    if (tv.TypeCode == kAppCode)
                        found = true;
                }
                rb.Dispose();
            }

            return rot;
        }

        /// <summary>
        /// Puts the three snap variables back to the values held in valueAUTOSNAP, valueORTHOMODE
        /// and valuePOLARMODE, comparing each against the current value before writing.
        /// </summary>
        public static void SaveSnap()
        {
            if (GetSystemVariable("AUTOSNAP") != valueAUTOSNAP) SetSystemVariable("AUTOSNAP", valueAUTOSNAP);
            if (GetSystemVariable("ORTHOMODE") != valueORTHOMODE) SetSystemVariable("ORTHOMODE", valueORTHOMODE);
            if (GetSystemVariable("POLARMODE") != valuePOLARMODE) SetSystemVariable("POLARMODE", valuePOLARMODE);
        }

        /// <summary>
        /// Values recorded by SetSnap and written back by ResetSnap and SaveSnap. They start at 0,
        /// so a reset before any SetSnap writes 0 to all three variables.
        /// </summary>
        public static object valueAUTOSNAP = 0;
        public static object valueORTHOMODE = 0;
        public static object valuePOLARMODE = 0;

        /// <summary>
        /// Records the current AUTOSNAP, ORTHOMODE and POLARMODE, then sets AUTOSNAP to 23 and
        /// ORTHOMODE to 0 for the insert jig. It must run before ResetSnap, which writes back
        /// whatever was recorded. Calling it twice without a reset records the forced values and
        /// loses the earlier ones.
        /// </summary>
        public static void SetSnap()
        {
            valueAUTOSNAP = GetSystemVariable("AUTOSNAP");
            if (Convert.ToInt16(valueAUTOSNAP) != 23)
                SetSystemVariable("AUTOSNAP", 23);

            valueORTHOMODE = GetSystemVariable("ORTHOMODE");
            if (Convert.ToInt16(valueORTHOMODE) != 0)
                SetSystemVariable("ORTHOMODE", 0);

            valuePOLARMODE = GetSystemVariable("POLARMODE");
            if (Convert.ToInt16(valuePOLARMODE) <= 0)
                SetSystemVariable("POLARMODE", valuePOLARMODE);
        }

        /// <summary>
        /// Writes the recorded values back with no comparison. In insertPnGuts it runs on both the
        /// cancel and the success path of the insert jig, inside the SysVarCache block.
        /// </summary>
        public static void ResetSnap()
        {
            SetSystemVariable("AUTOSNAP", valueAUTOSNAP);
            SetSystemVariable("ORTHOMODE", valueORTHOMODE);
            SetSystemVariable("POLARMODE", valuePOLARMODE);
        }

        /// <summary>
        /// Places one or more references of the part described by values, which needs at least 18
        /// slots: 1 part number, 2 and 3 the 2D and 3D block names, 4 catalog code, 6 to 17
        /// attribute texts. Each loop pass locks the document, opens a transaction, builds the
        /// definition if needed, adds and scales a reference, runs the insert and rotate jigs,
        /// fills attributes and commits. It returns Null on a missing block or a cancelled insert,
        /// else the last reference's id.
        /// </summary>
        public static ObjectId insertPnGuts(string psPlacementOptionsValue, string blockName, string psEnterpriseCode, string[] values, bool updateBlockDefinition = false)
        {
            var doc = DocumentManager.MdiActiveDocument;
            var ed = doc.Editor;

            Database acCurDb = doc.Database;

            // The static part and catalog codes are overwritten here, so later readers of fPartNum
            // and fCatalogCode see this part's codes.
            fCatalogCode = values[4];
            fPartNum = values[1];

            // With debug messages on, every slot of values is printed, one per line.
            if (dev)
            {
                for (int k = 0; k < values.Length; k++)
                {
                    pln($"\n{values[k].ToString()}");
                }
            }

            // Slots 2 and 3 name the 2D and 3D definitions. Slots 6 to 17 and the attDefs tag
            // lists, copied from psAcCommon.Methods, feed the attribute fill at the end of each
            // pass.
            string blockNum2d = values[2];
            string blockNum3d = values[3];
            string fTag1 = values[0];
            string fTag2 = values[5];
            string iTxt = values[6];
            string iTxt2 = values[7];
            string iTxt3 = values[8];
            string iTxt4 = values[9];
            string iTxt5 = values[10];
            string iTxt6 = values[11];
            string qty = values[12];
            string descript = values[13];
            string conn1 = values[14];
            string conn2 = values[15];
            string conn3 = values[16];
            string conn4 = values[17];
            string[] attDefsPartNum = psAcCommon.Methods.attDefsPartNum;
            string[] attDefsEnterpriseCode = psAcCommon.Methods.attDefsEnterpriseCode;
            string[] attDefsCatalogCode = psAcCommon.Methods.attDefsCatalogCode;
            string[] attDefsQty = psAcCommon.Methods.attDefsQty;
            string[] attDefsOptions = psAcCommon.Methods.attDefsOptions;
            string[] attDefsTag1 = psAcCommon.Methods.attDefsTag1;
            string[] attDefsTag2 = psAcCommon.Methods.attDefsTag2;
            string[] attDefsTag3 = psAcCommon.Methods.attDefsTag3;
            string[] attDefsTag4 = psAcCommon.Methods.attDefsTag4;
            string[] attDefsTag5 = psAcCommon.Methods.attDefsTag5;
            string[] attDefsDescrip = psAcCommon.Methods.attDefsDescrip;
            string[] attDefsIText = psAcCommon.Methods.attDefsIText;
            string[] attDefsIText2 = psAcCommon.Methods.attDefsIText2;
            string[] attDefsIText3 = psAcCommon.Methods.attDefsIText3;
            string[] attDefsIText4 = psAcCommon.Methods.attDefsIText4;
            string[] attDefsIText5 = psAcCommon.Methods.attDefsIText5;
            string[] attDefsIText6 = psAcCommon.Methods.attDefsIText6;
            string[] attDefsConn1 = psAcCommon.Methods.attDefsConn1;
            string[] attDefsConn2 = psAcCommon.Methods.attDefsConn2;
            string[] attDefsConn3 = psAcCommon.Methods.attDefsConn3;
            string[] attDefsConn4 = psAcCommon.Methods.attDefsConn4;

            // In the combined 2D/3D mode an empty name is filled from the other, so a part with
            // only one block still gets both. For example, 2D "P100" and 3D "" become "P100" for
            // both. Only the empty string is filled, not null.
            if (isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (blockNum3d == "")
                {
                    blockNum3d = blockNum2d;
                }
                if (blockNum2d == "")
                {
                    blockNum2d = blockNum3d;
                }
            }

            // The 3D name is used as is when it already ends in -3; otherwise it goes through
            // makeUniqueSymbol3d. So "VALVE-3" stays as it is, while "VALVE" is passed on. The
            // result stays null in 2D mode or when valid.str rejects the 3D name.
            string firstUnique3dBlock = null;

            if (isPsPlacementOption3D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (valid.str(blockNum3d))
                {
                    if (blockNum3d.Substring(blockNum3d.Length - 2) != "-3")
                    {
                        firstUnique3dBlock = makeUniqueSymbol3d(blockNum3d);
                    }
                    else
                    {
                        firstUnique3dBlock = blockNum3d;
                    }
                }
            }
            // 2D mode places the 2D definition and drops the 3D name, and 3D mode places the
            // derived 3D name and drops the 2D one. The combined mode keeps the blockName passed
            // in and both names.
            if (isPsPlacementOption2D(psPlacementOptionsValue))
            {
                blockName = blockNum2d;
                blockNum3d = null;                
            }
            else if (isPsPlacementOption3D(psPlacementOptionsValue))
            {
                blockName = firstUnique3dBlock;
                blockNum2d = null;
            }

            // && binds tighter than ||. 2D mode therefore always thaws the 2D layer, while the
            // combined mode thaws it only in plan view; the next test likewise thaws the 3D layer
            // for 3D mode, or for the combined mode outside plan view.
            if (isPsPlacementOption2D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue) && isPlanView())
            {
                thawPs2dLayer();
            }
            if (isPsPlacementOption3D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue) && !isPlanView())
            {
                thawPs3dLayer();
            }

            BlockReference brPn = null;

            // Each pass has its own document lock and transaction, so a placement committed in one
            // pass stays even if a later pass is cancelled and the method returns Null.
            do //Putting the whole method inside a loop so that you can start over without having to reinstall the method.
            {
                using (DocumentLock doc_lock = doc.LockDocument())
                {
                    Transaction acTrans = doc.TransactionManager.StartTransaction();
                    using (acTrans)
                    {
                        BlockTable acBlkTbl;
                        acBlkTbl = (BlockTable)acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite);

                        BlockTableRecord acBlkTblRec;
                        // The current space receives the new reference, so placement goes to
                        // whichever of model or paper space is active.
                        acBlkTblRec = (BlockTableRecord)acTrans.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);

                        // The single | evaluates both sides: the definition is built when
                        // blockName is missing or a rebuild is asked for. If blockName still does
                        // not exist afterwards, a message is written and Null returned, and
                        // leaving the using block without Commit aborts this pass's transaction.
                        if (acBlkTbl.Has(blockName) == false | updateBlockDefinition == true)
                        {
                            acBlkTbl.UpgradeOpen();

                            MakePnBlockDefNew.makePnBlockDefMethod(psPlacementOptionsValue, doc, acCurDb, acTrans, acBlkTbl, fTag1, psEnterpriseCode,
                                psSyladsSymbols, blockNum2d, blockNum3d, firstUnique3dBlock, blockName, updateBlockDefinition);

                            // With no 3D block, the user's choice to insert in 2D places the 2D symbol.
                            if (MakePnBlockDefNew.check2D == true)
                            {
                                blockName = blockNum2d;
                                psPlacementOptionsValue = "2D";
                            }

                            if (acBlkTbl.Has(blockName) == false)
                            {
                                doc.Editor.WriteMessage("\nBlock not found.");

                                return ObjectId.Null;
                            }
                        }

                        // A second check2D flag, on makePnBlockDef, also forces 2D. It is checked
                        // even when no definition was built in this pass, and it changes the mode
                        // but not blockName.
                        if (makePnBlockDef.check2D == true)
                        {
                            psPlacementOptionsValue = "2D";
                        }


                        BlockTableRecord btrNew;
                        Vector3d[] compareNodes = null;
                        // compareNodes are the node vectors handed to the insert jig. In 2D mode
                        // they come from the 2D definition, measured from that definition's own
                        // origin.
                        if (isPsPlacementOption2D(psPlacementOptionsValue))
                        {
                            btrNew = (BlockTableRecord)acTrans.GetObject(acBlkTbl[blockNum2d], OpenMode.ForRead);

                            Vector3d btrNewOriginCurrentUCS = new Vector3d(btrNew.Origin.X, btrNew.Origin.Y, btrNew.Origin.Z);

                            compareNodes = getBlockReferenceNodeVectors(btrNew, acTrans, btrNewOriginCurrentUCS);
                        }
                        else
                        {
                            // In the other modes the placed definition is blockName. In the
                            // combined mode with an existing 2D definition, the 2D nodes are
                            // measured from blockName's origin; otherwise the only node is that
                            // origin.
                            btrNew = (BlockTableRecord)acTrans.GetObject(acBlkTbl[blockName], OpenMode.ForRead);

                            Vector3d btrNewOriginCurrentUCS = new Vector3d(btrNew.Origin.X, btrNew.Origin.Y, btrNew.Origin.Z);

                            if (dev)
                            {
                                ed.WriteMessage("\n **** Start getting Nodes ****");
                            }
                            if (isPsPlacementOption2D3D(psPlacementOptionsValue) && existBlock(blockNum2d))
                            {                               
                            compareNodes = getBlockReferenceNodeVectors((BlockTableRecord)acTrans.GetObject(acBlkTbl[blockNum2d], OpenMode.ForRead), acTrans, btrNewOriginCurrentUCS);
                            }
                            else
                            {
                                compareNodes = new Vector3d[1];
                                compareNodes[0] = btrNewOriginCurrentUCS;
                            }

                            if (dev)
                            {
                                ed.WriteMessage("\n **** End getting Nodes ****");
                            }
                        }

                        // The reference starts at the origin so GeometricExtents gives the block's
                        // size in its own coordinates. If extents cannot be computed, the
                        // exception is swallowed and the default Extents3d is used.
                        brPn = new BlockReference(new Point3d(0, 0, 0), btrNew.ObjectId);

                        Extents3d extents = new Extents3d();
                        // local extents of block before transformation..., based on above zero point...
                        try
                        {
                            extents = brPn.GeometricExtents;
                        }
                        catch
                        {

                        }
                        // The reference is offset from the point returned by getCurrentViewMin by
                        // its own width and height, but only when valid.dbl accepts both. A point
                        // at (100,50) and a block 10 wide and 4 high give (90,46), keeping Z.
                        double blockHeight = Math.Abs(extents.MinPoint.Y - extents.MaxPoint.Y);
                        double blockWidth = Math.Abs(extents.MinPoint.X - extents.MaxPoint.X);
                        Point3d currentView = getCurrentViewMin(ed);

                        if (valid.dbl(blockHeight) && valid.dbl(blockWidth))
                        {
                            brPn.Position = new Point3d(currentView.X - blockWidth, currentView.Y - blockHeight, brPn.Position.Z);
                        }

                        // Appending gives the reference its ObjectId, which brPnId, the hide step
                        // and the attribute lookup rely on.
                        acBlkTblRec.AppendEntity(brPn);
                        acTrans.AddNewlyCreatedDBObject(brPn, true);

                        brPnId = brPn.ObjectId;

                        if (hideBlock)
                        {
                            if ((brPnId.GetObject(OpenMode.ForWrite, false) as Entity) == null)
                            {
                                continue;
                            }
                            (brPnId.GetObject(OpenMode.ForWrite, false) as Entity).Visible = false;
                        }

                        // Attribute details are keyed by attribute ObjectId. They are used for
                        // scaling, for repositioning when skipInserting is set, and by the insert
                        // jig.
                        var dictAttInfo = new Dictionary<ObjectId, AttInfo>();

                        var id = brPn.ObjectId;

                        if (!id.IsNull)
                        {   
                            dictAttInfo = Methods.getDictionaryAttributeInformation(acTrans, btrNew, brPn);
                        }

                        // Scaling is applied before either jig runs, so the user places the block
                        // at the drawing scale.
                        scaleBlockWithAllAttributes(brPn, dictAttInfo, acTrans);

                        if (!skipInserting)
                        {
                            // On a cancel, snaps are reset, the jig cleaned up, the reference
                            // erased and the transaction committed so the erase is kept. fOptions
                            // is cleared and Null is returned.
                            using (var sysVarCache = new aCommon.SysVarCache())
                            {
                                SetSnap();

                                if (dev)
                                {
                                    ed.WriteMessage("\n **** Start Insert Jig 2D ****");
                                }

                                BlockJig newBlockJig = new BlockJig(acTrans, brPn, dictAttInfo, compareNodes);
                                if (newBlockJig.Run() != PromptStatus.OK)
                                {
                                    ResetSnap();
                                    newBlockJig.Cleanup();
                                    brPn.Erase();
                                    acTrans.Commit();
                                    fOptions = "";
                                    return ObjectId.Null;
                                }

                                newBlockJig.Cleanup();

                                if (dev)
                                {
                                    ed.WriteMessage("\n **** End Insert Jig 2D ****");
                                }

                                ResetSnap();
                            }
                        }
                        else
                        {
                            // Without the insert jig, each attribute is placed by taking its
                            // recorded position through the block transform, and its alignment
                            // point too when it is aligned; a multiline attribute is then
                            // refreshed. Every attribute needs an entry in dictAttInfo, or the
                            // indexer throws KeyNotFoundException.
                            brPn.Position = rotationBasePoint;

                            //set attribute positions
                            if ((brPn.AttributeCollection.Count != 0))
                            {
                                foreach (ObjectId arId in brPn.AttributeCollection)
                                {
                                    AttributeReference ar = (AttributeReference)acTrans.GetObject(arId, OpenMode.ForRead);
                                    if (ar != null)
                                    {
                                        ar.UpgradeOpen();

                                        var atri = dictAttInfo[ar.ObjectId];

                                        ar.Position = atri.Position.TransformBy(brPn.BlockTransform);

                                        if (atri.IsAligned)
                                        {
                                            ar.AlignmentPoint = atri.Alignment.TransformBy(brPn.BlockTransform);
                                        }

                                        if (ar.IsMTextAttribute)
                                        {
                                            ar.UpdateMTextAttribute();
                                        }
                                    }
                                }
                            }
                        }

                        // Layers are managed here inside the transaction, and again after the
                        // commit at the end of the pass.
                        Methods.managePs2dPs3dLayers();

                        if (brPn != null)
                        {
                            if (dev)
                            {                             
                                ed.WriteMessage("\n **** Start Rotate Jig 2D ****");
                            }
                                                    

                            // The stored rotation is read from the new reference's own XData, so a
                            // reference without the 1001/1040 pair gives 0.
                            var ent = acTrans.GetObject(brPnId, OpenMode.ForRead);
                            var brEntity = ent as Entity;

                            mgInsertionPoint3d = rotationBasePoint;
                            var rotationBasePoint3d = rotationBasePoint;

                            double rotationValue = GetStoredRotation(ent);
                            // The UCS matrix gives the rotate jig its frame and gives the final
                            // rotation its axis, so the turn happens in the current UCS plane.
                            Matrix3d inputWorldMatrix = ed.CurrentUserCoordinateSystem;

                            if (brEntity != null)
                            {
                                if (!skipRotating)
                                {
                                    // The rotate jig runs with ORTHOMODE taken from
                                    // CatalogPaletteControl.UserOrtho, not the value SetSnap
                                    // recorded.
                                    SetSystemVariable("ORTHOMODE", CatalogPaletteControl.UserOrtho);
                                    RotateJig newRotateJig = new RotateJig(brEntity, rotationBasePoint3d, rotationValue, inputWorldMatrix);
                                    PromptResult pr1 = ed.Drag(newRotateJig);
                                    // Cleanup and disposal of the jig's entity happen only when
                                    // the drag returns OK. A cancelled drag skips them, but the
                                    // rotation below still runs.
                                    if (pr1.Status == PromptStatus.OK)
                                    {
                                        newRotateJig.Cleanup();
                                        newRotateJig.GetEntity().Dispose();
                                    }

                                    if (dev)
                                    {
                                        ed.WriteMessage("\n **** End Rotate Jig 2D ****");
                                    }
                                }

                                // The reference turns about the UCS Z axis through the base point
                                // by rotationAngle minus the stored rotation, e.g. 1.2 minus 0.2
                                // turns it 1.0 radian. This runs even when skipRotating is set;
                                // UpgradeOpen is needed because ent was opened for read.
                                var curmpt = Matrix3d.Rotation(rotationAngle - rotationValue, inputWorldMatrix.CoordinateSystem3d.Zaxis, rotationBasePoint3d);
                                brEntity.UpgradeOpen();
                                brEntity.TransformBy(curmpt);
                            }

                        }

                        // Tags are tested against the lists in a fixed order, and only the first
                        // list holding the tag is used. A value is written only when valid.str
                        // accepts it; otherwise the attribute keeps its current text. So a tag in
                        // attDefsQty gets "2" when qty is "2", and is left alone when qty is "".
                        foreach (ObjectId arId in brPn.AttributeCollection)
                        {
                            AttributeReference ar = acTrans.GetObject(arId, OpenMode.ForWrite) as AttributeReference;

                            if (ar != null)
                            {
                                if (attDefsPartNum.Contains(ar.Tag))
                                {
                                    if (valid.str(fPartNum))
                                    {
                                        ar.TextString = fPartNum;
                                    }
                                }
                                else if (attDefsEnterpriseCode.Contains(ar.Tag))
                                {
                                    // Enterprise-code attributes receive the psEnterpriseCode
                                    // argument, which the entry methods fill from blockData[0].
                                    if (valid.str(psEnterpriseCode))
                                    {
                                    ar.TextString = psEnterpriseCode;
                                    }
                                }
                                else if (attDefsCatalogCode.Contains(ar.Tag))
                                {
                                    if (valid.str(fCatalogCode))
                                    {
                                        ar.TextString = fCatalogCode;
                                    }
                                   
                                }
                                else if (attDefsQty.Contains(ar.Tag))
                                {
                                    if (valid.str(qty))
                                    {
                                    ar.TextString = qty;
                                    }
                                   
                                }
                                else if (attDefsOptions.Contains(ar.Tag))
                                {
                                    // fOptions is static, so one value goes to every later
                                    // placement until it is changed or a cancel clears it.
                                    if (valid.str(fOptions))
                                    {
                                        ar.TextString = fOptions;
                                    }
                                   
                                }
                                else if (attDefsDescrip.Contains(ar.Tag))
                                {
                                    if (valid.str(descript))
                                    {
                                        ar.TextString = descript;
                                    }
                                   
                                }
                                else if (attDefsIText.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt))
                                    {
                                        ar.TextString = iTxt;
                                    }
                                   
                                }
                                else if (attDefsIText2.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt2))
                                    {
                                        ar.TextString = iTxt2;
                                    }
                                   
                                }
                                else if (attDefsIText3.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt3))
                                    {
                                        ar.TextString = iTxt3;
                                    }
                                }
                                else if (attDefsIText4.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt4))
                                    {
                                        ar.TextString = iTxt4;
                                    }
                                }
                                else if (attDefsIText5.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt5))
                                    {
                                        ar.TextString = iTxt5;
                                    }
                                }
                                else if (attDefsIText6.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt6))
                                    {
                                            ar.TextString = iTxt6;
                                    }
                               
                                }
                                else if (attDefsConn1.Contains(ar.Tag))
                                {
                                    if (valid.str(conn1))
                                    {
                                        ar.TextString = conn1;
                                    }
                               
                                }
                                else if (attDefsConn2.Contains(ar.Tag))
                                {
                                    if (valid.str(conn2))
                                    {
                                        ar.TextString = conn2;
                                    }
                               
                                }
                                else if (attDefsConn3.Contains(ar.Tag))
                                {
                                    if (valid.str(conn3))
                                    {
                                        ar.TextString = conn3;
                                    }
                              
                                }
                                else if (attDefsConn4.Contains(ar.Tag))
                                {
                                    if (valid.str(conn4))
                                    {
                                        ar.TextString = conn4;
                                    }
                                }
                                else if (attDefsTag1.Contains(ar.Tag))
                                {
                                    // t1 to t5 are static fields read at this point on every pass,
                                    // so a change made to them between passes shows on the next
                                    // reference.
                                    if (valid.str(t1))
                                    {
                                    ar.TextString = t1;
                                    }
                                 
                                }
                                else if (attDefsTag2.Contains(ar.Tag))
                                {
                                    if (valid.str(t2))
                                    {
                                        ar.TextString = t2;
                                    }
                                  
                                }
                                else if (attDefsTag3.Contains(ar.Tag))
                                {
                                    if (valid.str(t3))
                                    {
                                        ar.TextString = t3;
                                    }
                               
                                }
                                else if (attDefsTag4.Contains(ar.Tag))
                                {
                                    if (valid.str(t4))
                                    {
                                        ar.TextString = t4;
                                    }
                                }
                                else if (attDefsTag5.Contains(ar.Tag))
                                {
                                    if (valid.str(t5))
                                    {
                                        ar.TextString = t5;
                                    }
                                }
                            }
                        }

                        // Queuing a graphics flush before Commit makes the new reference show on
                        // screen once the transaction ends.
                        acTrans.TransactionManager.QueueForGraphicsFlush();

                        acTrans.Commit();

                    }

                    // Runs again after the commit, outside the transaction but still under the
                    // document lock.
                    Methods.managePs2dPs3dLayers();
                }

            } while (repeat == true);

            values = new string[0];

            // brPn holds the reference from the last pass, and its id is what the caller receives.
            return brPn.Id;

    }
        #region insertPnGutsForPsUpgrade

        /// <summary>
        /// Works like insertPnGuts for the part in values, plus one step. In 2D mode, when the
        /// definition named blockName is the one the reference upgradeId uses, that definition is
        /// renamed first, so a new one is built under blockName. upgradeId must therefore hold a
        /// block reference, as insertPnForPsUpgrade sets it. Returns Null on a missing block or a
        /// cancelled insert, else the id of the last reference placed.
        /// </summary>
        public static ObjectId insertPnGutsForPsUpgrade(string psPlacementOptionsValue, string blockName, string psEnterpriseCode, string[] values, bool updateBlockDefinition)
        {
            var doc = DocumentManager.MdiActiveDocument;
            var ed = doc.Editor;

            Database acCurDb = doc.Database;

            // Slots 1 and 4 overwrite the shared part and catalog codes, as in insertPnGuts.
            fCatalogCode = values[4];
            fPartNum = values[1];

            if (dev)
            {
                for (int k = 0; k < values.Length; k++)
                {
                    pln($"\n{values[k].ToString()}");
                }
            }

            string blockNum2d = values[2];
            string blockNum3d = values[3];
            string fTag1 = values[0];
            string fTag2 = values[5];
            string iTxt = values[6];
            string iTxt2 = values[7];
            string iTxt3 = values[8];
            string iTxt4 = values[9];
            string iTxt5 = values[10];
            string iTxt6 = values[11];
            string qty = values[12];
            string descript = values[13];
            string conn1 = values[14];
            string conn2 = values[15];
            string conn3 = values[16];
            string conn4 = values[17];
            string[] attDefsPartNum = psAcCommon.Methods.attDefsPartNum;
            string[] attDefsEnterpriseCode = psAcCommon.Methods.attDefsEnterpriseCode;
            string[] attDefsCatalogCode = psAcCommon.Methods.attDefsCatalogCode;
            string[] attDefsQty = psAcCommon.Methods.attDefsQty;
            string[] attDefsOptions = psAcCommon.Methods.attDefsOptions;
            string[] attDefsTag1 = psAcCommon.Methods.attDefsTag1;
            string[] attDefsTag2 = psAcCommon.Methods.attDefsTag2;
            string[] attDefsTag3 = psAcCommon.Methods.attDefsTag3;
            string[] attDefsTag4 = psAcCommon.Methods.attDefsTag4;
            string[] attDefsTag5 = psAcCommon.Methods.attDefsTag5;
            string[] attDefsDescrip = psAcCommon.Methods.attDefsDescrip;
            string[] attDefsIText = psAcCommon.Methods.attDefsIText;
            string[] attDefsIText2 = psAcCommon.Methods.attDefsIText2;
            string[] attDefsIText3 = psAcCommon.Methods.attDefsIText3;
            string[] attDefsIText4 = psAcCommon.Methods.attDefsIText4;
            string[] attDefsIText5 = psAcCommon.Methods.attDefsIText5;
            string[] attDefsIText6 = psAcCommon.Methods.attDefsIText6;
            string[] attDefsConn1 = psAcCommon.Methods.attDefsConn1;
            string[] attDefsConn2 = psAcCommon.Methods.attDefsConn2;
            string[] attDefsConn3 = psAcCommon.Methods.attDefsConn3;
            string[] attDefsConn4 = psAcCommon.Methods.attDefsConn4;

            // Name filling, 3D name derivation, mode selection and layer thawing follow the same
            // rules as in insertPnGuts, all before any transaction is opened.
            if (isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (blockNum3d == "")
                {
                    blockNum3d = blockNum2d;
                }
                if (blockNum2d == "")
                {
                    blockNum2d = blockNum3d;
                }
            }

            string firstUnique3dBlock = null;

            if (isPsPlacementOption3D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (valid.str(blockNum3d))
                {
                    if (blockNum3d.Substring(blockNum3d.Length - 2) != "-3")
                    {
                        firstUnique3dBlock = makeUniqueSymbol3d(blockNum3d);
                    }
                    else
                    {
                        firstUnique3dBlock = blockNum3d;
                    }
                }
            }
            if (isPsPlacementOption2D(psPlacementOptionsValue))
            {
                blockName = blockNum2d;
                blockNum3d = null;
            }
            else if (isPsPlacementOption3D(psPlacementOptionsValue))
            {
                blockName = firstUnique3dBlock;
                blockNum2d = null;
            }

            if (isPsPlacementOption2D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue) && isPlanView())
            {
                thawPs2dLayer();
            }
            if (isPsPlacementOption3D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue) && !isPlanView())
            {
                thawPs3dLayer();
            }

            BlockReference brPn = null;

            do //Putting the whole method inside a loop so that you can start over without having to reinstall the method.
            {
                using (DocumentLock doc_lock = doc.LockDocument())
                {
                    Transaction acTrans = doc.TransactionManager.StartTransaction();
                    using (acTrans)
                    {
                        BlockTable acBlkTbl;
                        acBlkTbl = (BlockTable)acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite);

                        BlockTableRecord acBlkTblRec;
                        acBlkTblRec = (BlockTableRecord)acTrans.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite);

                        // Only 2D mode reaches the rename, and the unchecked cast there needs
                        // upgradeId to open as a block reference.
                        if (isPsPlacementOption2D(psPlacementOptionsValue))
                        {

                            // The old definition becomes "Test" plus counter, and existing
                            // references keep pointing to it. The counter advances only when a
                            // rename actually happens. If the next "Test" name is already taken,
                            // the rename is skipped. A definition made earlier in this run, which
                            // the symbol being upgraded is not on, keeps its name.
                            if (acBlkTbl.Has(blockName) && ((BlockReference)acTrans.GetObject(upgradeId, OpenMode.ForRead)).BlockTableRecord == acBlkTbl[blockName])
                            {
                                if (!acBlkTbl.Has("Test" + counter.ToString()))
                                {
                                    BlockTableRecord btrNew1 = (BlockTableRecord)acTrans.GetObject(acBlkTbl[blockName], OpenMode.ForWrite);

                                    btrNew1.Name = "Test" + counter.ToString();

                                    counter++;
                                }
                            }
                        }
                        // After a rename, blockName no longer exists, so this test builds a fresh
                        // definition under it. The new reference uses that definition, while older
                        // references keep the renamed one. Example: with counter 0 and no Test0,
                        // the old definition becomes Test0, counter becomes 1, and a new blockName
                        // definition is made.
                        if (acBlkTbl.Has(blockName) == false | updateBlockDefinition == true)
                        {
                            acBlkTbl.UpgradeOpen();

                            MakePnBlockDefNew.makePnBlockDefMethod(psPlacementOptionsValue, doc, acCurDb, acTrans, acBlkTbl, fTag1, psEnterpriseCode,
                                psSyladsSymbols, blockNum2d, blockNum3d, firstUnique3dBlock, blockName, updateBlockDefinition);

                            // With no 3D block, the user's choice to insert in 2D places the 2D symbol.
                            if (MakePnBlockDefNew.check2D == true)
                            {
                                blockName = blockNum2d;
                                psPlacementOptionsValue = "2D";
                            }

                            if (acBlkTbl.Has(blockName) == false)
                            {
                                doc.Editor.WriteMessage("\nBlock not found.");
                                return ObjectId.Null;
                            }
                        }

                        if (makePnBlockDef.check2D == true)
                        {
                            psPlacementOptionsValue = "2D";
                        }


                        BlockTableRecord btrNew;
                        Vector3d[] compareNodes = null;
                        // In 2D mode the nodes come from the 2D definition. Otherwise they are
                        // measured from the placed definition's origin, as in insertPnGuts.
                        if (isPsPlacementOption2D(psPlacementOptionsValue))
                        {
                            btrNew = (BlockTableRecord)acTrans.GetObject(acBlkTbl[blockNum2d], OpenMode.ForRead);

                            Vector3d btrNewOriginCurrentUCS = new Vector3d(btrNew.Origin.X, btrNew.Origin.Y, btrNew.Origin.Z);

                            compareNodes = getBlockReferenceNodeVectors(btrNew, acTrans, btrNewOriginCurrentUCS);
                        }
                        else
                        {
                            btrNew = (BlockTableRecord)acTrans.GetObject(acBlkTbl[blockName], OpenMode.ForRead);

                            Vector3d btrNewOriginCurrentUCS = new Vector3d(btrNew.Origin.X, btrNew.Origin.Y, btrNew.Origin.Z);

                            if (dev)
                            {
                                ed.WriteMessage("\n **** Start getting Nodes ****");
                            }
                            if (isPsPlacementOption2D3D(psPlacementOptionsValue) && existBlock(blockNum2d))
                            {
                                compareNodes = getBlockReferenceNodeVectors((BlockTableRecord)acTrans.GetObject(acBlkTbl[blockNum2d], OpenMode.ForRead), acTrans, btrNewOriginCurrentUCS);
                            }
                            else
                            {
                                compareNodes = new Vector3d[1];

                                compareNodes[0] = btrNewOriginCurrentUCS;
                            }

                            if (dev)
                            {
                                ed.WriteMessage("\n **** End getting Nodes ****");
                            }
                        }

                        // Sized from its extents at the origin, then moved off the point from
                        // getCurrentViewMin only when valid.dbl accepts both sizes.
                        brPn = new BlockReference(new Point3d(0, 0, 0), btrNew.ObjectId);

                        Extents3d extents = new Extents3d();
                        // local extents of block before transformation..., based on above zero point...
                        try
                        {
                            extents = brPn.GeometricExtents;
                        }
                        catch
                        {

                        }
                        double blockHeight = Math.Abs(extents.MinPoint.Y - extents.MaxPoint.Y);
                        double blockWidth = Math.Abs(extents.MinPoint.X - extents.MaxPoint.X);
                        Point3d currentView = getCurrentViewMin(ed);

                        if (valid.dbl(blockHeight) && valid.dbl(blockWidth))
                        {
                            brPn.Position = new Point3d(currentView.X - blockWidth, currentView.Y - blockHeight, brPn.Position.Z);
                        }

                        acBlkTblRec.AppendEntity(brPn);
                        acTrans.AddNewlyCreatedDBObject(brPn, true);

                        brPnId = brPn.ObjectId;

                        if (hideBlock)
                        {
                            if ((brPnId.GetObject(OpenMode.ForWrite, false) as Entity) == null)
                            {
                                continue;
                            }
                            (brPnId.GetObject(OpenMode.ForWrite, false) as Entity).Visible = false;
                        }

                        var dictAttInfo = new Dictionary<ObjectId, AttInfo>();

                        var id = brPn.ObjectId;

                        if (!id.IsNull)
                        {
                            dictAttInfo = Methods.getDictionaryAttributeInformation(acTrans, btrNew, brPn);
                        }

                        // Scaled by the drawing scale factor before the insert jig, as in
                        // insertPnGuts.
                        scaleBlockWithAllAttributes(brPn, dictAttInfo, acTrans);

                        if (!skipInserting)
                        {
                            using (var sysVarCache = new aCommon.SysVarCache())
                            {
                                SetSnap();

                                if (dev)
                                {
                                    ed.WriteMessage("\n **** Start Insert Jig 2D ****");
                                }

                                // A cancel erases the reference, commits, clears fOptions and
                                // returns Null. References committed by earlier passes stay in the
                                // drawing.
                                BlockJig newBlockJig = new BlockJig(acTrans, brPn, dictAttInfo, compareNodes);
                                if (newBlockJig.Run() != PromptStatus.OK)
                                {
                                    newBlockJig.Cleanup();
                                    brPn.Erase();
                                    acTrans.Commit();
                                    fOptions = "";
                                    return ObjectId.Null;
                                }

                                newBlockJig.Cleanup();

                                if (dev)
                                {
                                    ed.WriteMessage("\n **** End Insert Jig 2D ****");
                                }

                                ResetSnap();
                            }
                        }
                        else
                        {
                            // With skipInserting set, the reference goes to rotationBasePoint and
                            // its attributes follow through the block transform.
                            brPn.Position = rotationBasePoint;

                            //set attribute positions
                            if ((brPn.AttributeCollection.Count != 0))
                            {
                                foreach (ObjectId arId in brPn.AttributeCollection)
                                {
                                    AttributeReference ar = (AttributeReference)acTrans.GetObject(arId, OpenMode.ForRead);
                                    if (ar != null)
                                    {
                                        ar.UpgradeOpen();

                                        var atri = dictAttInfo[ar.ObjectId];

                                        ar.Position = atri.Position.TransformBy(brPn.BlockTransform);

                                        if (atri.IsAligned)
                                        {
                                            ar.AlignmentPoint = atri.Alignment.TransformBy(brPn.BlockTransform);
                                        }

                                        if (ar.IsMTextAttribute)
                                        {
                                            ar.UpdateMTextAttribute();
                                        }
                                    }
                                }
                            }
                        }

                        Methods.managePs2dPs3dLayers();

                        if (brPn != null)
                        {
                            if (dev)
                            {
                                ed.WriteMessage("\n **** Start Rotate Jig 2D ****");
                            }


                            var ent = acTrans.GetObject(brPnId, OpenMode.ForRead);
                            var brEntity = ent as Entity;

                            var rotationBasePoint3d = rotationBasePoint;

                            double rotationValue = GetStoredRotation(ent);
                            Matrix3d inputWorldMatrix = ed.CurrentUserCoordinateSystem;

                            if (brEntity != null)
                            {
                                if (!skipRotating)
                                {
                                    
                                    SetSystemVariable("ORTHOMODE", CatalogPaletteControl.UserOrtho);
                                    
                                    RotateJig newRotateJig = new RotateJig(brEntity, rotationBasePoint3d, rotationValue, inputWorldMatrix);
                                    PromptResult pr1 = ed.Drag(newRotateJig);
                                    if (pr1.Status == PromptStatus.OK)
                                    {
                                        newRotateJig.Cleanup();
                                        newRotateJig.GetEntity().Dispose();
                                    }

                                    if (dev)
                                    {
                                        ed.WriteMessage("\n **** End Rotate Jig 2D ****");
                                    }
                                }

                                // The final turn by rotationAngle minus the stored rotation
                                // applies whether or not the rotate jig ran or was accepted.
                                var curmpt = Matrix3d.Rotation(rotationAngle - rotationValue, inputWorldMatrix.CoordinateSystem3d.Zaxis, rotationBasePoint3d);
                                brEntity.UpgradeOpen();
                                brEntity.TransformBy(curmpt);
                            }

                        }

                        // Attribute values are filled from the same sources and in the same
                        // tag-list order as insertPnGuts, and the first matching list wins.
                        foreach (ObjectId arId in brPn.AttributeCollection)
                        {
                            AttributeReference ar = acTrans.GetObject(arId, OpenMode.ForWrite) as AttributeReference;

                            if (ar != null)
                            {
                                if (attDefsPartNum.Contains(ar.Tag))
                                {
                                    if (valid.str(fPartNum))
                                    {
                                        ar.TextString = fPartNum;
                                    }
                                }
                                else if (attDefsEnterpriseCode.Contains(ar.Tag))
                                {
                                    // Here psEnterpriseCode is blockData[0], passed in by
                                    // insertPnForPsUpgrade as cat.
                                    if (valid.str(psEnterpriseCode))
                                    {
                                        ar.TextString = psEnterpriseCode;
                                    }
                                }
                                else if (attDefsCatalogCode.Contains(ar.Tag))
                                {
                                    if (valid.str(fCatalogCode))
                                    {
                                        ar.TextString = fCatalogCode;
                                    }

                                }
                                else if (attDefsQty.Contains(ar.Tag))
                                {
                                    if (valid.str(qty))
                                    {
                                        ar.TextString = qty;
                                    }

                                }
                                else if (attDefsOptions.Contains(ar.Tag))
                                {
                                    if (valid.str(fOptions))
                                    {
                                        ar.TextString = fOptions;
                                    }

                                }
                                else if (attDefsDescrip.Contains(ar.Tag))
                                {
                                    if (valid.str(descript))
                                    {
                                        ar.TextString = descript;
                                    }

                                }
                                else if (attDefsIText.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt))
                                    {
                                        ar.TextString = iTxt;
                                    }

                                }
                                else if (attDefsIText2.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt2))
                                    {
                                        ar.TextString = iTxt2;
                                    }

                                }
                                else if (attDefsIText3.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt3))
                                    {
                                        ar.TextString = iTxt3;
                                    }
                                }
                                else if (attDefsIText4.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt4))
                                    {
                                        ar.TextString = iTxt4;
                                    }
                                }
                                else if (attDefsIText5.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt5))
                                    {
                                        ar.TextString = iTxt5;
                                    }
                                }
                                else if (attDefsIText6.Contains(ar.Tag))
                                {
                                    if (valid.str(iTxt6))
                                    {
                                        ar.TextString = iTxt6;
                                    }

                                }
                                else if (attDefsConn1.Contains(ar.Tag))
                                {
                                    if (valid.str(conn1))
                                    {
                                        ar.TextString = conn1;
                                    }

                                }
                                else if (attDefsConn2.Contains(ar.Tag))
                                {
                                    if (valid.str(conn2))
                                    {
                                        ar.TextString = conn2;
                                    }

                                }
                                else if (attDefsConn3.Contains(ar.Tag))
                                {
                                    if (valid.str(conn3))
                                    {
                                        ar.TextString = conn3;
                                    }

                                }
                                else if (attDefsConn4.Contains(ar.Tag))
                                {
                                    if (valid.str(conn4))
                                    {
                                        ar.TextString = conn4;
                                    }
                                }
                                else if (attDefsTag1.Contains(ar.Tag))
                                {
                                    if (valid.str(t1))
                                    {
                                        ar.TextString = t1;
                                    }

                                }
                                else if (attDefsTag2.Contains(ar.Tag))
                                {
                                    if (valid.str(t2))
                                    {
                                        ar.TextString = t2;
                                    }

                                }
                                else if (attDefsTag3.Contains(ar.Tag))
                                {
                                    if (valid.str(t3))
                                    {
                                        ar.TextString = t3;
                                    }

                                }
                                else if (attDefsTag4.Contains(ar.Tag))
                                {
                                    if (valid.str(t4))
                                    {
                                        ar.TextString = t4;
                                    }
                                }
                                else if (attDefsTag5.Contains(ar.Tag))
                                {
                                    if (valid.str(t5))
                                    {
                                        ar.TextString = t5;
                                    }
                                }
                            }
                        }

                        // Each pass ends with flush, commit, then layer handling outside the
                        // transaction, so each replacement is committed on its own.
                        acTrans.TransactionManager.QueueForGraphicsFlush();

                        acTrans.Commit();

                    }

                    Methods.managePs2dPs3dLayers();
                }

            } while (repeat == true);

            values = new string[0];

            // Returns the last reference placed; insertPnForPsUpgrade stores it in brPnId and
            // returns it.
            return brPn.Id;

        }
        #endregion
        /// <summary>
        /// Applies the factor from GetScaleFactor uniformly to the reference, and to each of its
        /// attributes that has an entry in dictAttInfo. Each attribute is scaled about its own
        /// position, so it grows in place. With a factor of 48, ScaleFactors becomes (48,48,48) and
        /// each listed attribute is 48 times larger about its insertion point; attributes missing
        /// from the dictionary are left unscaled.
        /// </summary>
        public static void scaleBlockWithAllAttributes(BlockReference brPn, Dictionary<ObjectId, AttInfo> dictAttInfo, Transaction acTrans)
        {
            double fact = scaleTools.Methods.GetScaleFactor();

            brPn.ScaleFactors = new Scale3d(fact, fact, fact);

            if ((brPn.AttributeCollection.Count != 0))
            {
                foreach (ObjectId arId in brPn.AttributeCollection)
                {
                    AttributeReference ar = (AttributeReference)acTrans.GetObject(arId, OpenMode.ForRead);
                    if (ar != null)
                    {
                        if (dictAttInfo.ContainsKey(ar.ObjectId))
                        {
                            ar.TransformBy(Matrix3d.Scaling(fact, ar.Position));
                        }
                    }
                }
            }
        }

    }

}
