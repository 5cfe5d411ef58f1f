/*
 * Replaces block references in the active drawing with references to another block, which is
 * chosen in a modal form. Each new reference takes the old one's position, rotation, scale, layer
 * and display properties, and its attributes are filled from the replacement symbol. cReplaceBlock
 * shows the form and then takes one of two paths: the one-to-many path, or on OK it finds the
 * replacement block in this drawing or in another DWG file, makes sure its definition exists, and
 * replaces references in every layout or in a user selection, filtered by part number when one is
 * given. With no part number, the work goes to name-based commands that match references by the
 * name of a shared recorded block. The static fields carry the state these commands read, so they
 * must hold the intended values before any command runs.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Windows;
using Common;
using EnterpriseManagerControl;
using psAcCommon;
using psCommon;
using System.Linq;

[assembly: CommandClass(typeof(prideRa.ReplaceBlock))]
namespace prideRa
{
	/// <summary>
	/// Holds the command entry points and the shared state. Each replacement inserts the new
	/// reference first and erases the old one afterwards, because the insertion reads the old
	/// reference's position and properties.
	/// </summary>
	public class ReplaceBlock
	{
		public static String softwareName = "psReplaceBlock";
		/// <summary>
		/// Registry key path made of "Software", the company name and softwareName, joined with
		/// backslashes.
		/// </summary>
		public static String regFolder = @"Software\" + psCommon.Methods.companyName + @"\" + ReplaceBlock.softwareName;

        /// <summary>
        /// Block name that the name-based commands match against BlockReference.Name. It is
        /// overwritten by getNameOfBlockWithoutAttributes on each of those runs, so its earlier
        /// value has no effect.
        /// </summary>
        public static String nameBlock = null;
		public static psAcCommon.psSymbol psSelected = null;
		/// <summary>
		/// Replacement symbol. Its blockName names the definition to insert, and its id is opened
		/// directly when the catalog or this-drawing tab is active. It is also the source of the
		/// attribute values written into each new reference.
		/// </summary>
		public static psAcCommon.psSymbol psReplaceWith = null;
		/// <summary>
		/// DWG path read on the different-drawing tab. It is also passed to insertBlockTable when
		/// the current drawing has no definition for the replacement block.
		/// </summary>
		public static String differentDwg = null;
        /// <summary>
        /// Assigned in replaceBlockMethod to the reference found for the replacement block, from
        /// the current drawing or from the side database read from differentDwg.
        /// </summary>
        public static Autodesk.AutoCAD.DatabaseServices.BlockReference brReplaceWith = null;
		/// <summary>
		/// References erased at the end of a run. The field starts as an empty array, not null, so
		/// the Length checks never throw, and cReplaceBlock resets it to empty so one run's ids are
		/// not reused by the next.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] idsToEraseWhenDone = new ObjectId[0];
		/// <summary>
		/// True scans every layout for references to replace; false prompts the user to select
		/// them.
		/// </summary>
		public static bool selectAll = true;

        /// <summary>
        /// When true after a run, the insertion state is reset and the catalog palette is rebuilt,
        /// and then the flag is cleared.
        /// </summary>
        public static bool replacedBlock = false;

        /// <summary>
        /// Erases every still-live reference in idsToEraseWhenDone in its own transaction and
        /// commits only when the array is non-empty. Any exception is swallowed and true is
        /// returned in all cases, so a failure leaves nothing committed and nothing is reported.
        /// </summary>
        public static bool removeCatalogInsertedIds()
		{
			try
			{
                if ((idsToEraseWhenDone != null) || (idsToEraseWhenDone.Length != 0))
                {
                    Autodesk.AutoCAD.DatabaseServices.Database db = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
                    using (Autodesk.AutoCAD.DatabaseServices.Transaction acTrans = db.TransactionManager.StartTransaction())
                    {

                        if (idsToEraseWhenDone.Length != 0)
                        {
                            for (int i = 0; i < idsToEraseWhenDone.Length; i++)
                            {
                                // Erased ids are skipped, because GetObject without openErased
                                // cannot open them.
                                if (idsToEraseWhenDone[i].IsErased == false)
                                {
                                    // The cast assumes each id is a block reference. Any other
                                    // entity throws here, the catch below takes it, and the
                                    // transaction is discarded without a commit.
                                    BlockReference br = (BlockReference)acTrans.GetObject(idsToEraseWhenDone[i], OpenMode.ForRead);
                                    if (br != null)
                                    {
                                        // The object was opened ForRead, so it must be upgraded
                                        // before Erase can modify it.
                                        br.UpgradeOpen();
                                        br.Erase();
                                    }
                                }
                            }

                            acTrans.Commit();
                        }
                    }
                }
			}
			catch
			{
			}
			return true;
		}

        /// <summary>
        /// The command runs with CommandFlags.Session, that is, in the application context. That is
        /// why the document is locked explicitly after the dialog closes instead of being locked by
        /// AutoCAD.
        /// </summary>
        [CommandMethod("cReplaceBlock", CommandFlags.Session)]
        public static void replaceBlockMethod()
        {
            idsToEraseWhenDone = new ObjectId[0];
            replaceBlockForm rbf = new replaceBlockForm();
            rbf.StartPosition = FormStartPosition.CenterScreen;

            // Blocks until the form closes. The form's static blnReplaceBlocksWasClicked flag, or
            // else its DialogResult, decides what happens next.
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, rbf, false);
            // The using statement has no braces, so the lock covers exactly the following if/else
            // chain and is released before the replacedBlock handling.
            using (DocumentLock acDocLock = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.LockDocument())
            if (replaceBlockForm.blnReplaceBlocksWasClicked) {
                ReplaceBlock.replaceBlockOneToMany();
            }
            else if (rbf.DialogResult == System.Windows.Forms.DialogResult.OK)
            {
                // An empty part number sends the work to the name-based commands instead of
                // matching by part number.
                String selectedPartNumber = rbf.lblSelectedPartNumberValue.Text.ToString();
                Autodesk.AutoCAD.DatabaseServices.Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
                using (Autodesk.AutoCAD.DatabaseServices.Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
                {
                    Autodesk.AutoCAD.DatabaseServices.BlockTable acBlkTbl = (Autodesk.AutoCAD.DatabaseServices.BlockTable)acCurDb.BlockTableId.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                    // The selected tab name decides where the replacement reference is taken from.
                    if ((rbf.tbCntrl.SelectedTab.Name == "tabCatalogReader")|| (rbf.tbCntrl.SelectedTab.Name == "tabFromThisDwg")) {
                        brReplaceWith = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(psReplaceWith.id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                    }
                    else if (rbf.tbCntrl.SelectedTab.Name == "tabDifferentDwg") 
                    {
                        try
                        {
                            // Side database built without default objects and with no document,
                            // used only to find a reference in another file.
                            using (Autodesk.AutoCAD.DatabaseServices.Database db = new Autodesk.AutoCAD.DatabaseServices.Database(false, true))
                            {
                                db.ReadDwgFile(differentDwg, System.IO.FileShare.Read, true, null);

                                using (Autodesk.AutoCAD.DatabaseServices.Transaction acTrIa = db.TransactionManager.StartTransaction())
                                {
                                    Autodesk.AutoCAD.DatabaseServices.DBDictionary dic = (Autodesk.AutoCAD.DatabaseServices.DBDictionary)acTrIa.GetObject(db.LayoutDictionaryId, OpenMode.ForRead);
                                    // Scans each layout's block table record for the first
                                    // reference whose name equals the replacement block name. The
                                    // break leaves only the inner loop, so a match in a later
                                    // layout overwrites one from an earlier layout.
                                    foreach (DBDictionaryEntry de in dic)
                                    {
                                        Layout lay = (Layout)acTrIa.GetObject(de.Value, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                                        BlockTableRecord acBlkTblRec = (BlockTableRecord)acTrIa.GetObject(lay.BlockTableRecordId, OpenMode.ForRead);
                                        foreach (Autodesk.AutoCAD.DatabaseServices.ObjectId objId in acBlkTblRec)
                                        {
                                            BlockReference br = acTrIa.GetObject(objId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead, false) as BlockReference;
                                            if ((br != null) && (br.Name == psReplaceWith.blockName))
                                            {
                                                brReplaceWith = br;
                                                break;
                                            }
                                        }
                                    }
                                    acTrIa.Commit();
                                }
                                db.Dispose();
                            }
                        }
                        catch
                        {
                        }
                    }
                    // Looks for a non-erased definition of the replacement block in the current
                    // block table. If none exists, the definition is brought in from differentDwg.
                    // If the id is still null, no reference is replaced, but the cleanup, sorting
                    // and commit below still run.
                    ObjectId replaceWithBtrObjId = blockTools.Methods.getNonErasedTableRecordId(acBlkTbl.Id, psReplaceWith.blockName);
                    if (replaceWithBtrObjId.IsNull) {
                        replaceWithBtrObjId = blockTools.Methods.insertBlockTable(acCurDb, differentDwg, psReplaceWith.blockName);
                    }
                    if (!replaceWithBtrObjId.IsNull)
                    {
                        if (selectAll)
                        {
                            foreach (DBDictionaryEntry de in (DBDictionary)acTrans.GetObject(acCurDb.LayoutDictionaryId, OpenMode.ForRead))
                            {
                                Layout lay = (Layout)acTrans.GetObject(de.Value, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                                BlockTableRecord acBlkTblRec = (BlockTableRecord)acTrans.GetObject(lay.BlockTableRecordId, OpenMode.ForRead);
                                // Every entity in each layout's block table record is visited,
                                // whatever its type. The part-number check decides what happens to
                                // it.
                                foreach (ObjectId objId in acBlkTblRec)
                                {
                                    // With no part number, the whole-drawing name-based command
                                    // runs in its own transaction. It is invoked once for each
                                    // entity visited here.
                                    if (!string.IsNullOrEmpty(selectedPartNumber))
                                    {
                                        psAcCommon.psSymbol ps = psAcCommon.getPsSymbolMethods.getPsSymbol_Lite(objId, acCurDb, acTrans);
                                        // Only symbols with a non-null id and a block name that
                                        // passes valid.str go on to be compared.
                                        if ((ps != null) && (ps.id != ObjectId.Null) && (valid.str(ps.blockName)))
                                        {
                                            BlockReference br = (BlockReference)acTrans.GetObject(objId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                                            if ((br != null) && (ps != null) && (isPartNumberMatched(selectedPartNumber, ps.partNumber)))
                                            {
                                                // The new reference is inserted into the same layout
                                                // before the old one is erased, so replaceBlockWork
                                                // can still read the old position, rotation and
                                                // properties.
                                                replaceBlockWork(acCurDb, acTrans, lay, psReplaceWith.blockName, br, ps);
                                                br.UpgradeOpen();
                                                br.Erase();
                                            }
                                        }
                                    }
                                    else
                                    {
                                        replaceBlockWithoutAttributesApplyToAll();
                                    }
                                }
                            }
                        }
                        else
                        {
                            if (!string.IsNullOrEmpty(selectedPartNumber))
                            {
                                // Prompts the user for symbols using the pSelectToReplace setting.
                                // A null or empty result replaces nothing.
                                psAcCommon.psSymbol[] psToReplace = psAcCommon.getPsSymbolMethods.selectPsSymbols_Lite(prideRa.Properties.Settings.Default.pSelectToReplace);
                                if ((psToReplace != null) && (psToReplace.Length > 0))
                                {
                                    for (int k = 0; k < psToReplace.Length; k++)
                                    {
                                        BlockReference br = (BlockReference)acTrans.GetObject(psToReplace[k].id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                                        if ((br != null) && (isPartNumberMatched(selectedPartNumber, psToReplace[k].partNumber)))
                                        {
                                            // BlockName is the name of the record that owns the
                                            // reference, such as a model or paper space record,
                                            // and getLayout maps it to a layout id.
                                            ObjectId layoutOid = blockTools.Methods.getLayout(acCurDb, br.BlockName);
                                            // Placeholder only. If no layout id is found, the
                                            // reference is left unchanged and is not erased.
                                            Layout lay = new Layout();
                                            if (!layoutOid.IsNull)
                                            {
                                                lay = (Layout)acTrans.GetObject(layoutOid, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                                                if (lay != null)
                                                {
                                                    replaceBlockWork(acCurDb, acTrans, lay, psReplaceWith.blockName, br, psToReplace[k]);
                                                    br.UpgradeOpen();
                                                    br.Erase();
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                replaceBlockWithoutAttributes();
                            }
                        }
                    }
                    // Erases the collected extra references inside this same transaction, so they
                    // are committed together with the replacements.
                    if (idsToEraseWhenDone.Length != 0)
                    {
                        for (int i = 0; i < idsToEraseWhenDone.Length; i++)
                        {
                            if (idsToEraseWhenDone[i].IsErased == false)
                            {
                                BlockReference br = (BlockReference)acTrans.GetObject(idsToEraseWhenDone[i], OpenMode.ForRead);
                                if (br != null)
                                {
                                    br.UpgradeOpen();
                                    br.Erase();
                                }
                            }
                        }
                    }
                    // Runs before the commit so the recent part number list is saved in the same
                    // pass, even when nothing was replaced.
                    SortPartNumbers();
                    acTrans.Commit();
                } // done with trans
            }
            // Re-arms part number insertion and rebuilds the catalog palette. Assigning null
            // before CreateCatalogPalette makes the palette set be created again rather than
            // reused.
            if (replacedBlock)
            {
                insertPn.skipInserting = false;
                insertPn.repeat = true;
                replacedBlock = false;

                // close other palette
                CatalogPalette.psPaletteSet.Visible = false;
                CatalogPalette.psPaletteSet = null;
                CatalogPalette.CreateCatalogPalette();
            }
        }

        /// <summary>
        /// Moves the palette's current part number to the front of the saved recent list and keeps
        /// the other entries in their order. For example, a saved list {A,B,C} with current B
        /// gives: i=0 adds A; i=1 matches B, skips to i=2 and adds C; the result is {B,A,C}. If the
        /// palette has no part number, nothing is saved.
        /// </summary>
        public static void SortPartNumbers()
        {
            // Reads the stored list under OemPn.regFolder, in the lstPartNumber value.
            string[] part5 = Common.Methods.readLast50(OemPn.regFolder, "lstPartNumber");
            List<string> part = new List<string> { };
            if (CatalogPaletteControl.PartNumber != null)
            {
                part.Add(CatalogPaletteControl.PartNumber.ToString());
            }
            if (part.Count == 0)
            { return; }
            int i = 0;
            int k = 1;
            while (i < (part5.Length))
            {
                // A match is skipped by advancing i once more, so the current part number appears
                // only at index 0.
                if (part[0] == part5.ElementAt(i))
                { i++; }
                if (i < (part5.Length))
                { part.Add(part5.ElementAt(i)); }

                i++; k++;
            }
            // Writes the reordered array back, with part[0] passed as the current entry.
            Common.Methods.saveLast50(OemPn.regFolder, "lstPartNumber", part[0], part.ToArray());
        }

        /// <summary>
        /// Ignores the value passed in and returns the Name of the reference at the first id of
        /// psAcCommon.getPsSymbolMethods.blockName, opened in a transaction of its own. That array
        /// must hold at least one id, or the index throws.
        /// </summary>
        public static string getNameOfBlockWithoutAttributes(string nameBlock)
        {
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
            Transaction acTrans = acCurDb.TransactionManager.StartTransaction();
            ObjectId[] nBlock = psAcCommon.getPsSymbolMethods.blockName;
            nameBlock = ((BlockReference)acTrans.GetObject(nBlock[0], OpenMode.ForRead)).Name;
            acTrans.Commit();
            return nameBlock;
        }

        /// <summary>
        /// Replaces every reference in the drawing whose name equals the recorded block name. The
        /// transaction is started before the lock and is disposed in finally, so an early return or
        /// a caught AutoCAD exception discards all changes. Exceptions of other types are not
        /// caught and leave the command.
        /// </summary>
        [CommandMethod("cReplaceBlockWithoutAttributesApplyToAll", CommandFlags.Session)]
        public static void replaceBlockWithoutAttributesApplyToAll()
        {
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
            Transaction acTrans = acCurDb.TransactionManager.StartTransaction();

            using (DocumentLock acDocLock = acDoc.LockDocument())
            try
            {
                // The DXF start code INSERT limits the selection to block references.
                SelectionFilter acSelFltr = new SelectionFilter(new[]
                {
                    new TypedValue((int)DxfCode.Start, "INSERT")
                });
                PromptSelectionResult psrAll = acEd.SelectAll(acSelFltr);
                // Cancelled or empty selection ends the command; finally still disposes the
                // transaction.
                if (psrAll.Status != PromptStatus.OK)
                {
                    return;
                }
                ObjectId[] objIds = psrAll.Value.GetObjectIds();
                // The name is looked up once, before the reference it comes from can be erased.
                // Only references with exactly that name are replaced.
                nameBlock = getNameOfBlockWithoutAttributes(nameBlock);
                foreach (ObjectId objId in objIds)
                {
                    Autodesk.AutoCAD.DatabaseServices.BlockReference br = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(objId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                    if ((br != null) && (br.Name == nameBlock))
                    {
                        ObjectId layoutOid = blockTools.Methods.getLayout(acCurDb, br.BlockName);
                        Layout lay = new Layout();
                        if (!layoutOid.IsNull)
                        {
                            lay = (Layout)acTrans.GetObject(layoutOid, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                            if (lay != null)
                            {
                                // The five-argument overload always fills attributes from
                                // psReplaceWith.
                                replaceBlockWork(acCurDb, acTrans, lay, psReplaceWith.blockName, br);
                                br.UpgradeOpen();
                                br.Erase();
                            }
                        }
                    }
                }
                acTrans.Commit();
            }
            catch (Autodesk.AutoCAD.Runtime.Exception e)
            {
                acEd.WriteMessage("Exception: " + e.Message);
            }
            finally
            {
                acTrans.Dispose();
            }
        }

        /// <summary>
        /// Same replacement by name, but the references come from the user's selection rather than
        /// the whole drawing.
        /// </summary>
        [CommandMethod("cReplaceBlockWithoutAttributes", CommandFlags.Session)]
        public static void replaceBlockWithoutAttributes()
        {
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
            Transaction acTrans = acCurDb.TransactionManager.StartTransaction();

            using (DocumentLock acDocLock = acDoc.LockDocument())
            try
            {
                SelectionFilter acSelFltr = new SelectionFilter(new[]
                {
                    new TypedValue((int)DxfCode.Start, "INSERT")
                });
                PromptSelectionOptions pso = new PromptSelectionOptions();
                pso.MessageForAdding = "Select block references: ";
                PromptSelectionResult psr = acEd.GetSelection(pso, acSelFltr);
                acEd.SelectAll(acSelFltr);
                // Only the status of the user's own selection decides whether to go on.
                if (psr.Status != PromptStatus.OK)
                {
                    return;
                }
                ObjectId[] objIds = psr.Value.GetObjectIds();
                // References in the selection whose name differs from the recorded block are left
                // unchanged.
                nameBlock = getNameOfBlockWithoutAttributes(nameBlock);
                foreach (ObjectId objId in objIds)
                {
                    Autodesk.AutoCAD.DatabaseServices.BlockReference br = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(objId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                    if ((br != null) && (br.Name == nameBlock))
                    {
                        ObjectId layoutOid = blockTools.Methods.getLayout(acCurDb, br.BlockName);
                        Layout lay = new Layout();
                        if (!layoutOid.IsNull)
                        {
                            lay = (Layout)acTrans.GetObject(layoutOid, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                            if (lay != null)
                            {
                                replaceBlockWork(acCurDb, acTrans, lay, psReplaceWith.blockName, br);
                                br.UpgradeOpen();
                                br.Erase();
                            }
                        }
                    }
                }
                acTrans.Commit();
            }
            catch (Autodesk.AutoCAD.Runtime.Exception e)
            {
                acEd.WriteMessage("Exception: " + e.Message);
            }
            finally
            {
                acTrans.Dispose();
            }
        }

        /// <summary>
        /// Replaces every selected block reference with the replacement block, whatever its current
        /// name, each in the layout that owns it.
        /// </summary>
        [CommandMethod("cReplaceBlockWithoutAttributesOneToMany", CommandFlags.Session)]
        public static void replaceBlockWithoutAttributesOneToMany()
        {
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
            Transaction acTrans = acCurDb.TransactionManager.StartTransaction();

            using (DocumentLock acDocLock = acDoc.LockDocument())
            try
            {
                SelectionFilter acSelFltr = new SelectionFilter(new[]
                {
                    new TypedValue((int)DxfCode.Start, "INSERT")
                });
                PromptSelectionOptions pso = new PromptSelectionOptions();
                pso.MessageForAdding = "Select block references: ";
                PromptSelectionResult psr = acEd.GetSelection(pso, acSelFltr);
                if (psr.Status != PromptStatus.OK)
                {
                    return;
                }
                ObjectId[] objIds = psr.Value.GetObjectIds();
                foreach (ObjectId objId in objIds)
                {
                    Autodesk.AutoCAD.DatabaseServices.BlockReference br = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(objId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                    // Unlike the name-based commands, no name is compared here.
                    if (br != null)
                    {
                        ObjectId layoutOid = blockTools.Methods.getLayout(acCurDb, br.BlockName);
                        Layout lay = new Layout();
                        if (!layoutOid.IsNull)
                        {
                            lay = (Layout)acTrans.GetObject(layoutOid, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                            if (lay != null)
                            {
                                replaceBlockWork(acCurDb, acTrans, lay, psReplaceWith.blockName, br);
                                br.UpgradeOpen();
                                br.Erase();
                            }
                        }
                    }
                }
                acTrans.Commit();
            }
            catch (Autodesk.AutoCAD.Runtime.Exception e)
            {
                acEd.WriteMessage("Exception: " + e.Message);
            }
            finally
            {
                acTrans.Dispose();
            }
        }
        
        /// <summary>
        /// One-to-many replacement. The part number is read from the text box of a newly created
        /// form instance. If it is non-empty, the user selects symbols, and each one whose part
        /// number does not match insertPn.fPartNum is replaced. If it is empty, the work goes to
        /// the name-free command.
        /// </summary>
        public static void replaceBlockOneToMany()
        {
            replaceBlockForm rbf = new replaceBlockForm();
            String selectedPartNumber = rbf.txtbxSelectedPartNumberValue.Text;
            Autodesk.AutoCAD.DatabaseServices.Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;
            using (Autodesk.AutoCAD.DatabaseServices.Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
            {
                Autodesk.AutoCAD.DatabaseServices.BlockTable acBlkTbl = (Autodesk.AutoCAD.DatabaseServices.BlockTable)acCurDb.BlockTableId.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                if (!String.IsNullOrEmpty(selectedPartNumber))
                {
                    psAcCommon.psSymbol[] psToReplace = psAcCommon.getPsSymbolMethods.selectPsSymbols_Lite(prideRa.Properties.Settings.Default.pSelectToReplace);
                    if ((psToReplace != null) && (psToReplace.Length > 0))
                    {
                        for (int k = 0; k < psToReplace.Length; k++)
                        {
                            Autodesk.AutoCAD.DatabaseServices.BlockReference br = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(psToReplace[k].id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                            // The negated match leaves references that already carry the target
                            // part number untouched. It also requires that the form's replace flag
                            // is still set.
                            if ((replaceBlockForm.blnReplaceBlocksWasClicked == true) && (br != null) && (!isPartNumberMatched(insertPn.fPartNum, psToReplace[k].partNumber)))
                            {
                                ObjectId layoutOid = blockTools.Methods.getLayout(acCurDb, br.BlockName);
                                Layout lay = new Layout();
                                if (!layoutOid.IsNull)
                                {
                                    lay = (Layout)acTrans.GetObject(layoutOid, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                                    if (lay != null)
                                    {
                                        replaceBlockWork(acCurDb, acTrans, lay, psReplaceWith.blockName, br, psToReplace[k]);
                                        br.UpgradeOpen();
                                        br.Erase();
                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    // The name-free command starts its own transaction while this one is still
                    // open.
                    replaceBlockWithoutAttributesOneToMany();
                }
                // Cleared so the next cReplaceBlock takes the OK path unless the form sets the
                // flag again.
                replaceBlockForm.blnReplaceBlocksWasClicked = false;

                // Same cleanup as in replaceBlockMethod, committed together with the replacements
                // above.
                if (idsToEraseWhenDone.Length != 0)
                {
                    for (int i = 0; i < idsToEraseWhenDone.Length; i++)
                    {
                        if (idsToEraseWhenDone[i].IsErased == false)
                        {
                            BlockReference br = (BlockReference)acTrans.GetObject(idsToEraseWhenDone[i], OpenMode.ForRead);
                            if (br != null)
                            {
                                br.UpgradeOpen();
                                br.Erase();
                            }
                        }
                    }
                }
                acTrans.Commit();
            } // done with trans

            if (replacedBlock)
            {
                insertPn.skipInserting = false;
                insertPn.repeat = true;
                replacedBlock = false;

                // close other palette
                CatalogPalette.psPaletteSet.Visible = false;
                CatalogPalette.psPaletteSet = null;
                CatalogPalette.CreateCatalogPalette();
            }
        }

        /// <summary>
        /// Compares part numbers without regard to case. With an asterisk, only the text before the
        /// first asterisk is compared as a prefix: "AB*" and "AB*Z" both match "abQ-1". An empty
        /// prefix, as in "*X", never matches. Without an asterisk, the whole strings must be equal.
        /// selectedPartNumber must not be null, which callers ensure by checking IsNullOrEmpty
        /// first.
        /// </summary>
        private static bool isPartNumberMatched(String selectedPartNumber, String partNumberBeingComparedTo)
        {
            String asterisk = "*";
            if (selectedPartNumber.Contains(asterisk))
            {
                String pnPrefix = selectedPartNumber.Substring(0, selectedPartNumber.IndexOf(asterisk));
                // A candidate shorter than the prefix, or a null candidate, compares non-zero, so
                // it gives false.
                if ((pnPrefix.Length > 0) && (String.Compare(partNumberBeingComparedTo, 0, pnPrefix, 0, pnPrefix.Length, true) == 0))
                {
                    return true;
                }
            }
            else if (String.Compare(selectedPartNumber, partNumberBeingComparedTo, true) == 0)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Inserts the replacement at the old reference's position and rotation, in the named
        /// layout, and copies its display properties. It does not erase the old reference; callers
        /// do that. ps only decides whether attributes are filled: the values always come from
        /// psReplaceWith.
        /// </summary>
        public static void replaceBlockWork(Autodesk.AutoCAD.DatabaseServices.Database acCurDb, Autodesk.AutoCAD.DatabaseServices.Transaction acTrans, Autodesk.AutoCAD.DatabaseServices.Layout layout, String blockNameToReplaceWith, Autodesk.AutoCAD.DatabaseServices.BlockReference br, psAcCommon.psSymbol ps)
        {
            Autodesk.AutoCAD.DatabaseServices.ObjectId idNew = blockTools.Methods.insertBlock(acCurDb, layout.LayoutName, blockNameToReplaceWith, br.Position, br.Rotation);
            if (idNew != Autodesk.AutoCAD.DatabaseServices.ObjectId.Null)
            {
                Autodesk.AutoCAD.DatabaseServices.BlockReference brNew = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(idNew, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                if (brNew != null)
                {
                    // Layer, linetype and material are copied by name, so the new reference sits
                    // on the same layer and draws the same way.
                    brNew.Color = br.Color;
                    brNew.Layer = br.Layer;
                    brNew.Linetype = br.Linetype;
                    brNew.LinetypeScale = br.LinetypeScale;
                    brNew.LineWeight = br.LineWeight;
                    brNew.Material = br.Material;
                    // Copying the scale factors keeps mirrored or scaled insertions the same size
                    // and orientation.
                    brNew.ScaleFactors = br.ScaleFactors;
                    brNew.Transparency = br.Transparency;
                    brNew.Visible = br.Visible;

                    try
                    {
                        // With a null ps, the attributes keep the values the insertion gave them.
                        if ((ps != null) && (brNew != null) && (brNew.AttributeCollection.Count > 0))
                        {
                            for (int n = 0; n < brNew.AttributeCollection.Count; n++)
                            {
                                Autodesk.AutoCAD.DatabaseServices.ObjectId attributeId = brNew.AttributeCollection[n];
                                Autodesk.AutoCAD.DatabaseServices.AttributeReference acAtr = (Autodesk.AutoCAD.DatabaseServices.AttributeReference)acTrans.GetObject(attributeId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                                // The value is looked up by the attribute's tag. A null result
                                // leaves that attribute's text as inserted.
                                String atrbVal = psAcCommon.Methods.getAttributeValue(acAtr.Tag, ReplaceBlock.psReplaceWith);
                                if (atrbVal != null)
                                {
                                    acAtr.TextString = atrbVal;

                                }

                            }
                        }
                    }
                    catch
                    {
                    }
                }
            }
        }

        /// <summary>
        /// Same insertion and property copy as the overload above, but the attributes are always
        /// filled from psReplaceWith. The name-based commands use it because they have no symbol
        /// for each reference.
        /// </summary>
        public static void replaceBlockWork(Autodesk.AutoCAD.DatabaseServices.Database acCurDb, Autodesk.AutoCAD.DatabaseServices.Transaction acTrans, Autodesk.AutoCAD.DatabaseServices.Layout layout, String blockNameToReplaceWith, Autodesk.AutoCAD.DatabaseServices.BlockReference br)
        {
            Autodesk.AutoCAD.DatabaseServices.ObjectId idNew = blockTools.Methods.insertBlock(acCurDb, layout.LayoutName, blockNameToReplaceWith, br.Position, br.Rotation);
            if (idNew != Autodesk.AutoCAD.DatabaseServices.ObjectId.Null)
            {
                Autodesk.AutoCAD.DatabaseServices.BlockReference brNew = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(idNew, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                if (brNew != null)
                {
                    brNew.Color = br.Color;
                    brNew.Layer = br.Layer;
                    brNew.Linetype = br.Linetype;
                    brNew.LinetypeScale = br.LinetypeScale;
                    brNew.LineWeight = br.LineWeight;
                    brNew.Material = br.Material;
                    brNew.ScaleFactors = br.ScaleFactors;
                    brNew.Transparency = br.Transparency;
                    brNew.Visible = br.Visible;
                    try
                    {
                        if ((brNew != null) && (brNew.AttributeCollection.Count > 0))
                        {
                            for (int n = 0; n < brNew.AttributeCollection.Count; n++)
                            {
                                Autodesk.AutoCAD.DatabaseServices.ObjectId attributeId = brNew.AttributeCollection[n];
                                Autodesk.AutoCAD.DatabaseServices.AttributeReference acAtr = (Autodesk.AutoCAD.DatabaseServices.AttributeReference)acTrans.GetObject(attributeId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                                String atrbVal = psAcCommon.Methods.getAttributeValue(acAtr.Tag, ReplaceBlock.psReplaceWith);
                                if (atrbVal != null)
                                {
                                    acAtr.TextString = atrbVal;
                                }

                            }
                        }
                    }
                    catch
                    {
                    }
                }
            }
        }
    }
}
