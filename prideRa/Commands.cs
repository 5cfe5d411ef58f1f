/*
 * Registers the plugin's AutoCAD commands and its extension-application entry point. Most commands
 * are thin wrappers that hand off to a feature class. Many of them first check
 * psCommon.Methods.isValidAccessCode and then, if MyPlugin.isAuthorized is false, start an
 * asynchronous login that sets those flags when it finishes, so a login started by one run only
 * affects later runs. The block commands (merge, combine, insert from file, attribute height, Z
 * move) work directly on the drawing database inside transactions. Static fields hold the
 * document, database and editor captured when prideRaPrintCommands.Initialize runs, which also
 * initializes MyPlugin and routes system-variable changes to layer handling.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading.Tasks;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.DatabaseServices;

using Common;

using Configura.Lib.Credentials;


using Application = Autodesk.AutoCAD.ApplicationServices.Application;

[assembly: ExtensionApplication(typeof(prideRa.Commands.prideRaPrintCommands))]
[assembly: CommandClass(typeof(prideRa.Commands))]
[assembly: CommandClass(typeof(prideRa.PsMoveRotate))]
namespace prideRa
{
    /// <summary>
    /// Holds the command methods. AutoCAD calls the instance commands on an instance of this class
    /// and the static ones without any instance, which is why static commands build a new Commands
    /// to reach the private pmAccess_Login.
    /// </summary>
    public class Commands
    {
        #region Public Fields

        /// <summary>
        /// Read from the registry once, when the type is first initialized. turnOnDevComments and
        /// turnOffDevComments change the stored value but not this field until the assembly loads
        /// again.
        /// </summary>
        public static bool dev = psCommon.registry.pmDebugMessagesValueGet();
        public static string psDemountableWallTitle = "Demountable Wall";
        public static string psDemountableWallSoftwareName = "psDemountableWall";

        #endregion Public Fields

        #region Private Fields

        /// <summary>
        /// Shared by every instance. initializeGlobals sets these, and SetBlkAttributes reads them,
        /// first refreshing them whenever the active document has changed since they were captured.
        /// </summary>
        private static Document acActiveDoc;
        private static Database acCurDb;
        private static Editor acDocEd;
        /// <summary>
        /// Replaced on each pmAccess_Login call; the new instance's LoginCompleted event is what
        /// updates MyPlugin.isAuthorized.
        /// </summary>
        public static Login login;

        private bool _viewChangeHandled;

        #endregion Private Fields

        /// <summary>
        /// Assumes a document is open: a null MdiActiveDocument makes the Database access below
        /// throw NullReferenceException.
        /// </summary>
        public static void initializeGlobals()
        {
            acActiveDoc = Application.DocumentManager.MdiActiveDocument;

            acCurDb = acActiveDoc.Database;

            acDocEd = acActiveDoc.Editor;
        }

        [CommandMethod("CatInit")]
        public static void CatInit()
        {
            // Builds the catalog palette only when its reader control does not exist yet, then
            // hides it, so the catalog reader is available without the palette showing.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                prideRa.CatalogPalette.CreateCatalogPalette();
                prideRa.CatalogPalette.psPaletteSet.Visible = false;
            }
        }

        [CommandMethod("quitACAD", CommandFlags.Session)]  // close current autocad
        public static void quitACAD()
        {
            // The trailing space ends the QUIT input the way Enter does. The remaining arguments
            // activate the document, do not wrap up an inactive document, and echo the string on
            // the command line.
            Application.DocumentManager.MdiActiveDocument.SendStringToExecute("quit ", true, false, true);
        }

        #region zxf
        // START - Command to add zxf planned geometry to the drawing
        [CommandMethod("ZXFLOAD")]
        public void zxfload()			// adding 2d planned geo to the drwawing
        {
            // The dialog opens only when the cached access flag is already true; otherwise this
            // run shows nothing.
            if (psCommon.Methods.isValidAccessCode)
            {
                zxfPnForm zxfPnf = new zxfPnForm();
                zxfPnf.StartPosition = FormStartPosition.CenterParent;
                Application.ShowModalDialog(Application.MainWindow.Handle, zxfPnf, true);
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				// pmAccess_Login returns at its first await, so it cannot change the access check
				// above during this run; the user has to run the command again after the login
				// completes.
				pmAccess_Login();
			}
		}
        #endregion zxf

        #region SifTakeOff

        [CommandMethod("SifOut")]
        public void SifOut()    // takoff from silf geometry
        {
            Document oDoc = Application.DocumentManager.MdiActiveDocument;
            Database db = Application.DocumentManager.MdiActiveDocument.Database;

            PromptSelectionResult psr = oDoc.Editor.GetSelection();         // get selectes items

            // This command makes no access check: any successful selection goes straight to
            // SifTakeOff. A cancelled or failed pick gives a status other than OK and skips the
            // dialog.
            if (psr != null && psr.Status == PromptStatus.OK)				// check that selection is successfull
            {
                SifTakeOff sift = new SifTakeOff(psr);
                sift.ShowDialog();
            }
        }
        #endregion SifTakeOff

        #region SIF To DWG

        [CommandMethod("SIFTODWG")]
        public void SifToDwg()  // create 3d dwg file with required layer from 2d geometry sif file
        {
            // Same access pattern as ZXFLOAD: no dialog and no message while access is not yet
            // granted.
            if (psCommon.Methods.isValidAccessCode)
            {
                SifToDWG sifDwg = new SifToDWG();
                sifDwg.StartPosition = FormStartPosition.CenterScreen;
                Application.ShowModalDialog(Application.MainWindow.Handle, sifDwg, true);
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				pmAccess_Login();
			}
		}
        #endregion SIF To DWG

        #region Part Place doors and millworks commands
        #region PN
        [CommandMethod("PN")]       // command to a single door, windiw and millwork piece from T-drive or gold 1.0 and 2.5 to build sifiles can be done 
        public void PartPlace()
        {
            // Unlike ZXFLOAD, a user without access gets a message box, and the login check below
            // still runs afterwards.
            if (psCommon.Methods.isValidAccessCode)
            {
                PartPlaceForm _pn = new PartPlaceForm();
                _pn.ShowDialog();
            }
            else
            {
                System.Windows.Forms.MessageBox.Show("User is not authorized");
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				pmAccess_Login();
			}
		}
        #endregion

        #region PNP
        [CommandMethod("PNP")]
        public void DragDrop()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                // Placement by drag and drop starts here only when access has been granted.
                prideRa.DragDrop.DragDropMethod();
            }
            else
            {
                System.Windows.Forms.MessageBox.Show("User is not authorized");
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				pmAccess_Login();
			}
		}
        #endregion 
        #endregion Part Place
        #region catalog pallete
        // START - Catalog pallete

        [CommandMethod("PSPLACE")]
        public void CatalogPalette()
        {
            // The palette is rebuilt on each authorized run; the view-change subscription below
            // runs whether or not access was granted.
            if (psCommon.Methods.isValidAccessCode)
            {
            	prideRa.CatalogPalette.CreateCatalogPalette();	
            	
            }
            else
            {
            	System.Windows.Forms.MessageBox.Show("User is not authorized");
            }


            if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				pmAccess_Login();
			}

			#region viewsChangedEvent
            var doc = Application.DocumentManager.MdiActiveDocument;
            // Because AutoCAD keeps a command-class instance per document, removing before adding
            // leaves exactly one subscription from this instance, so repeated PSPLACE runs do not
            // call dwg_viewchanged several times for one view change.
            doc.ViewChanged -= this.dwg_viewchanged; // remove previously added to unsubscribed event 
            doc.ViewChanged += this.dwg_viewchanged; // subscribing to view changes
            #endregion viewsChangedEvent
        }


        private void dwg_viewchanged(Object sender,EventArgs args)
        {
            // Layer handling for 2D and 3D parts is redone after each view change, but only in
            // model space; in paper space no layer work is done.
            if (aCommon.SysVarsGet.isModelSpace())
            {
            	Methods.managePs2dPs3dLayers();
            }
            else
            {
                var doc = Application.DocumentManager.MdiActiveDocument;
            }
        }
        #endregion catalog pallete

        /// <summary>
        /// Being async void, callers cannot await it, and an exception from the credential check
        /// does not reach them.
        /// </summary>
        private async void pmAccess_Login()
        {
            bool isRegValid = false;

            // A new Login replaces the shared one on every call, and its completion event is wired
            // before any check starts.
            login = new Login();
            login.LoginCompleted += LoginCompleted;

            // check if Building Client or Manufacturing client is active(250 or 501)
            if (aCommon.SysVarsGet.getProgram().ToLower() == "acad")
            {
                // The credential check runs on a thread-pool thread so the editor stays
                // responsive. 250 is passed when the host program name is acad in any letter case,
                // and 501 for any other host.
                isRegValid = await Task.Run(() => login.VerifyUserNamePassword(250));
            }
            else
            {
                isRegValid = await Task.Run(() => login.VerifyUserNamePassword(501));
            }

            // The access flag simply mirrors this result, so a failed check also clears an access
            // granted earlier.
            if (isRegValid == false)
            {
                psCommon.Methods.isValidAccessCode = false;
            }
            else
            {
                psCommon.Methods.isValidAccessCode = true;
            }
        }

        private void LoginCompleted(object sender, LoginCompleteEventArgs e)
        {
            // Goes through the text form of isAuth, so the value must print as True or False (any
            // case, surrounding spaces allowed); any other text makes Boolean.Parse throw
            // FormatException.
            MyPlugin.isAuthorized = Boolean.Parse(e.isAuth.ToString());
        }

        private void CatalogsActiveCompleted(object sender, EventArgs e)
        {

        }
        #region PSLOGOUT
        [CommandMethod("PSLOGOUT")]
        public void PSLOGOUT()
        {
            // Starts the sign-out and returns at once; the outcome is reported later in a message
            // box.
            pmAccess_Signout();
        }
        #endregion

        #region Special 
        [CommandMethod("Special")]
        public void Special()
        {
            // Runs the same routine as psMakeTypical, but passes true instead of false.
            makeTypical.psMakeTypicalMethod(true);
        }
        #endregion

        private async void pmAccess_Signout()
        {
            // Does nothing unless the cached access flag is true.
            if (psCommon.Methods.isValidAccessCode)
            {
                // Uses the session object held by MyPlugin. Only a successful sign-out clears the
                // flag, so after a failure the other commands still treat the user as having
                // access.
                if (await MyPlugin.login.SessionSignOut())
                {
                    psCommon.Methods.isValidAccessCode = false;
                    MessageBox.Show( "You Successfully Logged Out");
                }
                else
                {
                    MessageBox.Show("Error Siging out");
                }
            }
        }

		#region psReOpt popular size
		[CommandMethod("PSREOPT")]
        public void Psreopt()
        {
            // Same access-then-login pattern as the other gated commands.
            if (psCommon.Methods.isValidAccessCode)
            {
                
                PsReopt.PsReoptBlock();
                
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				pmAccess_Login();
			}
		}
		#endregion psReOpt popular size

        #region Insert block from catalog pallete
        /// <summary>
        /// NoHistory keeps this command out of the repeat-last-command history.
        /// </summary>
        [CommandMethod("InsBlk", CommandFlags.NoHistory)]
        public static void InsertBlock()
        {
            // The user's ORTHOMODE is kept here and written back as the last step.
            CatalogPaletteControl.UserOrtho = Application.GetSystemVariable("ORTHOMODE");

            bool insertBlockChecker = false;

            #region Check For 2D Block To Combine
            // At most one branch runs, chosen by the stored placement option, and a branch counts
            // as combining only when its symbol list is non-empty. Example: with the 2D3D option,
            // no 2D symbols and two 3D symbols, the 2D3D branch runs CombineMgBlock2D3D.
            if (psCommon.registry.isPsPlacementOption2D(CatalogPaletteControl.psPlacementOptionsValue))
            {
                if (CatalogPaletteControl.mgSymbol2D.Length > 0)
                {
                    CatalogPaletteControl.CombineMgBlock();
                    insertBlockChecker = true;
                }
            }
            #endregion 2D block count above 0

            #region Check For 3D Block To Combine
            else if (psCommon.registry.isPsPlacementOption3D(CatalogPaletteControl.psPlacementOptionsValue))
            {
                if (CatalogPaletteControl.mgSymbol3D.Length > 0)
                {
                    CatalogPaletteControl.CombineMgBlock();
                    insertBlockChecker = true;
                }
            }
            #endregion 3D block count above 0

            #region Check For 2D and 3D Block To Combine
            else if (psCommon.registry.isPsPlacementOption2D3D(CatalogPaletteControl.psPlacementOptionsValue))
            {
                // Either list being non-empty is enough for the combined 2D and 3D path.
                if (CatalogPaletteControl.mgSymbol2D.Length > 0
                    || CatalogPaletteControl.mgSymbol3D.Length > 0)
                {
                    CatalogPaletteControl.CombineMgBlock2D3D();
                    insertBlockChecker = true;
                }
            }
            #endregion 2D block count above 0

            #region Reset For Next Block Combine
            // The buffers are cleared before the single-block fallback, so whatever was gathered
            // for combining is dropped whether or not combining ran, and the next placement starts
            // empty.
            CatalogPaletteControl.counterMgSymbols = 0;
            CatalogPaletteControl.mgBlocksData.Clear();
            CatalogPaletteControl.mgBlocksData2D.Clear();
            CatalogPaletteControl.mgBlocksData3D.Clear();
            CatalogPaletteControl.fileInfos.Clear();
            #endregion Reset For Next Block Combine

            #region Fucntion For Insertion Into Drawing
            // When nothing was combined, the current placement option decides what the plain
            // insert puts into the drawing.
            if (insertBlockChecker == false)
            {
                CatalogPaletteControl.InsertBlock(CatalogPaletteControl.psPlacementOptionsValue);
                CatalogPaletteControl.fileInfos.Clear();
            }
            #endregion Fucntion For Insertion Into Drawing
            // Layer handling runs after either path, and then the saved ORTHOMODE is put back.
            Methods.managePs2dPs3dLayers();
            Application.SetSystemVariable("ORTHOMODE", CatalogPaletteControl.UserOrtho);
        }
        #endregion Insert block from catalog pallete

        #region for test Out PN
        [CommandMethod("OUT")]
        public void OUT()
        {
            // runPN is raised only around this one outPnMethod call, which places a fixed test
            // part rotated by -90.
            PartPlaceForm.runPN = true;
            outPN.outPnMethod("TEK", "NSAMF1FP", "TST", 0.0, 0.0, 0.0, -90.0, "", "", "", "", "", "");
            PartPlaceForm.runPN = false;
        }
        #endregion for test Out PN

        #region addSysVartAppEvent
        [CommandMethod("addSysVarAppEvent")]
        public void addSysVarAppEvent()
        {
            Methods.addSysVarAppEvent();
        }
        #endregion addSysVarAppEvent

        #region MERGE BLOCKS 
        [CommandMethod("MB")]
        public static void MergeBlocks()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            if (doc == null) return;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            // Each name is upper-cased, so the new block is stored in upper case. Each later
            // prompt is reached only if the previous name passed its check.
            PromptResult pr = ed.GetString("\nИмя первого блока: ");
            if (pr.Status != PromptStatus.OK) return;
            string name1 = pr.StringResult.ToUpper();
            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                if (bt.Has(name1))
                {
                    pr = ed.GetString("\nИмя второго блока: ");
                    if (pr.Status != PromptStatus.OK) return;
                    string name2 = pr.StringResult.ToUpper();
                    if (bt.Has(name2))
                    {
                        pr = ed.GetString("\nИмя нового блока: ");
                        if (pr.Status != PromptStatus.OK) return;
                        string name3 = pr.StringResult.ToUpper();
                        // An existing name for the new block is never overwritten; it only prints
                        // a message.
                        if (!bt.Has(name3))
                        {
                            ObjectIdCollection brefIds = new ObjectIdCollection();
                            BlockTableRecord btr1 = tr.GetObject(bt[name1], OpenMode.ForRead) as BlockTableRecord;
                            BlockTableRecord btr2 = tr.GetObject(bt[name2], OpenMode.ForRead) as BlockTableRecord;
                            // Every entity id from both definitions is collected into one
                            // collection to be cloned together.
                            var list1 = from ObjectId objId in btr1 select objId;
                            var list2 = from ObjectId objId in btr2 select objId;
                            brefIds.Add(list1.ToArray());
                            brefIds.Add(list2.ToArray());
                            // Создаём новый блок	
                            BlockTableRecord newBtr = new BlockTableRecord();
                            newBtr.Name = name3;
                            // The block table was opened for read, so it has to be upgraded before
                            // a record can be added.
                            bt.UpgradeOpen();
                            ObjectId newBtrId = bt.Add(newBtr);
                            tr.AddNewlyCreatedDBObject(newBtr, true);
                            IdMapping idMap = new IdMapping();
                            // Deep-cloning with the new record as owner copies the entities in
                            // their own block coordinates, so the two blocks' geometry overlays
                            // around the shared origin. The source definitions stay unchanged.
                            db.DeepCloneObjects(brefIds, newBtrId, idMap, false);
                            ed.WriteMessage("\nБлок \"{0}\" создан.", name3);
                        }
                        else
                        {
                            ed.WriteMessage("\nВ чертеже уже есть блок с именем \"{0}\".", name3);
                        }
                    }
                    else
                    {
                        ed.WriteMessage("\nБлок \"{0}\" не найден.", name2);
                    }
                }
                else
                {
                    ed.WriteMessage("\nБлок \"{0}\" не найден.", name1);
                }
                // The commit runs on every path that reaches here, including the not-found
                // messages. A cancelled prompt returns early and leaves the using block, which
                // discards the transaction; nothing has been changed by then.
                tr.Commit();
            }
        }
        #endregion

        #region COMBINE BLOCKS 
        [CommandMethod("CombineBlocks")]
        public void CombineBlocksHandler()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            if (doc == null) return;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            // With exact matching on, the prompt accepts only BlockReference entities, not derived
            // classes.
            PromptEntityOptions peo = new PromptEntityOptions("\nSelect first block: ");
            peo.SetRejectMessage("This not a block!");
            peo.AddAllowedClass(typeof(BlockReference), true);
            PromptEntityResult per1 = ed.GetEntity(peo);
            if (per1.Status != PromptStatus.OK) return;

            // The same options object is reused for the second pick, so only the prompt text
            // changes.
            peo.Message = "\nSelect second block: ";
            PromptEntityResult per2 = ed.GetEntity(peo);
            if (per2.Status != PromptStatus.OK) return;

            // Точка вставки обоих блоков
            PromptPointResult ppr1 = ed.GetPoint("\nSelect insertion point: ");
            if (ppr1.Status != PromptStatus.OK) return;
            // Picked points arrive in UCS and are converted to WCS here, to match the WCS
            // positions the exploded objects carry.
            Point3d basePt = ppr1.Value.TransformBy(ed.CurrentUserCoordinateSystem);

            // Точка вставки нового блока
            PromptPointResult ppr2 = ed.GetPoint("\nSelect insertion point for new block: ");
            if (ppr2.Status != PromptStatus.OK) return;
            Point3d insPt = ppr2.Value.TransformBy(ed.CurrentUserCoordinateSystem);

            PromptStringOptions pso = new PromptStringOptions("\nSet name for new block: ");
            pso.AllowSpaces = true;
            PromptResult pr;

            string newBlockName = "";

            // Repeats until a name passes symbol-name validation or the prompt is cancelled;
            // spaces are allowed in the name.
            do
            {
                pr = ed.GetString(pso);
                if (pr.Status != PromptStatus.OK) break;

                newBlockName = pr.StringResult;
                if (SymbolUtilityServices.ValidateCompatibleSymbolName(newBlockName, true, false, false) == ErrorStatus.OK)
                    break;

                ed.WriteMessage("\nWrong block name!");
            } while (pr.Status == PromptStatus.OK);

            // Cancelling while naming ends the command before any database change.
            if (pr.Status != PromptStatus.OK) return;

            // OpenCloseTransaction opens objects directly instead of through the transaction
            // manager. The block table is opened for write up front because a record is added to
            // it later.
            using (OpenCloseTransaction tr = new OpenCloseTransaction())
            {
                BlockTable bt = tr.GetObject(db.BlockTableId, OpenMode.ForWrite) as BlockTable;
                if (bt.Has(newBlockName))
                {
                    ed.WriteMessage("\nBlock already exit with this name!");

                    // An existing name ends the command with nothing changed; the commit only
                    // closes the objects opened so far.
                    tr.Commit(); return;
                }
                BlockReference br1 = tr.GetObject(per1.ObjectId, OpenMode.ForRead) as BlockReference;
                BlockReference br2 = tr.GetObject(per2.ObjectId, OpenMode.ForRead) as BlockReference;

                DBObjectCollection dbcCurrent = new DBObjectCollection();
                DBObjectCollection dbcNext = new DBObjectCollection();
                DBObjectCollection dbc = new DBObjectCollection();

                // Explode returns new objects that are not yet in the database, positioned as each
                // reference displays them, which is why they can be moved and appended below.
                br1.Explode(dbcCurrent);
                br2.Explode(dbcNext);

                // Tags from the first block win: an attribute definition from the second block is
                // dropped when the first already has that tag, while every other object from both
                // blocks is kept. Example: first has TAG1, second has TAG1 and TAG2, giving TAG1
                // from the first plus TAG2.
                List<string> attNameList = new List<string>();

                foreach (DBObject obj in dbcCurrent)
                {
                    AttributeDefinition attDef = obj as AttributeDefinition;
                    if (attDef != null)
                    {
                        attNameList.Add(attDef.Tag);
                    }
                    dbc.Add(obj);
                }

                foreach (DBObject obj in dbcNext)
                {
                    AttributeDefinition attDef = obj as AttributeDefinition;
                    if (attDef == null || !attNameList.Contains(attDef.Tag))
                    {
                        dbc.Add(obj);
                    }
                }


                BlockTableRecord btr = new BlockTableRecord();
                btr.Origin = Point3d.Origin;

                //Создадим новый блок и добавим каждый DBObject        	
                btr.Name = newBlockName;
                ObjectId tableRecordId = bt.Add(btr);
                tr.AddNewlyCreatedDBObject(btr, true);


                foreach (var dbObj in dbc)
                {
                    Entity entity = dbObj as Entity;
                    if (entity != null)
                    {
                        // Shifting by Origin minus basePt makes the chosen base point the block's
                        // origin. Example: with basePt (10,5,0), an entity at (12,5,0) lands at
                        // (2,0,0) inside the block. Only Entity objects are appended.
                        Matrix3d disp = Matrix3d.Displacement(Point3d.Origin - basePt);
                        entity.TransformBy(disp);
                        btr.AppendEntity(entity);
                        tr.AddNewlyCreatedDBObject(entity, true);
                    }
                }

                BlockTableRecord currentSpace =
                    (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                // The new reference is placed at insPt with default scale and rotation.
                BlockReference refBlock = new BlockReference(insPt, tableRecordId);

                currentSpace.AppendEntity(refBlock);
                tr.AddNewlyCreatedDBObject(refBlock, true);


                // Each non-constant attribute definition gets an AttributeReference on the new
                // reference, placed through that reference's block transform; constant ones are
                // shown from the definition alone.
                foreach (ObjectId id in btr)
                {
                    DBObject obj = tr.GetObject(id, OpenMode.ForRead);
                    if (obj is AttributeDefinition)
                    {
                        AttributeDefinition attDef = obj as AttributeDefinition;
                        if (!attDef.Constant)
                        {
                            using (AttributeReference attRef = new AttributeReference())
                            {
                                attRef.SetAttributeFromBlock(attDef, refBlock.BlockTransform);
                                refBlock.AttributeCollection.AppendAttribute(attRef);
                                tr.AddNewlyCreatedDBObject(attRef, true);
                            }
                        }
                    }
                }
                // Both source references are erased only after the new block and its reference
                // exist, all within the same commit.
                br1 = tr.GetObject(per1.ObjectId, OpenMode.ForWrite) as BlockReference;
                br1.Erase();
                tr.GetObject(per2.ObjectId, OpenMode.ForWrite).Erase();
                tr.Commit();
            }

        }
        #endregion

        #region INSERT BLOCK FROM DWG. TEST 

        [CommandMethod("InsertBlock")]
        public static void InsertBlockFromDWG()
        {
            // The source drawing comes from a fixed path; ReadDwgFile throws if that file cannot
            // be read.
            String drawingPath = @"C:\Users\designer\Desktop\_Testing Drawing\block test.dwg";
            Document doc = Application.DocumentManager.MdiActiveDocument;
            // The side database starts empty with no document attached and is disposed when the
            // using block ends.
            using (Database sourceDb = new Database(false, true))
            {
                // Чтение чертежа из внешнего файла
                sourceDb.ReadDwgFile(drawingPath, FileShare.ReadWrite, true, "");
                ObjectIdCollection blocksIds = new ObjectIdCollection();
                using (Transaction t = sourceDb.TransactionManager.StartTransaction())
                {
                    BlockTable bt = (BlockTable)t.GetObject(sourceDb.BlockTableId, OpenMode.ForRead);

                    // Only the definition named CombinedBlock is looked up; if the source lacks
                    // it, nothing is copied.
                    if (bt.Has("CombinedBlock"))
                    {
                        blocksIds.Add(bt["CombinedBlock"]);
                    }

                    t.Commit();
                }

                if (blocksIds.Count > 0)
                {
                    Database destDb = doc.Database;
                    IdMapping acIDMap = new IdMapping();
                    // Ignore leaves an existing definition of the same name in the current drawing
                    // untouched. Only the definition is copied; no reference is inserted.
                    sourceDb.WblockCloneObjects(blocksIds, destDb.BlockTableId, acIDMap,
                        DuplicateRecordCloning.Ignore, false);
                }
            }
        }

        #endregion INSERT BLOCK FROM DWG 

        #region DispID 
        [CommandMethod("DispID")]
        public void DispID()
        {
            Document acDoc = Application.DocumentManager.MdiActiveDocument;
            Editor acDocEd = Application.DocumentManager.MdiActiveDocument.Editor;
            Database acCurDb = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase;

            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = "Select block ";

            PromptSelectionResult psr = acDocEd.GetSelection(pso);

            if (PromptStatus.OK != psr.Status) { return; }

            // get the id of the first selected object
            ObjectId[] objID = psr.Value.GetObjectIds();
            // Only the first selected object is reported. Handle.Value is a long, so the handle
            // prints in decimal rather than in the hexadecimal form AutoCAD lists.
            string ObjIdStr = objID[0].Handle.Value.ToString();
            MessageBox.Show("Instance ID is:" + ObjIdStr);
        }
        #endregion

        #region Special Commands
        #region Display XData

        [CommandMethod("EQC")]
        public static void DisplyXData1()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                LoadXDataToPS.SelectXData();
            }
				

			// Static command, so a temporary Commands instance is created to reach the private
			// instance login method.
			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				Commands commands = new Commands();
                commands.pmAccess_Login();
            }
        }
        #endregion Display XData 

        #region 2D TO 3D 
        [CommandMethod("2DTO3D")]
        public static void Conv2DTo3D()
        {
            Application.GetSystemVariable("ORTHOMODE");

            if (psCommon.Methods.isValidAccessCode)
            {
                // the conversion flags are lowered however the conversion ended (cancelled or empty selection, Cancel, a cancelled point)
                try { Convert2DTo3D.Converting2DTo3D(); }
                finally { Convert2DTo3D.convert2DTO3D = Convert3DTo2D.convert3DTO2D = false; }

                // VPointNet and the layer update run whenever the conversion returns normally; an
                // exception still lowers the flags in finally, but then skips these calls.
                Convert2DTo3D.VPointNet();
                Methods.managePs2dPs3dLayers();
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
				Commands commands = new Commands();
                commands.pmAccess_Login();
            }
        }


        #endregion 2D TO 3D 

        #region 3D TO 2D 
        [CommandMethod("3DTO2D")]
        public static void Conv3DTo2D()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                try { Convert3DTo2D.Converting3DTo2D(); }
                finally { Convert2DTo3D.convert2DTO3D = Convert3DTo2D.convert3DTO2D = false; }

                // Same order as 2DTO3D: the flags are lowered first, then VPointNet runs only
                // after a normal return.
                Convert3DTo2D.VPointNet();
            }

			if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
			{
                Commands commands = new Commands();
				commands.pmAccess_Login();
			}
        }


        #endregion 3D TO 2D 

        #region DxD Window 
        [CommandMethod("DXD")]
        public static void DisplyXData()
        {
            // No access check; the data dialog is shown modally over the main window.
            DisplayXData dx = new DisplayXData();
            dx.StartPosition = FormStartPosition.CenterParent;
            Application.ShowModalDialog(Application.MainWindow.Handle, dx, true);
        }
        #endregion

        #region Get Company Name 
        [CommandMethod("GXD")]
        public static void GetXData()
        {
            prideRa.xData.GetXData();
        }
        #endregion Company Name 

        #region Set Company Name 
        [CommandMethod("SXD")]
        public static void SetXData()
        {
            // The entity is opened only for read and handed to SetXData inside this transaction;
            // the commit keeps whatever SetXData writes through it.
            PromptEntityResult per = Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("\nSelect entity: ");
            if (per.Status != PromptStatus.OK) return;
            using (Transaction tr = per.ObjectId.Database.TransactionManager.StartTransaction())
            {
                prideRa.xData.SetXData(tr.GetObject(per.ObjectId, OpenMode.ForRead));
                tr.Commit();
            }
        }
        #endregion Set Company Name

        #region deleteDxfs - deletes dxf files from the temp directory
        [CommandMethod("deleteDxfs")]
        public void deleteDxfs()
        {
            string tempPath = Path.GetTempPath();

            if (Common.valid.str(tempPath))
            {
                DirectoryInfo myDir = new DirectoryInfo(tempPath);
                // Only the top level of the temp folder is searched, not its subfolders.
                FileInfo[] filedxfs = myDir.GetFiles("*.dxf");
                if (filedxfs.Length > 0)
                {
                    for (int i = 0; i < filedxfs.Length; i++)
                    {
                        // An exception from File.Delete, for example on a file another program
                        // holds open, ends the command before any count is reported.
                        File.Delete(filedxfs[i].FullName);
                    }
                }

                // The folder is scanned again so the message reports what is actually left. An
                // invalid temp path string skips all of this without a message.
                filedxfs = myDir.GetFiles("*.dxf");
                if (filedxfs.Length == 0)
                {
                    aCommon.Methods.alert("Complete");
                }
                else
                {
                    aCommon.Methods.alert(string.Format("Unable to delete {0} files.", filedxfs.Length.ToString()));
                }
            }
        }
        #endregion deleteDxfs

        #region run minifrx specifications
        [CommandMethod("mfg")]  // command to lunch minifrx specification from command acad
        public void mfg_new()
        {

            // The palette is built and hidden first when it does not exist yet, because the
            // catalog manager is launched through its reader control.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                prideRa.CatalogPalette.CreateCatalogPalette();
               prideRa.CatalogPalette.psPaletteSet.Visible = false;
            }
            CatalogPaletteControl.catalogReaderControl1.LaunchCatalogManager();
        }
        #endregion

        #region gripOverruleToggle
        /// <summary>
        /// This method toggles the grip overrule on/off on demand when in command mode
        /// </summary>
        [CommandMethod("GOO")]
        public void GripOverruleOnOff()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;

            // The overruling flag records whether this overrule is registered, so each run flips
            // between adding and removing it for every Entity.
            if (GripVectorOverrule.overruling)
            {
                Overrule.RemoveOverrule(RXObject.GetClass(typeof(Entity)), GripVectorOverrule.theOverrule);
            }
            else
            {
                Overrule.AddOverrule(RXObject.GetClass(typeof(Entity)), GripVectorOverrule.theOverrule, true);
            }

            GripVectorOverrule.overruling = !GripVectorOverrule.overruling;
            // Overrule.Overruling is a single switch shared by all registered overrules, so this
            // line also turns the object and subentity overrules from OOO and SOO on or off.
            Overrule.Overruling = GripVectorOverrule.overruling;
            ed.WriteMessage("\nGrip overruling turned {0}.", GripVectorOverrule.overruling ? "on" : "off");

        }
        #endregion 

        /// <summary>
        ///  to manage 2d and 3d layers called from mainTools.cs appsysvarchaged()
        /// </summary>
        [CommandMethod("manage2d3dLayers")]
        public void manage2d3dLayers()
        {
            Methods.managePs2dPs3dLayers();
        }
        #endregion - preferences

        #region ComingSoon
        /// <summary>
        /// This method displays a message indicating the command will be available soon. Should be used for commands that
        /// are being developed.
        /// </summary>
        [CommandMethod("comingsoon")]
        public void comingSoon()
        {
            MessageBox.Show("This Command is temporary unavailable", "CI Library", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
        #endregion

        #region ObjectOverruleToggle
        /// <summary>
        /// This method toggles the object overrule on/off on demand when in command mode
        /// </summary>
        [CommandMethod("OOO")]
        public void ObjectOverruleOnOff()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;

            // Same toggle pattern as GOO, for the object overrule.
            if (TestObjectOverrule.overruling)
            {
                Overrule.RemoveOverrule(RXObject.GetClass(typeof(Entity)), TestObjectOverrule.theOverrule);
            }
            else
            {
                Overrule.AddOverrule(RXObject.GetClass(typeof(Entity)), TestObjectOverrule.theOverrule, true);
            }

            TestObjectOverrule.overruling = !TestObjectOverrule.overruling;
            // Sets the shared switch, so it also affects the grip and subentity overrules.
            Overrule.Overruling = TestObjectOverrule.overruling;
            ed.WriteMessage("\nGrip overruling turned {0}.", TestObjectOverrule.overruling ? "on" : "off");

        }
        #endregion - end objectOverruleToggle
        #region optionCopy
        [CommandMethod("optionCopy")]       // copy to copy option from user input 
        public void optionCopy()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                OptionCopy.optionCopyMethod();
            }

            if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
            {
                pmAccess_Login();
            }
        }


        #endregion optionCopy

        #region optionCopyClearRegistry
        /// <summary>
        /// This method clears PS placement registry keys and related information.  Used
        /// in the optionCopy tool.
        /// </summary>
        [CommandMethod("optionCopyClearRegistry")]
        public void optionCopyClearRegistry()
        {
            OptionCopy.clearRegistry();
        }
        #endregion - end optionCopyClearRegistry

        #region optionView
        /// <summary>
        /// UsePickSet lets the command work on objects that were already selected before it
        /// started.
        /// </summary>
        [CommandMethod("optionView", CommandFlags.UsePickSet)]
        public void optionView()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                OptionView.optionViewMethod();
            }

            if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
            {
                pmAccess_Login();
            }
        }
        #endregion optionView

        #region ppn - print part pn command to command line
        [CommandMethod("wsppn")]
        public void wsppn()
        {
            // Prints the part number only when the workspace check passes; otherwise the command
            // does nothing and shows no message.
            if (aCommon.Methods.isWorkSpace())
            {
                Ppn.ppnMethod();
            }
        }

        [CommandMethod("PPN")] 	        //print part pn command to command line
        public void PPN()
        {
            // Same routine with no workspace check.
            Ppn.ppnMethod();
        }
        #endregion ppn - print part pn command to command line

        #region ps2dTo3D
        [CommandMethod("ps2dTo3d")]
        public void ps2dTo3d()
        {
            Ps2dTo3d.ps2dTo3dMethod();
        }
        #endregion ps2dTo3D

        #region psAttributeModifier
        [CommandMethod("psAttributeModifier", CommandFlags.UsePickSet)]
        public void psAttributeModifier()
        {
            PsAttributeModifier.psAttributeModifierMethod();
        }
        #endregion psAttributeModifier

        #region psCopyRotate
        [CommandMethod("psCopyRotate")]
        public void psCopyRotate()
        {
            PsCopyRotate.PsCopyRotateMethod();
        }
        #endregion psCopyRotate

        #region psCursorInfoTurnOff
        [CommandMethod("psCursorInfoOff")]
        public void psCursorInfoOff()
        {
            // The off state is saved to the registry before the display is switched, so it
            // persists into later sessions.
            Common.Methods.saveLast(psCursorPartInfo.regFolder, "isItOn", "0");
            psCursorPartInfo.psCursorInfoOff();
            aCommon.Methods.pln("The part information will not be displayed.");
        }
        #endregion psCursorInfoTurnOff

        #region psCursorInfoTurnOn
        [CommandMethod("psCursorInfoOn")]
        public void psCursorInfoOn()
        {
            // The on state is saved to the registry first, matching psCursorInfoOff.
            Common.Methods.saveLast(psCursorPartInfo.regFolder, "isItOn", "1");
            psCursorPartInfo.psCursorInfoOn();
            aCommon.Methods.pln("The part information will now be displayed.");
        }
        #endregion psCursorInfoTurnOn

        #region psDemountableWall
        [CommandMethod("psDemountableWall")]
        public void psDemountableWall()
        {
            DemountableWall.DemountableWallMethod();
        }
        #endregion

        #region psDowngradeDwg
        [CommandMethod("psDowngradeDwg")]
        public void psDowngradeDwg()
        {
            PsDowngradeDwg.psDowngradeDwgMethod();
        }
        #endregion psDowngradeDwg

        #region psMakeTypical
        [CommandMethod("psMakeTypical")]
        public void psMakeTypical()
        {
            makeTypical.psMakeTypicalMethod(false);
        }
        #endregion psMAKETYPICAL of pln

        #region psmDxf
        [CommandMethod("psmDxf")]
        public void psmDxf()
        {
            psm.psmDxfMethod();
        }
        #endregion psmDxf
        #region psMoveRotate
        [CommandMethod("psMoveRotate")]
        public void psMoveRotate()
        {
            PsMoveRotate.PsMoveRotateMethod();
        }
        #endregion psMoveRotate

        #region psPreferences
        [CommandMethod("psPreferences")]	    // call preferences method from prideRaMethodes
        public void psPreferences()
        {
            psPreferencesMethod.psPreferences();
        }
        #endregion psPreferences

        #region psSolidToMesh
        [CommandMethod("psSolidToMesh")]
        public void psSolidToMesh()
        {
            PsSolidToMesh.psSolidToMeshMethod();
        }
        #endregion psMergeMesh

        #region psUnZipFiles
        [CommandMethod("psUnZipFiles")]
        public void psUnZipFiles()
        {
            PsUnZipFiles.psUnZipFilesMethod();
        }
        #endregion psUnZipFiles

        #region psUpgradeDwg
        [CommandMethod("psUpgradeDwg")]
        public void psUpgradeDwg()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                PsUpgradeDwg.psUpgradeDwgMethod();
            }

            if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
            {
                pmAccess_Login();
            }
        }
        #endregion psUpgradeDwg

        #region psZipFiles
        [CommandMethod("psZipFiles")]
        public void psZipFiles()
        {
            PsZipFiles.psZipFilesMethod();
        }
        #endregion psZipFiles

        #region removeSysVarAppEvent
        [CommandMethod("removeSysVarAppEvent")]
        public void removeSysVarAppEvent()
        {
            Methods.removeSysVarAppEvent();
        }
        #endregion removeSysVarAppEvent

        #region replaceBlock
        [CommandMethod("replaceBlock")]
        public void replaceBlock()
        {
            if (psCommon.Methods.isValidAccessCode)
            {
                ReplaceBlock.replaceBlockMethod();
            }

            if (!MyPlugin.isAuthorized) // if transer sucessfull autostart will disables this check
            {
                Commands commands = new Commands();
                commands.pmAccess_Login();
            }
        }
        #endregion replaceBlock

        #region SetBlkAttributes
        [CommandMethod("SetBlkAttributes")]
        public void SetBlkAttributes()
        {

            // Get the current document and database
            if ((acActiveDoc != Application.DocumentManager.MdiActiveDocument))
            {
                // The globals are refreshed only when a different document has become active; the
                // first run after load uses those captured in Initialize.
                initializeGlobals();
            }

            // Ask the user to select a block
            PromptEntityOptions peo = new PromptEntityOptions("\nSelect a block reference:");
            peo.SetRejectMessage("\nInvalid selection...");
            peo.AddAllowedClass(typeof(BlockReference), true);
            PromptEntityResult per = acDocEd.GetEntity(peo);
            if (per.Status != PromptStatus.OK)
                return;

            // Start a transaction
            using (Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
            {
                // Open the selected object for write
                BlockReference acBlk;
                // The entity prompt only accepts BlockReference, so this cast yields the selected
                // block reference.
                acBlk = acTrans.GetObject(per.ObjectId, OpenMode.ForWrite) as BlockReference;

                // Check the block name, to see whether it's
                // a block with attributes
                acDocEd.WriteMessage("\n - Instance of block: " + acBlk.Name + " on Layer: " + acBlk.Layer);

                // If the block has attributes...
                // Make sure there is at least one
                if (acBlk.AttributeCollection.Count != 0)
                {
                    // Loop through and modify each
                    foreach (ObjectId brefId in acBlk.AttributeCollection)
                    {
                        AttributeReference acAtt;
                        acAtt = acTrans.GetObject(brefId, OpenMode.ForWrite) as AttributeReference;

                        // Every run doubles each attribute's height again. Example: 2.5 becomes
                        // 5.0, then 10.0 on a second run.
                        acAtt.Height = 2.0 * acAtt.Height;

                    }
                }

                acTrans.Commit();

            }
        }
        #endregion

        #region SOO
        /// <summary>
        /// This method toggles the subentity overrule on/off on demand when in command mode
        /// </summary>
        [CommandMethod("SOO")]
        public void SubentityOverruleOnOff()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;

            if (TestSubentityOverrule.overruling)
            {
                // Same toggle pattern as GOO, for the subentity overrule, sharing the same global
                // switch.
                Overrule.RemoveOverrule(RXObject.GetClass(typeof(Entity)), TestSubentityOverrule.theOverrule);
            }
            else
            {
                Overrule.AddOverrule(RXObject.GetClass(typeof(Entity)), TestSubentityOverrule.theOverrule, true);
            }

            TestSubentityOverrule.overruling = !TestSubentityOverrule.overruling;
            Overrule.Overruling = TestSubentityOverrule.overruling;
            ed.WriteMessage("\nGrip overruling turned {0}.", TestSubentityOverrule.overruling ? "on" : "off");
        }
        #endregion - end subentityOverruleToggle
        #region tagBySelection
        [CommandMethod("tagBySelection")]
        public void tagBySelection()
        {
            TagBySelection.tagBySelectionMethod();
        }
        #endregion tagBySelection

        #region testGetDxf
        [CommandMethod("testGetDxf")]
        public void testGetDxf()
        {
            aCommon.Timer.startTimer();
            string[] sa = { "KWRR24243648L_3D.dxf" };
            aCommon.Timer.stopTimer();
        }
        #endregion testGetDxf

        #region testTGinsert
        [CommandMethod("testTGinsert")]
        public void testTGinsert()
        {
            TestTGinsert.testTGinsertMethod();
        }
        #endregion testTGinsert

        #region testLinesWithin
        [CommandMethod("testLinesWithin")]		// test to check if lines in 2 dif plans are within each others vertexes - used for verticality
        public void testLinesWithin()
        {
            Methods.areLinesWithinEachOthersEndpointsMethod();
        }
        #endregion

        #region thruView
        [CommandMethod("thruView")]
        public static void thruViewGlass()
        {
            ThruView.thruViewMethod();	
        }
        #endregion thruView

        #region thruView-Restore
        [CommandMethod("thruView-Restore")]
        public static void thruViewGlassRestore()
        {
            ThruView.thruViewRestoreMethod();
        }
        #endregion thruView-Restore

        #region turnOffDevComments
        [CommandMethod("turnOffDevComments")]
        public void turnOffDevComments()
        {
            // Only the stored registry value changes; the dev field keeps its value until the
            // assembly loads again.
            psCommon.registry.pmDebugMessagesValueSetOff();
        }
        #endregion turnOffDevComments

        #region turnOnDevComments
        [CommandMethod("turnOnDevComments")]
        public void turnOnDevComments()
        {
            psCommon.registry.pmDebugMessagesValueSetOn();
        }
        #endregion turnOnDevComments

        #region updateTypePaths
        [CommandMethod("updateTypePaths")]
        public void updateTypePaths()
        {
            UpdateTypePaths.updateTypePathsMethod();
        }
        #endregion

        #region uText
        [CommandMethod("uText")]	        //list all available styles of text for AutoCAD v.2012
        public void uText()
        {
            UText.uTextMethod();
        }
        #endregion uText listing

        #region Numeric Increment Settings Window
        [CommandMethod("NumInc")]
        public void numInc()
        {
            NumIncrement.ShowNumInc();
        }
        #endregion
        /// <summary>
        /// Moves a selected block up in the Z direction by a user - specified distance.
        /// </summary>
        /// <returns>Void</returns>
        [CommandMethod("CHANGEZ")]
        public void MoveBlockUpZMethod()
        {
            // Get the current document and editor
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            // Any exception from the prompts or the transaction is caught and printed on the
            // command line instead of ending the command abruptly.
            try
            {
                // Prompt the user to select a block
                PromptEntityOptions options = new PromptEntityOptions("\nSelect a block to move up in Z direction: ");
                options.SetRejectMessage("\nSelected entity is not a block.");
                options.AddAllowedClass(typeof(BlockReference), true);

                PromptEntityResult result = ed.GetEntity(options);

                if (result.Status != PromptStatus.OK)
                    return;

                // Get the selected block's ObjectId
                ObjectId selectedBlockId = result.ObjectId;

                // Prompt the user to enter the distance to move the block up in Z direction
                PromptDistanceOptions distanceOptions = new PromptDistanceOptions("\nEnter the distance to move the block in Z direction: ");
                // Negative distances are refused, so the block can only move up or stay where it
                // is; zero leaves it unchanged.
                distanceOptions.AllowNegative = false;
                PromptDoubleResult distanceResult = ed.GetDistance(distanceOptions);

                if (distanceResult.Status != PromptStatus.OK)
                    return;

                double moveDistance = distanceResult.Value;

                // Start a transaction
                using (Autodesk.AutoCAD.DatabaseServices.Transaction tr = db.TransactionManager.StartTransaction())
                {
                    // Open the selected block for editing
                    BlockReference blockRef = tr.GetObject(selectedBlockId, OpenMode.ForWrite) as BlockReference;

                    if (blockRef != null)
                    {
                        // Move the block up in Z direction by the specified distance
                        Point3d currentPosition = blockRef.Position;
                        // Only the Z value of the WCS insertion point changes. Example: a block at
                        // (4,7,10) moved by 5 ends at (4,7,15).
                        Point3d newPosition = new Point3d(currentPosition.X, currentPosition.Y, currentPosition.Z + moveDistance);
                        blockRef.Position = newPosition;
                    }

                    // Commit the transaction
                    tr.Commit();
                }

                // Refresh AutoCAD
                ed.Regen();
            }
            catch (System.Exception ex)
            {
                ed.WriteMessage("\nError: " + ex.Message);
            }
        }

        [CommandMethod("SETSCALE")]
        public void SetScaleMethod()
            {
                // Any exception from building or showing the form is reported in a message box
                // instead of reaching AutoCAD.
                try
                {
                    frmSetScale frm = new frmSetScale();
                    frm.ShowDialog();
                }
                catch (System.Exception f)
                {
                    MessageBox.Show("Error: " + f.Message);
                }
            }

		[CommandMethod("PSCHGTXT")]
		public void ChangeAllTextSize()
		{
			// Same pattern as SETSCALE: a failure from resizing the text is shown in a message
			// box.
			try
			{
				ChangeTextSize.All();
			}
			catch (System.Exception f)
			{
				MessageBox.Show("Error: " + f.Message);
			}
		}

        #region loading commands on initialization to autoCAD
        /// <summary>
        /// AutoCAD creates this class when the assembly loads, calls Initialize once, and calls
        /// Terminate when unloading; both calls are forwarded to one MyPlugin instance.
        /// </summary>
        public class prideRaPrintCommands : IExtensionApplication
        {
            private static readonly IExtensionApplication myPlugin = new MyPlugin();

            public void Initialize()
            {
                // MyPlugin is initialized before the command listing, the globals and the event
                // hook.
                myPlugin.Initialize();

                // Get a list of all the commands in this DLL
                object[] attbs = Assembly.GetExecutingAssembly().GetCustomAttributes(typeof(DebuggableAttribute), false);
                // The listing runs only when the assembly was built with the JIT optimizer
                // disabled, as in a debug build.
                if (attbs.Length > 0 && attbs[0] is DebuggableAttribute && (attbs[0] as DebuggableAttribute).IsJITOptimizerDisabled)
                {
                    // Only public instance methods declared in Commands are listed, so static
                    // commands such as InsBlk or MB do not appear, and method names are shown
                    // rather than command names.
                    MethodInfo[] minfos = typeof(Commands).GetMethods(BindingFlags.DeclaredOnly | BindingFlags.Instance | BindingFlags.Public);
                    string[] cmdNames = new string[minfos.Length];
                    for (int i = 0; i < minfos.Length; i++)
                    {
                        string str = minfos[i].Name;
                        // Array.IndexOf returns the first matching slot, and later slots are still
                        // null. A match before i therefore means an earlier method had the same
                        // upper-cased name, as with overloads or names that differ only by case.
                        cmdNames[i] = str.ToUpper();
                        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n\t{0}", str);

                        // List duplicates
                        if (Array.IndexOf(cmdNames, str.ToUpper()) != i)
                        {
                            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\tDUPLICATE!");
                        }
                    }
                }

                #region Initialize globals
                // Initialize runs once when the assembly loads. The globals are captured from the
                // document active at that moment and are refreshed when the active document changes.
                if (Commands.acActiveDoc == null)
                    Commands.initializeGlobals();
                #endregion

                // From here on, every system-variable change in the session is passed to
                // Methods.appSysVarChanged.
                Application.SystemVariableChanged += new SystemVariableChangedEventHandler(Methods.appSysVarChanged);
            }

            public void Terminate() { myPlugin.Terminate(); }
        }
        #endregion loading commands on initialization to autoCAD
	}

}
