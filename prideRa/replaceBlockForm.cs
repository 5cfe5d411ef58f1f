/*
 * Runs an AutoCAD dialog that pairs a block reference to replace with a replacement block and
 * hands the pair to the static ReplaceBlock class. Load reads the saved tab and selection choices,
 * takes a snapshot of the model-space symbols, clears every candidate and hides the replace-with
 * panel until a block is picked or one-to-many mode is entered. Each replacement source keeps its
 * own candidate field: catalog reader, a pick in this drawing, the this-drawing list and a
 * different drawing. updateSelection copies the candidate for the active tab and radio into
 * psReplaceWith, and updateApplyButton then enables the Apply buttons when a valid pair exists.
 * Apply sets ReplaceBlock.selectAll and calls saveLast, which copies the pair, saves the choices
 * and closes with OK. State is shared through statics on this form, on ReplaceBlock, on insertPn
 * and on CatalogPaletteControl, so values from one use of the form can carry over to the next.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;

using psAcCommon;
using Exception = System.Exception;
using ValueType = System.ValueType;

using ObjectId = Autodesk.AutoCAD.DatabaseServices.ObjectId;
using Autodesk.AutoCAD.EditorInput;
using Common;
using dordeLin;
using prideRa;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Autodesk.AutoCAD.Geometry;
using Environment = System.Environment;
using FormWindowState = System.Windows.Forms.FormWindowState;
using Path = System.IO.Path;
using ToolTip = System.Windows.Forms.ToolTip;
using Autodesk.AutoCAD.Windows;

namespace prideRa
{
    /// <summary>
    /// Dialog that pairs a block to replace (psSelected) with a replacement (psReplaceWith). On
    /// Apply, saveLast copies both into ReplaceBlock statics and closes with DialogResult.OK, so
    /// the caller reads the outcome from ReplaceBlock rather than from the form.
    /// </summary>
    public class replaceBlockForm : System.Windows.Forms.Form
    {
        #region Private Fields

        /// <summary>
        /// Read from application settings when the form is constructed. Load uses it as both the
        /// btnSelect tooltip and the txtbxStep1 text.
        /// </summary>
        private string step1 = prideRa.Properties.Settings.Default.sReplacBlockStep1;
        /// <summary>
        /// Load passes this through Common.Strings.replaceNth before it becomes the btnThisSelect
        /// tooltip and the txtbxStep2 text.
        /// </summary>
        private string step2 = prideRa.Properties.Settings.Default.sReplaceBockStep2;
        /// <summary>
        /// Part numbers of the other symbols in the drawing, built by btnSelect_Click. It excludes
        /// entries that match the picked part number and entries with no part number. It stays null
        /// until the first pick, and updateSelection checks for that before it refills the list
        /// box.
        /// </summary>
        private string[] thisAllBlockReferencesNames;
        /// <summary>
        /// Snapshot taken in Load from getOneOfEachPsInModelSpace_2. btnSelect_Click builds its
        /// name list from it, and lstbxThis_SelectedIndexChanged looks names up in it.
        /// </summary>
        private psSymbol[] thisAllProjectSymbols;
        private psSymbol[] differentAllProjectSymbols;
        /// <summary>
        /// The block to replace. Only btnSelect_Click sets it, and clearStartUp nulls it. While it
        /// is null, shouldApplyBeEnabled accepts a replacement on its own.
        /// </summary>
        private psSymbol psSelected;
        /// <summary>
        /// The replacement that saveLast hands over. It always points at the candidate of whichever
        /// source set it last, so switching source swaps it without copying any data.
        /// </summary>
        private psSymbol psReplaceWith;
        /// <summary>
        /// The candidates from this point on are kept per source, so updateSelection can restore
        /// them when the user returns to a tab or radio. This one holds the block picked in the
        /// drawing with btnThisSelect.
        /// </summary>
        private psSymbol psThisSelected;
        /// <summary>
        /// Candidate chosen from lstbxThis, set in lstbxThis_SelectedIndexChanged.
        /// </summary>
        private psSymbol psThisListbox;
        /// <summary>
        /// Candidate for the different-drawing tab. In this class it is only nulled by clearStartUp
        /// and read by updateSelection.
        /// </summary>
        private psSymbol psDifferent;
        /// <summary>
        /// Candidate from a catalog insert, set by runCatalogTab when the hidden insert resolves to
        /// a symbol.
        /// </summary>
        private psSymbol psCatalogReader;
        /// <summary>
        /// Static, so its value carries over to later instances of the form. This class only ever
        /// sets it to true, and once set, updatePanels and updateApplyButton take their one-to-many
        /// branches.
        /// </summary>
        public static bool blnReplaceBlocksWasClicked;
        /// <summary>
        /// True only while btnSelect_Click runs the catalog lookup for the picked block.
        /// </summary>
        public static bool runReplaceBlock;

        /// <summary>
        /// Holds "catalogReader", "this" or "different", and is persisted under the same key by
        /// saveLast.
        /// </summary>
        private string lastTabUsed;
        /// <summary>
        /// Either "reader" or "enter". updateSelection writes it, didAnythingChange compares
        /// against it, and saveLast persists it as crSelectionMethod.
        /// </summary>
        private string lastCRSelectionMethod;
        /// <summary>
        /// Either "pick" or "list". It is written by updateSelection and btnThisSelect_Click, and
        /// persisted as thisSelectionMethod.
        /// </summary>
        private string lastThisSelectionMethod;
        /// <summary>
        /// Kept as a string because it is read and written through readLast/saveLast; only set from
        /// a list box pick with an index of 0 or more.
        /// </summary>
        private string lastThisListboxSelectionIndex;
        /// <summary>
        /// Id that insertPn.insertPnMethod returns for the hidden catalog insert. A null id means
        /// no insert was made. clearStartUp resets it.
        /// </summary>
        private ObjectId replaceWithId;
        /// <summary>
        /// These four arrays start with four empty slots, and Load replaces them through
        /// fillLabels. updatePanels calls Show or Hide on every entry, so it depends on Load having
        /// run first.
        /// </summary>
        private System.Windows.Forms.Label[] selectLabels = new Label[4];
        private System.Windows.Forms.Label[] selectLabelsValues = new Label[4];
        private System.Windows.Forms.Label[] withLabels = new Label[4];
        private System.Windows.Forms.Label[] withLabelsValues = new Label[4];

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label lblSelectedEnterpriseValue;
        private System.Windows.Forms.Label lblSelectedDescriptionValue;
        private System.Windows.Forms.Label lblSelectedEnterprise;
        private System.Windows.Forms.Label lblSelectedDescription;
        private System.Windows.Forms.Label lblSelectedcatalogName;
        private System.Windows.Forms.Label lblSelectedcatalogNameValue;
        private System.Windows.Forms.Label lblSelectedPartNumber;
        private System.Windows.Forms.Button btnApplyAll;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnSelect;
        private System.Windows.Forms.PictureBox pctBxSelectedPreview;
        private System.Windows.Forms.OpenFileDialog openFileDialog;
        private System.Windows.Forms.TextBox txtbxStep1;
        private System.Windows.Forms.GroupBox grpBxToBeReplaced;
        private System.Windows.Forms.GroupBox grpBxReplaceWith;
        private System.Windows.Forms.PictureBox pctBxReplaceWithPreview;
        private System.Windows.Forms.Label lblReplaceWithPartNumberValue;
        private System.Windows.Forms.Label lblReplaceWithPartNumber;
        private System.Windows.Forms.Label lblReplaceWithEnterprise;
        private System.Windows.Forms.Label lblReplaceWithDescriptionValue;
        private System.Windows.Forms.Label lblReplaceWithCatalogNameValue;
        private System.Windows.Forms.Label lblReplaceWithDescription;
        private System.Windows.Forms.Label lblReplaceWithcatalogName;
        private System.Windows.Forms.Label lblReplaceWithEnterpriseValue;
        private System.Windows.Forms.Button btnApplySelected;
        private System.Windows.Forms.GroupBox grpBxSelectedReplaceWith;
        public System.Windows.Forms.TabControl tbCntrl;
        private System.Windows.Forms.TabPage tabFromThisDwg;
        private System.Windows.Forms.Label lblSelectionOptions;
        private System.Windows.Forms.Panel pnlThis;
        private System.Windows.Forms.Label lblThisBlockName;
        private System.Windows.Forms.TextBox txtbxStep2;
        private System.Windows.Forms.RadioButton rdBtnThisBlockList;
        private System.Windows.Forms.Button btnThisSelect;
        private System.Windows.Forms.RadioButton rdBtnThisSelect;
        private System.Windows.Forms.ListBox lstbxThis;
        private System.Windows.Forms.Button btnCatalogReader;
        private System.Windows.Forms.TabPage tabCatalogReader;
        private System.Windows.Forms.ComboBox cmboxPartNumber;
        private System.Windows.Forms.RadioButton rdBtnCREnter;
        private System.Windows.Forms.RadioButton rdBtnCR;
        private System.Windows.Forms.Button btnSearch;
        private System.Windows.Forms.Button btnSetEnterprise;
        public System.Windows.Forms.TextBox txtbxSelectedPartNumberValue;
        public System.Windows.Forms.Label lblSelectedPartNumberValue;
        private System.Windows.Forms.Button btnReplaceBlocks;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.TextBox textBox1;
        private System.Windows.Forms.Label lblBlockNameWithOutAttr;
        private System.Windows.Forms.Label lblBlockName;

        #endregion Private Fields

        #region Public Constructors

        /// <summary>
        /// Only builds the controls. All working state is set by the Load handler when the form is
        /// first shown.
        /// </summary>
        public replaceBlockForm()
        {
            InitializeComponent();
        }

        #endregion Public Constructors

        #region Public Methods

        /// <summary>
        /// One-to-many entry. The flag is set before Show and updatePanels so the replace-with
        /// panel opens without a block to replace. updateApplyButton then leaves Apply to All off
        /// in this mode.
        /// </summary>
        public void btnReplaceBlocks_Click(object sender, System.EventArgs e)
        {
            Database curDb = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database;
            // The form stays hidden while tabs and radios are restored, and is shown again only
            // after the mode flag is set.
            this.Hide();

            // Restores the tab saved under lastTabUsed. An empty or unknown value leaves the
            // current tab selected. A changed index raises tbCntrl_Selected, which records the tab
            // and may call updateSelection.
            if (Common.valid.str(lastTabUsed) && lastTabUsed == "catalogReader")
            {
                tbCntrl.SelectedIndex = 0; //catalog reader
            }
            else if (Common.valid.str(lastTabUsed) && lastTabUsed == "this")
            {
                tbCntrl.SelectedIndex = 1; //this drawing
            }
            else if (Common.valid.str(lastTabUsed) && lastTabUsed == "different")
            {
                tbCntrl.SelectedIndex = 2; //drawing picker
            }
            // Setting the radio buttons here fires their CheckedChanged handlers, which can call
            // updateSelection before the explicit call below.
            loadPreviousSavedValues();
            // Copies the restored source's candidate, if any, into psReplaceWith.
            updateSelection();

            blnReplaceBlocksWasClicked = true;
            Show();
            updatePanels();
            updateApplyButton();

            // These run after updateApplyButton, which has just enabled Apply to Selected in
            // one-to-many mode. Apply to Selected is therefore off until a later updateApplyButton
            // call, such as one made after a replacement is chosen, turns it back on.
            btnReplaceBlocks.Enabled = false;
            btnSelect.Enabled = false;
            btnApplySelected.Enabled = false;
        }

        #endregion Public Methods

        #region Private Methods

        /// <summary>
        /// selectAll must be set before saveLast, which closes the form.
        /// </summary>
        private void btnApplyAll_Click(object sender, System.EventArgs e)
        {
            ReplaceBlock.selectAll = true;
            saveLast();
            // saveLast has already called Close. This line still runs because Close returns to the
            // handler, and the caller sees the flag once the dialog has ended.
            ReplaceBlock.replacedBlock = true;
        }

        private void btnApplySelected_Click(object sender, System.EventArgs e)
        {
            // Same path as Apply to All, except the caller is told to act only on the selection.
            ReplaceBlock.selectAll = false;
            saveLast();
            ReplaceBlock.replacedBlock = true;
        }

        /// <summary>
        /// Closing happens through the button's DialogResult of Cancel. saveLast never runs on this
        /// path, so no selection is handed to ReplaceBlock.
        /// </summary>
        private void btnCancel_Click(object sender, System.EventArgs e)
        {
            // ReplaceBlock handles cleanup of the catalog inserts. runCatalogTab records each one
            // in ReplaceBlock.idsToEraseWhenDone.
            ReplaceBlock.removeCatalogInsertedIds();
        }

        /// <summary>
        /// ShowModalDialog blocks until the catalog form closes. Its result comes back only through
        /// the static CatalogPaletteControl.mfgInfoReturned and blockData.
        /// </summary>
        private void btnCatalogReader_Click(object sender, System.EventArgs e)
        {
            // A new catalog form is made on every click.
            CPATForm cpatForm = new CPATForm();
            cpatForm.StartPosition = FormStartPosition.CenterParent;

            // After the dialog closes, a result counts only when mfgInfoReturned is set and both
            // its 2D and 3D drawing names are non-empty. Otherwise the replace-with labels and
            // preview are cleared.
            Autodesk.AutoCAD.ApplicationServices.
                Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.
                MainWindow.Handle, cpatForm, false);

            //assign insertPn values
            if (CatalogPaletteControl.mfgInfoReturned != null &&
                !string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.PartInformation.Drawing2D) &&
                !string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.PartInformation.Drawing3D))
            {
                // blockData slots as used here: 0 enterprise catalog, 1 part number, 4 catalog
                // code, 5 options.
                insertPn.fPartNum = CatalogPaletteControl.blockData[1];
                insertPn.fCatalogCode = CatalogPaletteControl.blockData[4];
                insertPn.fOptions = CatalogPaletteControl.blockData[5];
                insertPn.fEnterpriseCatalog = CatalogPaletteControl.blockData[0];
                // insertPn settings are shared state that outlasts this call. The block is
                // inserted without user placement or rotation, and hidden, so it can serve only as
                // the replacement definition.
                insertPn.skipInserting = true;
                insertPn.skipRotating = true;
                // Rotation is forced to zero because skipRotating prevents the user from setting
                // it.
                insertPn.rotationAngle = 0.0;

                insertPn.repeat = false;
                insertPn.crossRefValues = null;
                insertPn.hideBlock = true;

                // A null id means the insert failed, and the replace-with side is cleared below.
                replaceWithId = insertPn.insertPnMethod(false);

                // On success, runCatalogTab resolves the id to a symbol, records it for later
                // erasing and makes it the replacement. If runCatalogTab cannot resolve a usable
                // symbol, psReplaceWith keeps its previous value.
                if (replaceWithId.IsNull == false)
                {
                    runCatalogTab();
                    // hideBlock is reset on every path so later insertPn uses are not hidden.
                    insertPn.hideBlock = false;
                    updateApplyButton();
                }
                else
                {
                    // Only the display is cleared. psCatalogReader and psReplaceWith keep any
                    // earlier value, and shouldApplyBeEnabled still sees it.
                    clearReplaceWith();
                    pctBxReplaceWithPreview.Image = null;

                    insertPn.hideBlock = false;
                    updateApplyButton();
                }
            }
            else
            {
                // Reached when the catalog dialog returned nothing, or returned a part without
                // both drawing names.
                clearReplaceWith();
                pctBxReplaceWithPreview.Image = null;

                insertPn.hideBlock = false;
                updateApplyButton();
            }
        }

        /// <summary>
        /// Searches by the typed part number alone, with empty enterprise and catalog codes.
        /// </summary>
        private void btnSearch_Click(object sender, System.EventArgs e)
        {
            //start cpat using search button
            //run search method
            CPATForm cpatForm = new CPATForm();
            // The catalog form is needed only for its reader control, which the search below
            // reaches through the static CPATForm.catalogReaderControl1.
            cpatForm.StartPosition = FormStartPosition.CenterParent;

            Autodesk.AutoCAD.ApplicationServices.
                Application.ShowModelessDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.
                MainWindow.Handle, cpatForm, false);

            // Shown modelessly and then hidden, so the search below runs through
            // CPATForm.catalogReaderControl1 without the catalog window staying on screen.
            cpatForm.Visible = false;

            // The lookup key is the combo box text alone. Code and catalog code are blanked so the
            // search is not narrowed by them.
            EnterpriseManagerControl.v8.ManufactureInformation mfgInfo = new EnterpriseManagerControl.v8.ManufactureInformation();
            mfgInfo.Code = "";
            mfgInfo.CatalogInfo.Code = "";
            mfgInfo.PartInformation.Name = cmboxPartNumber.Text.ToString();
            // On a failed search, insertPn and every candidate are left untouched.
            if (CPATForm.catalogReaderControl1.SearchForParts(mfgInfo, true) == false)
            {
                System.Windows.Forms.MessageBox.Show("Part is not found");
                return;
            }

            // Unlike the reader button, this path does not require the 2D and 3D drawing names.
            if (CatalogPaletteControl.mfgInfoReturned != null)
            {
                // Unlike the reader button, fEnterpriseCatalog and rotationAngle are not set here,
                // so insertPn keeps its earlier values for them.
                insertPn.fPartNum = CatalogPaletteControl.blockData[1];
                insertPn.fCatalogCode = CatalogPaletteControl.blockData[4];
                insertPn.fOptions = CatalogPaletteControl.blockData[5];
                insertPn.skipInserting = true;
                insertPn.skipRotating = true;

                insertPn.repeat = false;
                insertPn.crossRefValues = null;
                insertPn.hideBlock = true;

                replaceWithId = insertPn.insertPnMethod(false);
                // hideBlock is turned off straight after the insert, before the id is checked, so
                // both outcomes leave it reset.
                insertPn.hideBlock = false;

                if (replaceWithId.IsNull == false)
                {
                    // When runCatalogTab accepts the symbol it also refreshes the Apply buttons,
                    // so this branch makes no updateApplyButton call of its own.
                    runCatalogTab();

                    // Reloaded after a successful insert so the combo box list is refreshed.
                    Methods.loadPartNumbers(cmboxPartNumber);
                }
                else
                {
                    // A null id clears only the labels and preview. The earlier candidates stay as
                    // they were.
                    clearReplaceWith();
                    pctBxReplaceWithPreview.Image = null;

                    updateApplyButton();
                }
            }
            else
            {
                clearReplaceWith();
                pctBxReplaceWithPreview.Image = null;

                updateApplyButton();
            }
        }

        /// <summary>
        /// The form is hidden so the user can pick in the drawing. thisAllProjectSymbols must
        /// already be filled by replaceBlockForm_Load.
        /// </summary>
        private void btnSelect_Click(object sender, System.EventArgs e)
        {
            // The database is passed to updatePictureBox for the preview of the block to replace.
            Database curDb = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.
        MdiActiveDocument.Database;
            // Hidden so the user can pick in the drawing window. The form is shown again at the
            // end of the method or by updatePanelForBlockWithuoutAttr.
            this.Hide();

            // Returns a symbol for the picked block. A null result, a null id or a missing block
            // name is treated as no usable pick.
            psSymbol selectedPs = getPsSymbolMethods.selectPsSymbol(promptMessage: "Select block to replace: ");
            if (selectedPs != null && selectedPs.id != ObjectId.Null && Common.valid.str(selectedPs.blockName))
            {
                psSelected = selectedPs;
                // The array starts one shorter than the symbol list to leave out the entry whose
                // part number matches the pick. Each other entry with no part number shrinks it by
                // one more. Example: 5 symbols, 1 matching and 1 blank, gives 5-1=4 slots, shrunk
                // to 3 and filled by 3 names.
                thisAllBlockReferencesNames = new string[thisAllProjectSymbols.Count() - 1];
                // Next free slot in thisAllBlockReferencesNames. It grows only when a name is
                // written.
                int count = 0;
                for (int i = 0; i < thisAllProjectSymbols.Count(); i++)
                {
                    // Entries that share the picked part number are skipped without changing the
                    // array size.
                    if (psSelected.partNumber != thisAllProjectSymbols[i].partNumber)
                    {
                        if (!string.IsNullOrEmpty(thisAllProjectSymbols[i].partNumber))
                        {
                            thisAllBlockReferencesNames[count] = thisAllProjectSymbols[i].partNumber;
                            count++;
                        }
                        else
                        {
                            // Array.Resize allocates a new array one shorter and copies the kept
                            // slots into it.
                            Array.Resize(ref thisAllBlockReferencesNames, thisAllBlockReferencesNames.Length - 1);
                        }
                    }
                }
                // The list box is rebuilt from the new names, so a different pick changes the list
                // offered on the this-drawing tab.
                lstbxThis.Items.Clear();
                lstbxThis.Items.AddRange(thisAllBlockReferencesNames);
                // Uses the cached preview icon first, or else the block definition's preview.
                updatePictureBox(curDb, pctBxSelectedPreview, psSelected);

                // The catalog lookup runs only for blocks that have a part number. Otherwise
                // clearSelected empties the panel.
                if (Common.valid.str(selectedPs.partNumber))
                {
                    // The palette is created on demand only to get its reader control, and is kept
                    // invisible.
                    if (CatalogPaletteControl.catalogReaderControl1 == null)
                    {
                        CatalogPalette.CreateCatalogPalette();
                        CatalogPalette.psPaletteSet.Visible = false;
                    }
                    //fill cpat with values
                    runReplaceBlock = true;

                    // Reused below as the request for GetPartInformation.
                    EnterpriseManagerControl.v8.ManufactureInformation mfgInfo = new EnterpriseManagerControl.v8.ManufactureInformation();
                    mfgInfo.Code = "";
                    // The lookup is keyed on the block's catalog code and part number. Every other
                    // field is blanked.
                    mfgInfo.CatalogInfo.Code = selectedPs.catalogCode;
                    mfgInfo.CatalogInfo.Name = "";
                    mfgInfo.CatalogInfo.Version = "";

                    mfgInfo.PartInformation.ID = 0;
                    mfgInfo.PartInformation.Name = selectedPs.partNumber;
                    mfgInfo.PartInformation.Description = "";

                    // The result is read back from the static
                    // CatalogPaletteControl.mfgInfoReturned, which labelReplaceWith also reads
                    // later.
                    CatalogPaletteControl.catalogReaderControl1.GetPartInformation(mfgInfo);

                    // Labels are overwritten only by non-empty results, so otherwise the previous
                    // text stays.
                    if (!string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.Name.ToString()))
                    {
                        lblSelectedEnterpriseValue.Text = CatalogPaletteControl.mfgInfoReturned.Name.ToString();
                    }
                    if (!string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.PartInformation.Description.ToString()))
                    {
                        lblSelectedDescriptionValue.Text = CatalogPaletteControl.mfgInfoReturned.PartInformation.Description.ToString();
                    }
                    // A new ToolTip is created on every pick so the full description can be seen
                    // when the label is cut off.
                    ToolTip descriptionTip = new ToolTip();
                    descriptionTip.SetToolTip(lblSelectedDescriptionValue, lblSelectedDescriptionValue.Text);
                    if (!string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.CatalogInfo.Name.ToString()))
                    {
                        lblSelectedcatalogNameValue.Text = CatalogPaletteControl.mfgInfoReturned.CatalogInfo.Name.ToString();
                    }
                    // The part number shown comes from the block itself, not from the lookup
                    // result.
                    lblSelectedPartNumberValue.Text = selectedPs.partNumber;

                    runReplaceBlock = false;
                }
                else
                {
                    // This also blanks the preview image set just above and hides the part number
                    // text box.
                    clearSelected();
                }

                // Same tab restore as in one-to-many mode, so the replace-with side opens on the
                // last used source.
                if (Common.valid.str(lastTabUsed) && lastTabUsed == "catalogReader")
                {
                    tbCntrl.SelectedIndex = 0; //catalog reader
                }
                else if (Common.valid.str(lastTabUsed) && lastTabUsed == "this")
                {
                    tbCntrl.SelectedIndex = 1; //this drawing
                }
                else if (Common.valid.str(lastTabUsed) && lastTabUsed == "different")
                {
                    tbCntrl.SelectedIndex = 2; //drawing picker
                }
                // Setting the radios can fire their handlers, which may already call
                // updateSelection before the explicit call.
                loadPreviousSavedValues();
                updateSelection();
            }
            else
            {
                // Reached when nothing was picked or the pick has no block name. On Yes, the Load
                // handler is rerun, which re-reads saved values and clears every candidate. The
                // method then returns early because updatePanelForBlockWithuoutAttr calls Show
                // itself. On No, the form reappears unchanged.
                if (MessageBox.Show("No part number information found on block. " +
                    "Do you want to continue with the replace using the block name ?", "Warning",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.Yes)
                {
                    replaceBlockForm_Load(sender, e);
                    updatePanelForBlockWithuoutAttr(); return;
                }
            }
            // Reached after a usable pick, or after the user answers No to the warning.
            Show();
            updatePanels();
            updateApplyButton();
            // These labels belong to the block-name-only path, so they are hidden on the normal
            // path.
            lblBlockName.Hide();
            lblBlockNameWithOutAttr.Hide();

            // After a one-to-one pick, the one-to-many button stays off.
            btnReplaceBlocks.Enabled = false;
            // This runs after updateApplyButton, so btnSelect is re-enabled even when
            // updateApplyButton has just disabled it. The user can therefore pick again.
            btnSelect.Enabled = true;
        }

        private void btnSetEnterprise_Click(object sender, System.EventArgs e)
        {
            // Delegates to psAcCommon.CatalogReader. Nothing on this form is refreshed afterwards.
            psAcCommon.CatalogReader.setEnterprise();
        }

        /// <summary>
        /// The selection method is recorded before the pick, so saveLast stores it even when the
        /// pick is cancelled.
        /// </summary>
        private void btnThisSelect_Click(object sender, System.EventArgs e)
        {
            if (rdBtnThisSelect.Checked)
            {
                lastThisSelectionMethod = "pick";
            }
            else
            {
                lastThisSelectionMethod = "list";
            }

            // The database is passed on for the replacement preview.
            Database curDb = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.
        MdiActiveDocument.Database;
            this.Hide();

            psSymbol selectedPs = getPsSymbolMethods.selectPsSymbol(promptMessage: "Select block to replace: ");
            if (selectedPs != null && selectedPs.id != ObjectId.Null && Common.valid.str(selectedPs.blockName))
            {
                // Kept apart from psReplaceWith so updateSelection can restore it when the pick
                // radio is chosen again.
                psThisSelected = selectedPs;

                // The picked block itself becomes the replacement, and the list box candidate is
                // left as it was.
                psReplaceWith = psThisSelected;

                // The step text box and the block name label share a spot, so one is hidden
                // whenever the other is shown.
                txtbxStep2.Hide();
                lblThisBlockName.Show();
                lblThisBlockName.Text = psThisSelected.partNumber;

                updatePictureBox(curDb, pctBxReplaceWithPreview, psThisSelected);
                labelReplaceWith(psThisSelected);
            }
            else
            {
                // A cancelled or unusable pick clears only the display. psThisSelected and
                // psReplaceWith keep their earlier values.
                lblThisBlockName.Hide();
                txtbxStep2.Show();
                clearReplaceWith();
                pctBxReplaceWithPreview.Image = null;
            }
            // Shown before the Apply buttons are refreshed. updateApplyButton locks the pick
            // buttons once a valid pair exists.
            Show();
            updateApplyButton();
        }

        /// <summary>
        /// Matches the first symbol whose part number equals the list text. No match, or an empty
        /// text, clears the replacement side.
        /// </summary>
        private void lstbxThis_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Linear search over the snapshot taken in Load.
            psSymbol selectedPs = null;
            for (int i = 0; i < thisAllProjectSymbols.Count(); i++)
            {
                // When several symbols share a part number, the first one in the snapshot is used.
                if (thisAllProjectSymbols[i].partNumber == lstbxThis.Text)
                {
                    //found through loop and sets as selected blocked (selected)
                    selectedPs = thisAllProjectSymbols[i];
                    break;
                }
            }
            if (selectedPs != null && selectedPs.id != ObjectId.Null && Common.valid.str(selectedPs.blockName))
            {
                // Stored as the list box candidate so updateSelection can restore it.
                psThisListbox = selectedPs;

                psReplaceWith = psThisListbox;
                // A null database makes updatePictureBox fall back to the active document.
                updatePictureBox(null, pctBxReplaceWithPreview, psThisListbox);
                labelReplaceWith(psThisListbox);
                // Saved as text so saveLast can persist it. It is recorded only when a usable
                // symbol was found.
                lastThisListboxSelectionIndex = lstbxThis.SelectedIndex.ToString();
            }
            else
            {
                // An item with no matching symbol clears the labels and preview but leaves
                // psReplaceWith as it was.
                clearReplaceWith();
                pctBxReplaceWithPreview.Image = null;
            }
            updateApplyButton();
        }

        /// <summary>
        /// CheckedChanged fires for both the button being unchecked and the one being checked.
        /// didAnythingChange skips the call when the state already matches what was last recorded.
        /// </summary>
        private void rdBtnCR_CheckedChanged(object sender, System.EventArgs e)
        {
            // The catalog radio pair shares this pattern, so toggling between them calls
            // updateSelection at most once per real change.
            if (didAnythingChange())
            {
                updateSelection();
            }
        }

        private void rdBtnCREnter_CheckedChanged(object sender, System.EventArgs e)
        {
            if (didAnythingChange())
            {
                updateSelection();
            }
        }

        private void rdBtnThisBlockList_CheckedChanged(object sender, System.EventArgs e)
        {
            if (didAnythingChange())
            {
                updateSelection();
            }
        }

        private void rdBtnThisSelect_CheckedChanged(object sender, System.EventArgs e)
        {
            if (didAnythingChange())
            {
                updateSelection();
            }
        }

        /// <summary>
        /// updateSelection runs before lastTabUsed is updated, so didAnythingChange compares the
        /// new tab against the previous one.
        /// </summary>
        private void tbCntrl_Selected(object sender, TabControlEventArgs e)
        {
            // updateSelection reads the newly selected tab, while didAnythingChange still compares
            // against the old lastTabUsed.
            if (didAnythingChange())
            {
                updateSelection();
            }

            // Matched on TabPage.Name, which must stay equal to the designer names.
            if (e.TabPage.Name == "tabCatalogReader")
            {
                lastTabUsed = "catalogReader";
            }
            else if (e.TabPage.Name == "tabFromThisDwg")
            {
                lastTabUsed = "this";
            }
            else if (e.TabPage.Name == "tabDifferentDwg")
            {
                lastTabUsed = "different";
            }

            // Apply can depend on the tab: the different-drawing tab also needs
            // ReplaceBlock.differentDwg.
            updateApplyButton();
        }

        /// <summary>
        /// Clears every per-source candidate and the static ReplaceBlock.differentDwg. Statics
        /// outlive the form, so a stale one could otherwise enable Apply.
        /// </summary>
        private void clearStartUp()
        {
            // Every candidate goes, so the Apply buttons stay off until a new pair is made.
            psSelected = null;
            psReplaceWith = null;
            psThisSelected = null;
            psThisListbox = null;
            psDifferent = null;
            psCatalogReader = null;
            // The catalog insert id goes too, so runCatalogTab cannot reuse an id from an earlier
            // session.
            replaceWithId = ObjectId.Null;

            ReplaceBlock.differentDwg = null;
        }

        /////////Helper Methods//////////

        private void clearReplaceWith()
        {
            // Only the text is cleared. Callers also null the preview image when they need the
            // picture gone.
            lblReplaceWithEnterpriseValue.Text = "";
            lblReplaceWithDescriptionValue.Text = "";
            lblReplaceWithCatalogNameValue.Text = "";
            lblReplaceWithPartNumberValue.Text = "";
        }

        private void clearSelected()
        {
            // Empties every field of the block-to-replace panel, including its preview.
            pctBxSelectedPreview.Image = null;
            lblSelectedEnterpriseValue.Text = "";
            lblSelectedDescriptionValue.Text = "";
            lblSelectedcatalogNameValue.Text = "";
            lblSelectedPartNumberValue.Text = "";

            // The editable part number box is both cleared and hidden.
            txtbxSelectedPartNumberValue.Text = "";
            txtbxSelectedPartNumberValue.Hide();
        }

        /// <summary>
        /// Returns false only when the current tab and its radio button equal the recorded
        /// lastTabUsed and selection method. updateSelection writes those methods itself, so a
        /// repeat event for the same state is ignored.
        /// </summary>
        private bool didAnythingChange()
        {
            // Each clause pairs one tab with its recorded method. The different-drawing tab has no
            // radio, so matching the tab alone is enough there.
            if ((lastTabUsed == "this" && tbCntrl.SelectedTab.Name == "tabFromThisDwg" && lastThisSelectionMethod == "pick" && rdBtnThisSelect.Checked) || (lastTabUsed == "this" && tbCntrl.SelectedTab.Name == "tabFromThisDwg" && lastThisSelectionMethod == "list" && rdBtnThisBlockList.Checked) || (lastTabUsed == "different" && tbCntrl.SelectedTab.Name == "tabDifferentDwg") | (lastTabUsed == "catalogReader" && tbCntrl.SelectedTab.Name == "tabCatalogReader" && lastCRSelectionMethod == "reader" && rdBtnCR.Checked) || (lastTabUsed == "catalogReader" && tbCntrl.SelectedTab.Name == "tabCatalogReader" && lastCRSelectionMethod == "enter" && rdBtnCREnter.Checked))
            {
                return false;
            }
            return true;
        }

        #endregion Private Methods

        /// <summary>
        /// Order is enterprise, description, catalog name, part number, matching the value arrays
        /// so updatePanels can loop over both.
        /// </summary>
        private System.Windows.Forms.Label[] fillLabels(System.Windows.Forms.Label lbl1, System.Windows.Forms.Label lbl2, System.Windows.Forms.Label lbl3, System.Windows.Forms.Label lbl4)
        {
            // A fresh four-element array on every call, in the order the arguments are given.
            System.Windows.Forms.Label[] labels =
            {
                lbl1, lbl2, lbl3, lbl4
            };
            return labels;
        }

        /// <summary>
        /// Enterprise, description and catalog name come from CatalogPaletteControl.mfgInfoReturned
        /// as last set by any lookup. Only the part number is taken from ps. Fields with empty
        /// values leave the label text as it was.
        /// </summary>
        private void labelReplaceWith(psSymbol ps)
        {
            // A null symbol clears the replace-with labels instead.
            if (ps != null)
            {
                if (!string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.Name))
                {
                    lblReplaceWithEnterpriseValue.Text = CatalogPaletteControl.mfgInfoReturned.Name.ToString();
                }
                if (!string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.PartInformation.Description))
                {
                    lblReplaceWithDescriptionValue.Text = CatalogPaletteControl.mfgInfoReturned.PartInformation.Description.ToString();
                }
                // A new ToolTip on each call shows the full description text.
                ToolTip descriptionTip = new ToolTip();
                descriptionTip.SetToolTip(lblReplaceWithDescriptionValue, lblReplaceWithDescriptionValue.Text);
                if (!string.IsNullOrEmpty(CatalogPaletteControl.mfgInfoReturned.CatalogInfo.Name))
                {
                    lblReplaceWithCatalogNameValue.Text = CatalogPaletteControl.mfgInfoReturned.CatalogInfo.Name.ToString();
                }
                // An empty part number leaves the previous text in place.
                if (valid.str(ps.partNumber))
                {
                    lblReplaceWithPartNumberValue.Text = ps.partNumber;
                }
            }
            else
            {
                clearReplaceWith();
            }
        }

        /// <summary>
        /// Setting Checked fires the radio handlers. Exactly one radio in each group ends up
        /// checked, with pick and reader as the defaults.
        /// </summary>
        private void loadPreviousSavedValues()
        {
            // Re-read from storage, so a method chosen in this session but not yet saved is
            // replaced by the stored value.
            lastThisSelectionMethod = Common.Methods.readLast(ReplaceBlock.regFolder, "thisSelectionMethod");
            // The list radio is chosen only when lastTabUsed is non-empty and the stored method is
            // "list". Every other case falls to pick.
            if (Common.valid.str(lastTabUsed) && lastThisSelectionMethod == "list")
            {
                rdBtnThisBlockList.Checked = true;
            }
            else
            {
                rdBtnThisSelect.Checked = true;
            }

            // An empty or unknown stored value falls to the reader radio.
            lastCRSelectionMethod = Common.Methods.readLast(ReplaceBlock.regFolder, "crSelectionMethod");
            if (Common.valid.str(lastCRSelectionMethod) && lastCRSelectionMethod == "enter")
            {
                rdBtnCREnter.Checked = true;
            }
            else
            {
                rdBtnCR.Checked = true;
            }
        }

        /// <summary>
        /// Also called directly from btnSelect_Click, so it must stay safe to rerun. Saved values
        /// are read before clearStartUp, which does not touch them.
        /// </summary>
        private void replaceBlockForm_Load(object sender, EventArgs e)
        {
            // The four saved choices are read from the ReplaceBlock.regFolder location under the
            // same keys that saveLast writes.
            lastTabUsed = Common.Methods.readLast(ReplaceBlock.regFolder, "lastTabUsed");
            lastCRSelectionMethod = Common.Methods.readLast(ReplaceBlock.regFolder, "crSelectionMethod");
            lastThisSelectionMethod = Common.Methods.readLast(ReplaceBlock.regFolder, "thisSelectionMethod");
            lastThisListboxSelectionIndex = Common.Methods.readLast(ReplaceBlock.regFolder, "thisListboxSelectionIndex");

            // Taken once per load. Both the list box names and the list box lookup come from this
            // snapshot.
            thisAllProjectSymbols =
                psAcCommon.getPsSymbolMethods.getOneOfEachPsInModelSpace_2();

            // Runs after the reads, so it resets only the candidates and leaves the saved choices
            // in place.
            clearStartUp();

            // Gives the block-to-replace button its tooltip and step text.
            setButtonTooltip(btnSelect, txtbxStep1, step1);
            // The same string goes to both the tooltip and the step text box.
            setButtonTooltip(btnThisSelect, txtbxStep2, Common.Strings.replaceNth(step2, ' ', 12, '\n'));

            // The caption and value arrays are built in the same order, so updatePanels can treat
            // them as parallel.
            selectLabels = fillLabels(lblSelectedEnterprise, lblSelectedDescription, lblSelectedcatalogName, lblSelectedPartNumber);
            selectLabelsValues = fillLabels(lblSelectedEnterpriseValue, lblSelectedDescriptionValue, lblSelectedcatalogNameValue, lblSelectedPartNumberValue);

            withLabels = fillLabels(lblReplaceWithEnterprise, lblReplaceWithDescription, lblReplaceWithcatalogName, lblReplaceWithPartNumber);
            withLabelsValues = fillLabels(lblReplaceWithEnterpriseValue, lblReplaceWithDescriptionValue, lblReplaceWithCatalogNameValue, lblReplaceWithPartNumberValue);

            // The block name label is used only by the block-name-only path.
            lblBlockName.Hide();
            // Fills the part number combo box used by the search button.
            Methods.loadPartNumbers(cmboxPartNumber);
            // Hides the editable part number box and blanks the panel values.
            clearSelected();
            // With psSelected cleared, this hides the replace-with panel, unless the static
            // one-to-many flag is still set from earlier.
            updatePanels();
        }

        /// <summary>
        /// Apply needs both sides with non-null ids and a known tab. A replacement with no block to
        /// replace also counts, which covers the one-to-many and no-attribute paths.
        /// </summary>
        private bool shouldApplyBeEnabled()
        {
            // Both sides must exist and hold non-null ids before the tab is checked.
            if (psSelected != null && psReplaceWith != null)
            {
                if (!psSelected.id.IsNull)
                {
                    if (!psReplaceWith.id.IsNull)
                    {
                        // The different-drawing tab also needs a drawing chosen in
                        // ReplaceBlock.differentDwg. The other two tabs need nothing more.
                        if (tbCntrl.SelectedTab.Name == "tabFromThisDwg" ||
                            (tbCntrl.SelectedTab.Name == "tabDifferentDwg" && ReplaceBlock.differentDwg
                            != null) || tbCntrl.SelectedTab.Name == "tabCatalogReader")

                        { return true; }
                    }
                }
            }
            else if (psSelected == null && psReplaceWith != null)
            {
                return true;
            }
            return false;
        }

        private bool shouldReplaceWithPanelBeEnabled()
        {
            // The replace-with panel opens only once a block to replace with a non-null id has
            // been picked.
            if (psSelected != null)
            {
                if (!psSelected.id.IsNull)
                { return true; }
            }
            return false;
        }

        /// <summary>
        /// A new ToolTip is made per call, and the text box gets the same text.
        /// </summary>
        private void setButtonTooltip(System.Windows.Forms.Button btn, System.Windows.Forms.TextBox txtbx, string value)
        {
            // A new ToolTip per call. Calling this twice for the same button makes another
            // ToolTip.
            ToolTip toolTipThisSelect = new ToolTip();
            toolTipThisSelect.SetToolTip(btn, value);
            txtbx.Text = value;
        }

        /// <summary>
        /// The id is appended to ReplaceBlock.idsToEraseWhenDone by growing the array one slot per
        /// inserted catalog block. Example: 2 ids become 3, and the new id goes in index 2.
        /// </summary>
        private void runCatalogTab()
        {
            // Resolves the hidden insert to a symbol. A missing symbol, id or block name leaves
            // the candidates unchanged.
            psSymbol selectedPs = getPsSymbolMethods.getPsSymbol(replaceWithId, null);
            if (selectedPs != null && selectedPs.id != ObjectId.Null && Common.valid.str(selectedPs.blockName))
            {
                psCatalogReader = selectedPs;

                // ReplaceBlock.idsToEraseWhenDone must already be non-null, since its Length is
                // read here.
                ReplaceBlock.idsToEraseWhenDone = (ObjectId[])Common.Methods.ResizeArray
                   (ReplaceBlock.idsToEraseWhenDone, ReplaceBlock.idsToEraseWhenDone.Length + 1);
                ReplaceBlock.idsToEraseWhenDone[ReplaceBlock.idsToEraseWhenDone.Length - 1] =
                    psCatalogReader.id;

                // The catalog symbol becomes both the stored candidate and the active replacement.
                psReplaceWith = psCatalogReader;
                updatePictureBox(null, pctBxReplaceWithPreview, psCatalogReader);
                labelReplaceWith(psCatalogReader);
                updateApplyButton();
            }
        }

        /// <summary>
        /// Copies the pair to ReplaceBlock first, then persists only non-empty values so a blank
        /// never overwrites a stored choice. It ends by closing with OK.
        /// </summary>
        private void saveLast()
        {
            // In one-to-many mode psSelected is null, and that null is passed to ReplaceBlock.
            ReplaceBlock.psSelected = psSelected;
            ReplaceBlock.psReplaceWith = psReplaceWith;
            // Each key is saved only when it has a value, so an earlier stored value survives an
            // empty field.
            if (Common.valid.str(lastTabUsed))
            {
                Common.Methods.saveLast(ReplaceBlock.regFolder, "lastTabUsed", lastTabUsed);
            }
            if (Common.valid.str(lastCRSelectionMethod))
            {
                Common.Methods.saveLast(ReplaceBlock.regFolder, "crSelectionMethod", lastCRSelectionMethod);
            }
            if (Common.valid.str(lastThisSelectionMethod))
            {
                Common.Methods.saveLast(ReplaceBlock.regFolder, "thisSelectionMethod", lastThisSelectionMethod);
            }
            if (Common.valid.str(lastThisListboxSelectionIndex))
            {
                Common.Methods.saveLast(ReplaceBlock.regFolder, "thisListboxSelectionIndex", lastThisListboxSelectionIndex);
            }

            // Setting DialogResult before Close gives the caller OK as the result.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// In one-to-many mode only Apply to Selected is offered. Otherwise, once Apply is
        /// possible, both pick buttons are locked so the pair cannot change underneath it.
        /// </summary>
        private void updateApplyButton()
        {
            // One-to-many mode ignores shouldApplyBeEnabled, so Apply to Selected is enabled even
            // before a replacement exists.
            if (blnReplaceBlocksWasClicked)
            {
                btnApplyAll.Enabled = false;
                btnApplySelected.Enabled = true;
            }
            else
            {
                if (shouldApplyBeEnabled())
                {
                    btnApplyAll.Enabled = true;
                    btnApplySelected.Enabled = true;

                    // Locking both entry buttons stops the block to replace from being changed
                    // once a valid pair exists.
                    btnReplaceBlocks.Enabled = false;
                    btnSelect.Enabled = false;
                }
                else
                {
                    btnApplyAll.Enabled = false;
                    btnApplySelected.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Three states: one-to-many, block to replace picked, or nothing picked. With nothing
        /// picked, the tabs are disabled so a replacement cannot be chosen before the block to
        /// replace.
        /// </summary>
        private void updatePanels()
        {
            // The first two branches do the same things. They differ only in what triggers them.
            if (blnReplaceBlocksWasClicked)
            {
                pctBxSelectedPreview.Show();
                // Depends on Load having filled the label arrays.
                for (int i = 0; i < selectLabels.Count(); i++) { selectLabels[i].Show(); };
                for (int i = 0; i < selectLabelsValues.Count(); i++) { selectLabelsValues[i].Show(); };
                txtbxStep1.Hide();

                grpBxReplaceWith.Show();

                // The label shows the picked block's part number. It is blank when no usable pick
                // has been made.
                if (psThisSelected != null && Common.valid.str(psThisSelected.blockName))
                {
                    lblThisBlockName.Text = psThisSelected.partNumber;
                }
                else
                {
                    lblThisBlockName.Text = "";
                }
                // Setting Checked can fire a radio handler and, through it, updateSelection.
                if (Common.valid.str(lastThisSelectionMethod) && lastThisSelectionMethod == "list")
                {
                    rdBtnThisBlockList.Checked = true;
                }
                else
                {
                    rdBtnThisSelect.Checked = true;
                }
                // Enables the whole replace-with side: the group, the tabs and the this-drawing
                // panel.
                grpBxReplaceWith.Enabled = true;
                tbCntrl.Enabled = true;
                pnlThis.Enabled = true;
            }

            else if (shouldReplaceWithPanelBeEnabled())
            {
                // A block to replace with a non-null id was picked outside one-to-many mode.
                pctBxSelectedPreview.Show();
                for (int i = 0; i < selectLabels.Count(); i++) { selectLabels[i].Show(); };
                for (int i = 0; i < selectLabelsValues.Count(); i++) { selectLabelsValues[i].Show(); };
                txtbxStep1.Hide();

                grpBxReplaceWith.Show();

                if (psThisSelected != null && Common.valid.str(psThisSelected.blockName))
                {
                    lblThisBlockName.Text = psThisSelected.partNumber;
                }
                else
                {
                    lblThisBlockName.Text = "";
                }
                if (Common.valid.str(lastThisSelectionMethod) && lastThisSelectionMethod == "list")
                {
                    rdBtnThisBlockList.Checked = true;
                }
                else
                {
                    rdBtnThisSelect.Checked = true;
                }
                grpBxReplaceWith.Enabled = true;
                tbCntrl.Enabled = true;
                pnlThis.Enabled = true;
            }

            else
            {
                // Nothing picked and not in one-to-many mode, so the captions, values and preview
                // for the block to replace are hidden.
                pctBxSelectedPreview.Hide();
                for (int i = 0; i < selectLabels.Count(); i++) { selectLabels[i].Hide(); };
                for (int i = 0; i < selectLabelsValues.Count(); i++) { selectLabelsValues[i].Hide(); };

                // Hidden and disabled together, so no replacement control can be reached.
                grpBxReplaceWith.Hide();
                grpBxReplaceWith.Enabled = false;

                tbCntrl.Enabled = false;
                pnlThis.Enabled = false;
            }
        }

        /// <summary>
        /// ps must not be null. A null db falls back to the active document. The cached previewIcon
        /// is used first. Otherwise ps.id must be a BlockReference, or the cast throws.
        /// </summary>
        private Bitmap updatePictureBox(Database db, PictureBox pctbx, psSymbol ps)
        {
            // The database is used only when the preview has to be read from a block definition.
            Database curDb;
            if (db == null)
            {
                curDb = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.
        MdiActiveDocument.Database;
            }
            else
            {
                curDb = db;
            }

            // A cached icon on the symbol skips the database lookup entirely.
            Bitmap displayImg = ps.previewIcon;
            if (displayImg == null && curDb != null && ps.blockName != null)
            {
                // Runs before the transaction. The preview below is read from the block table
                // record named ps.blockName.
                aCommon.Methods.runBlockIconCommand(ps.blockName);

                // Opened read-only and disposed by the using block.
                using (Transaction trans = curDb.TransactionManager.StartTransaction())
                {
                    BlockReference blkRef = (BlockReference)
                                       trans.GetObject(ps.id, OpenMode.ForRead);

                    if (blkRef != null)
                    {
                        // The definition is found by block name in the database, not taken from
                        // the reference's own record.
                        ObjectId blkDefId = blockTools.Methods.getBlockTableRecordId(ps.blockName,
                            curDb);

                        // A missing definition leaves the picture box as it was and returns null.
                        if (blkDefId != ObjectId.Null)
                        {
                            BlockTableRecord btrToPlace = (BlockTableRecord)trans.GetObject
                                (blkDefId, OpenMode.ForRead);

                            if (btrToPlace != null)
                            {
                                // With no preview icon, the picture box keeps whatever image it
                                // had.
                                if (btrToPlace.HasPreviewIcon)
                                {
                                    displayImg = btrToPlace.PreviewIcon;
                                    // Only this path writes the image. A definition without a
                                    // preview leaves the box unchanged.
                                    pctbx.Image = (Image)displayImg;
                                }
                            }
                        }
                    }
                    // Committed though nothing is written; committing a read-only AutoCAD
                    // transaction is cheaper than the abort Dispose would do.
                    trans.Commit();
                }
            }
            else { pctbx.Image = displayImg; }
            // Returns the cached icon, the definition preview, or null. Callers in this class
            // ignore the return value.
            return displayImg;
        }

        /// <summary>
        /// Path for a pick the user accepts by block name alone. Apply stays off until a
        /// replacement is chosen, and the catalog reader radio is forced.
        /// </summary>
        private void updatePanelForBlockWithuoutAttr()
        {
            string blockNameWithoutAttr = "";

            // Shown first, because the caller returns straight after this method.
            Show();

            lblBlockName.Show();
            lblBlockNameWithOutAttr.Show();
            lblBlockNameWithOutAttr.Text = ReplaceBlock.getNameOfBlockWithoutAttributes(blockNameWithoutAttr);

            grpBxReplaceWith.Show();
            grpBxReplaceWith.Enabled = true;
            tbCntrl.Enabled = true;
            pnlThis.Enabled = true;
            // Both Apply buttons stay off until a replacement is chosen and updateApplyButton
            // runs.
            btnApplyAll.Enabled = false;
            btnApplySelected.Enabled = false;
            // Forcing the reader radio can fire rdBtnCR_CheckedChanged and, through it,
            // updateSelection.
            rdBtnCR.Checked = true;

            btnReplaceBlocks.Enabled = false;
            // btnSelect stays on so the user can pick a block with a part number instead.
            btnSelect.Enabled = true;
            txtbxStep1.Show();
        }

        /// <summary>
        /// Restores the candidate held by the current tab and radio. Switching tabs therefore swaps
        /// psReplaceWith between sources, and an empty source clears the replace-with side.
        /// </summary>
        private void updateSelection()
        {
            // Only the active tab's candidate is copied. The candidates of other tabs stay as they
            // are.
            if (tbCntrl.SelectedTab.Name == "tabCatalogReader")
            {
                if (rdBtnCR.Checked)
                {
                    lastCRSelectionMethod = "reader";
                    btnCatalogReader.Enabled = true;
                    cmboxPartNumber.Enabled = false;
                    btnSearch.Enabled = false;
                }
                else
                {
                    lastCRSelectionMethod = "enter";
                    btnCatalogReader.Enabled = false;
                    cmboxPartNumber.Enabled = true;
                    btnSearch.Enabled = true;
                }

                // With no catalog candidate, the display is cleared but psReplaceWith keeps its
                // earlier value.
                if (psCatalogReader != null)
                {
                    psReplaceWith = psCatalogReader;
                    updatePictureBox(null, pctBxReplaceWithPreview, psCatalogReader);
                    labelReplaceWith(psCatalogReader);
                }
                else
                {
                    clearReplaceWith();
                    pctBxReplaceWithPreview.Image = null;
                }
            }
            else if (tbCntrl.SelectedTab.Name == "tabFromThisDwg")
            {
                // The pick radio turns off the list box and turns on the pick button.
                if (rdBtnThisSelect.Checked)
                {
                    lastThisSelectionMethod = "pick";
                    lstbxThis.Enabled = false;
                    btnThisSelect.Enabled = true;
                    lblThisBlockName.Enabled = true;

                    // The list box is rebuilt only in pick mode, from the names built when the
                    // block to replace was picked.
                    lstbxThis.Items.Clear();

                    // thisAllBlockReferencesNames is null until a block to replace is picked, and
                    // then the list stays empty.
                    if (thisAllBlockReferencesNames != null)
                        lstbxThis.Items.AddRange(thisAllBlockReferencesNames);

                    if (psThisSelected != null)
                    {
                        psReplaceWith = psThisSelected;
                        updatePictureBox(null, pctBxReplaceWithPreview, psReplaceWith);
                        labelReplaceWith(psReplaceWith);
                    }
                    else
                    {
                        clearReplaceWith();
                        pctBxReplaceWithPreview.Image = null;
                    }
                }
                else if (rdBtnThisBlockList.Checked)
                {
                    // The list radio turns on the list box and turns off the pick button.
                    lastThisSelectionMethod = "list";
                    lstbxThis.Enabled = true;

                    // Setting SelectedIndex raises SelectedIndexChanged, which sets psThisListbox
                    // before the check below. A stored index at or past the item count falls back
                    // to the first item. The stored value must parse as a 16-bit integer.
                    if (Common.valid.str(lastThisListboxSelectionIndex) && Convert.ToInt16(lastThisListboxSelectionIndex) < lstbxThis.Items.Count)
                        lstbxThis.SelectedIndex = Convert.ToInt16(lastThisListboxSelectionIndex);
                    else if (lstbxThis.Items.Count != 0) lstbxThis.SelectedIndex = 0;

                    // The pick controls are disabled while the list is in use.
                    lblThisBlockName.Enabled = false;
                    btnThisSelect.Enabled = false;

                    if (psThisListbox != null)
                    {
                        psReplaceWith = psThisListbox;
                        updatePictureBox(null, pctBxReplaceWithPreview, psReplaceWith);
                        labelReplaceWith(psReplaceWith);
                    }
                    else
                    {
                        clearReplaceWith();
                        pctBxReplaceWithPreview.Image = null;
                    }
                }
                else
                {
                    // Neither radio is checked: only the labels are cleared, and no method is
                    // recorded.
                    clearReplaceWith();
                }
            }
            else if (tbCntrl.SelectedTab.Name == "tabDifferentDwg")
            {
                // Same restore pattern for the different-drawing source.
                if (psDifferent != null)
                {
                    psReplaceWith = psDifferent;
                    updatePictureBox(null, pctBxReplaceWithPreview, psReplaceWith);
                    labelReplaceWith(psReplaceWith);
                }
                else
                {
                    clearReplaceWith();
                    pctBxReplaceWithPreview.Image = null;
                }
            }
        }

        /// <summary>
        /// Standard form disposal. The designer container is disposed only when it exists.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Tab order matters: tabCatalogReader is index 0 and tabFromThisDwg is index 1, matching
        /// the SelectedIndex values set from lastTabUsed.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblSelectedEnterpriseValue = new System.Windows.Forms.Label();
            this.lblSelectedDescriptionValue = new System.Windows.Forms.Label();
            this.lblSelectedEnterprise = new System.Windows.Forms.Label();
            this.lblSelectedDescription = new System.Windows.Forms.Label();
            this.lblSelectedcatalogName = new System.Windows.Forms.Label();
            this.lblSelectedcatalogNameValue = new System.Windows.Forms.Label();
            this.lblSelectedPartNumber = new System.Windows.Forms.Label();
            this.btnApplyAll = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnSelect = new System.Windows.Forms.Button();
            this.pctBxSelectedPreview = new System.Windows.Forms.PictureBox();
            this.txtbxStep1 = new System.Windows.Forms.TextBox();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.grpBxToBeReplaced = new System.Windows.Forms.GroupBox();
            this.lblBlockNameWithOutAttr = new System.Windows.Forms.Label();
            this.lblBlockName = new System.Windows.Forms.Label();
            this.txtbxSelectedPartNumberValue = new System.Windows.Forms.TextBox();
            this.lblSelectedPartNumberValue = new System.Windows.Forms.Label();
            this.grpBxReplaceWith = new System.Windows.Forms.GroupBox();
            this.grpBxSelectedReplaceWith = new System.Windows.Forms.GroupBox();
            this.tbCntrl = new System.Windows.Forms.TabControl();
            this.tabCatalogReader = new System.Windows.Forms.TabPage();
            this.btnSetEnterprise = new System.Windows.Forms.Button();
            this.btnSearch = new System.Windows.Forms.Button();
            this.rdBtnCREnter = new System.Windows.Forms.RadioButton();
            this.rdBtnCR = new System.Windows.Forms.RadioButton();
            this.cmboxPartNumber = new System.Windows.Forms.ComboBox();
            this.btnCatalogReader = new System.Windows.Forms.Button();
            this.tabFromThisDwg = new System.Windows.Forms.TabPage();
            this.lblSelectionOptions = new System.Windows.Forms.Label();
            this.pnlThis = new System.Windows.Forms.Panel();
            this.lblThisBlockName = new System.Windows.Forms.Label();
            this.txtbxStep2 = new System.Windows.Forms.TextBox();
            this.rdBtnThisBlockList = new System.Windows.Forms.RadioButton();
            this.btnThisSelect = new System.Windows.Forms.Button();
            this.rdBtnThisSelect = new System.Windows.Forms.RadioButton();
            this.lstbxThis = new System.Windows.Forms.ListBox();
            this.pctBxReplaceWithPreview = new System.Windows.Forms.PictureBox();
            this.lblReplaceWithPartNumberValue = new System.Windows.Forms.Label();
            this.lblReplaceWithPartNumber = new System.Windows.Forms.Label();
            this.lblReplaceWithEnterprise = new System.Windows.Forms.Label();
            this.lblReplaceWithDescriptionValue = new System.Windows.Forms.Label();
            this.lblReplaceWithCatalogNameValue = new System.Windows.Forms.Label();
            this.lblReplaceWithDescription = new System.Windows.Forms.Label();
            this.lblReplaceWithcatalogName = new System.Windows.Forms.Label();
            this.lblReplaceWithEnterpriseValue = new System.Windows.Forms.Label();
            this.btnApplySelected = new System.Windows.Forms.Button();
            this.btnReplaceBlocks = new System.Windows.Forms.Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.textBox1 = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.pctBxSelectedPreview)).BeginInit();
            this.grpBxToBeReplaced.SuspendLayout();
            this.grpBxReplaceWith.SuspendLayout();
            this.grpBxSelectedReplaceWith.SuspendLayout();
            this.tbCntrl.SuspendLayout();
            this.tabCatalogReader.SuspendLayout();
            this.tabFromThisDwg.SuspendLayout();
            this.pnlThis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pctBxReplaceWithPreview)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();

            this.lblSelectedEnterpriseValue.AutoSize = true;
            this.lblSelectedEnterpriseValue.Location = new System.Drawing.Point(197, 19);
            this.lblSelectedEnterpriseValue.Name = "lblSelectedEnterpriseValue";
            this.lblSelectedEnterpriseValue.Size = new System.Drawing.Size(33, 13);
            this.lblSelectedEnterpriseValue.TabIndex = 22;
            this.lblSelectedEnterpriseValue.Text = "value";

            this.lblSelectedDescriptionValue.AutoSize = true;
            this.lblSelectedDescriptionValue.Location = new System.Drawing.Point(197, 35);
            this.lblSelectedDescriptionValue.Name = "lblSelectedDescriptionValue";
            this.lblSelectedDescriptionValue.Size = new System.Drawing.Size(33, 13);
            this.lblSelectedDescriptionValue.TabIndex = 23;
            this.lblSelectedDescriptionValue.Text = "value";

            this.lblSelectedEnterprise.AutoSize = true;
            this.lblSelectedEnterprise.Location = new System.Drawing.Point(118, 19);
            this.lblSelectedEnterprise.Name = "lblSelectedEnterprise";
            this.lblSelectedEnterprise.Size = new System.Drawing.Size(57, 13);
            this.lblSelectedEnterprise.TabIndex = 19;
            this.lblSelectedEnterprise.Text = "Enterprise:";

            this.lblSelectedDescription.AutoSize = true;
            this.lblSelectedDescription.Location = new System.Drawing.Point(118, 35);
            this.lblSelectedDescription.Name = "lblSelectedDescription";
            this.lblSelectedDescription.Size = new System.Drawing.Size(63, 13);
            this.lblSelectedDescription.TabIndex = 21;
            this.lblSelectedDescription.Text = "Description:";

            this.lblSelectedcatalogName.AutoSize = true;
            this.lblSelectedcatalogName.Location = new System.Drawing.Point(118, 51);
            this.lblSelectedcatalogName.Name = "lblSelectedcatalogName";
            this.lblSelectedcatalogName.Size = new System.Drawing.Size(70, 13);
            this.lblSelectedcatalogName.TabIndex = 20;
            this.lblSelectedcatalogName.Text = "Product Line:";

            this.lblSelectedcatalogNameValue.AutoSize = true;
            this.lblSelectedcatalogNameValue.Location = new System.Drawing.Point(197, 51);
            this.lblSelectedcatalogNameValue.Name = "lblSelectedcatalogNameValue";
            this.lblSelectedcatalogNameValue.Size = new System.Drawing.Size(33, 13);
            this.lblSelectedcatalogNameValue.TabIndex = 24;
            this.lblSelectedcatalogNameValue.Text = "value";

            this.lblSelectedPartNumber.AutoSize = true;
            this.lblSelectedPartNumber.Location = new System.Drawing.Point(118, 67);
            this.lblSelectedPartNumber.Name = "lblSelectedPartNumber";
            this.lblSelectedPartNumber.Size = new System.Drawing.Size(69, 13);
            this.lblSelectedPartNumber.TabIndex = 25;
            this.lblSelectedPartNumber.Text = "Part Number:";

            this.btnApplyAll.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnApplyAll.Enabled = false;
            this.btnApplyAll.Image = prideRa.Properties.Resources.Apply;
            this.btnApplyAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnApplyAll.Location = new System.Drawing.Point(245, 576);
            this.btnApplyAll.Margin = new System.Windows.Forms.Padding(0);
            this.btnApplyAll.Name = "btnApplyAll";
            this.btnApplyAll.Size = new System.Drawing.Size(96, 40);
            this.btnApplyAll.TabIndex = 37;
            this.btnApplyAll.Text = "Apply to All";
            this.btnApplyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnApplyAll.UseVisualStyleBackColor = true;
            this.btnApplyAll.Click += new System.EventHandler(this.btnApplyAll_Click);

            this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Image = prideRa.Properties.Resources.Cancel;
            this.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnCancel.Location = new System.Drawing.Point(3, 576);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(86, 40);
            this.btnCancel.TabIndex = 36;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);

            this.btnSelect.Image = prideRa.Properties.Resources.selectEntities;
            this.btnSelect.Location = new System.Drawing.Point(6, 19);
            this.btnSelect.Name = "btnSelect";
            this.btnSelect.Size = new System.Drawing.Size(32, 32);
            this.btnSelect.TabIndex = 8;
            this.btnSelect.UseVisualStyleBackColor = true;
            this.btnSelect.Click += new System.EventHandler(this.btnSelect_Click);

            this.pctBxSelectedPreview.Location = new System.Drawing.Point(44, 19);
            this.pctBxSelectedPreview.Name = "pctBxSelectedPreview";
            this.pctBxSelectedPreview.Size = new System.Drawing.Size(68, 59);
            this.pctBxSelectedPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pctBxSelectedPreview.TabIndex = 38;
            this.pctBxSelectedPreview.TabStop = false;

            this.txtbxStep1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.txtbxStep1.BackColor = System.Drawing.SystemColors.Control;
            this.txtbxStep1.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtbxStep1.Location = new System.Drawing.Point(43, 22);
            this.txtbxStep1.Multiline = true;
            this.txtbxStep1.Name = "txtbxStep1";
            this.txtbxStep1.Size = new System.Drawing.Size(286, 29);
            this.txtbxStep1.TabIndex = 54;
            this.txtbxStep1.Text = "Step 1";

            this.openFileDialog.Title = "Select Dwg File";

            this.grpBxToBeReplaced.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.grpBxToBeReplaced.Controls.Add(this.lblBlockNameWithOutAttr);
            this.grpBxToBeReplaced.Controls.Add(this.lblBlockName);
            this.grpBxToBeReplaced.Controls.Add(this.txtbxSelectedPartNumberValue);
            this.grpBxToBeReplaced.Controls.Add(this.txtbxStep1);
            this.grpBxToBeReplaced.Controls.Add(this.btnSelect);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedPartNumberValue);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedcatalogName);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedPartNumber);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedDescription);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedcatalogNameValue);
            this.grpBxToBeReplaced.Controls.Add(this.pctBxSelectedPreview);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedEnterpriseValue);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedEnterprise);
            this.grpBxToBeReplaced.Controls.Add(this.lblSelectedDescriptionValue);
            this.grpBxToBeReplaced.Location = new System.Drawing.Point(3, 3);
            this.grpBxToBeReplaced.Name = "grpBxToBeReplaced";
            this.grpBxToBeReplaced.Size = new System.Drawing.Size(338, 92);
            this.grpBxToBeReplaced.TabIndex = 54;
            this.grpBxToBeReplaced.TabStop = false;
            this.grpBxToBeReplaced.Text = "One to One";

            this.lblBlockNameWithOutAttr.AutoSize = true;
            this.lblBlockNameWithOutAttr.Location = new System.Drawing.Point(220, 69);
            this.lblBlockNameWithOutAttr.Name = "lblBlockNameWithOutAttr";
            this.lblBlockNameWithOutAttr.Size = new System.Drawing.Size(0, 13);
            this.lblBlockNameWithOutAttr.TabIndex = 59;

            this.lblBlockName.AutoSize = true;
            this.lblBlockName.Location = new System.Drawing.Point(146, 69);
            this.lblBlockName.Name = "lblBlockName";
            this.lblBlockName.Size = new System.Drawing.Size(68, 13);
            this.lblBlockName.TabIndex = 58;
            this.lblBlockName.Text = "Block Name:";

            this.txtbxSelectedPartNumberValue.Location = new System.Drawing.Point(200, 66);
            this.txtbxSelectedPartNumberValue.Name = "txtbxSelectedPartNumberValue";
            this.txtbxSelectedPartNumberValue.Size = new System.Drawing.Size(132, 20);
            this.txtbxSelectedPartNumberValue.TabIndex = 56;

            this.lblSelectedPartNumberValue.AutoSize = true;
            this.lblSelectedPartNumberValue.Location = new System.Drawing.Point(197, 67);
            this.lblSelectedPartNumberValue.Name = "lblSelectedPartNumberValue";
            this.lblSelectedPartNumberValue.Size = new System.Drawing.Size(33, 13);
            this.lblSelectedPartNumberValue.TabIndex = 26;
            this.lblSelectedPartNumberValue.Text = "value";
            this.lblSelectedPartNumberValue.Visible = false;

            this.grpBxReplaceWith.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.grpBxReplaceWith.Controls.Add(this.grpBxSelectedReplaceWith);
            this.grpBxReplaceWith.Controls.Add(this.pctBxReplaceWithPreview);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithPartNumberValue);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithPartNumber);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithEnterprise);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithDescriptionValue);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithCatalogNameValue);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithDescription);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithcatalogName);
            this.grpBxReplaceWith.Controls.Add(this.lblReplaceWithEnterpriseValue);
            this.grpBxReplaceWith.Location = new System.Drawing.Point(3, 199);
            this.grpBxReplaceWith.Name = "grpBxReplaceWith";
            this.grpBxReplaceWith.Size = new System.Drawing.Size(338, 371);
            this.grpBxReplaceWith.TabIndex = 55;
            this.grpBxReplaceWith.TabStop = false;
            this.grpBxReplaceWith.Text = "Block to replace with";

            this.grpBxSelectedReplaceWith.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.grpBxSelectedReplaceWith.Controls.Add(this.tbCntrl);
            this.grpBxSelectedReplaceWith.Location = new System.Drawing.Point(9, 15);
            this.grpBxSelectedReplaceWith.Name = "grpBxSelectedReplaceWith";
            this.grpBxSelectedReplaceWith.Size = new System.Drawing.Size(320, 280);
            this.grpBxSelectedReplaceWith.TabIndex = 70;
            this.grpBxSelectedReplaceWith.TabStop = false;
            this.grpBxSelectedReplaceWith.Text = "Select From";

            this.tbCntrl.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.tbCntrl.Controls.Add(this.tabCatalogReader);
            this.tbCntrl.Controls.Add(this.tabFromThisDwg);
            this.tbCntrl.Enabled = false;
            this.tbCntrl.Location = new System.Drawing.Point(6, 15);
            this.tbCntrl.Name = "tbCntrl";
            this.tbCntrl.SelectedIndex = 0;
            this.tbCntrl.Size = new System.Drawing.Size(308, 259);
            this.tbCntrl.TabIndex = 70;
            this.tbCntrl.Selected += new System.Windows.Forms.TabControlEventHandler(this.tbCntrl_Selected);

            this.tabCatalogReader.Controls.Add(this.btnSetEnterprise);
            this.tabCatalogReader.Controls.Add(this.btnSearch);
            this.tabCatalogReader.Controls.Add(this.rdBtnCREnter);
            this.tabCatalogReader.Controls.Add(this.rdBtnCR);
            this.tabCatalogReader.Controls.Add(this.cmboxPartNumber);
            this.tabCatalogReader.Controls.Add(this.btnCatalogReader);
            this.tabCatalogReader.Location = new System.Drawing.Point(4, 22);
            this.tabCatalogReader.Name = "tabCatalogReader";
            this.tabCatalogReader.Padding = new System.Windows.Forms.Padding(3);
            this.tabCatalogReader.Size = new System.Drawing.Size(300, 233);
            this.tabCatalogReader.TabIndex = 2;
            this.tabCatalogReader.Text = "Catalog Reader";
            this.tabCatalogReader.UseVisualStyleBackColor = true;

            this.btnSetEnterprise.BackColor = System.Drawing.SystemColors.HighlightText;
            this.btnSetEnterprise.FlatAppearance.BorderColor = System.Drawing.SystemColors.Menu;
            this.btnSetEnterprise.FlatAppearance.BorderSize = 0;
            this.btnSetEnterprise.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Menu;
            this.btnSetEnterprise.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Menu;
            this.btnSetEnterprise.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSetEnterprise.Location = new System.Drawing.Point(284, 37);
            this.btnSetEnterprise.Name = "btnSetEnterprise";
            this.btnSetEnterprise.Size = new System.Drawing.Size(10, 23);
            this.btnSetEnterprise.TabIndex = 57;
            this.btnSetEnterprise.TabStop = false;
            this.btnSetEnterprise.UseVisualStyleBackColor = false;
            this.btnSetEnterprise.Click += new System.EventHandler(this.btnSetEnterprise_Click);

            this.btnSearch.Location = new System.Drawing.Point(235, 50);
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.Size = new System.Drawing.Size(53, 24);
            this.btnSearch.TabIndex = 76;
            this.btnSearch.Text = "Search";
            this.btnSearch.UseVisualStyleBackColor = true;
            this.btnSearch.Click += new System.EventHandler(this.btnSearch_Click);

            this.rdBtnCREnter.AutoSize = true;
            this.rdBtnCREnter.Location = new System.Drawing.Point(6, 53);
            this.rdBtnCREnter.Name = "rdBtnCREnter";
            this.rdBtnCREnter.Size = new System.Drawing.Size(14, 13);
            this.rdBtnCREnter.TabIndex = 75;
            this.rdBtnCREnter.TabStop = true;
            this.rdBtnCREnter.UseVisualStyleBackColor = true;
            this.rdBtnCREnter.CheckedChanged += new System.EventHandler(this.rdBtnCREnter_CheckedChanged);

            this.rdBtnCR.AutoSize = true;
            this.rdBtnCR.Location = new System.Drawing.Point(6, 22);
            this.rdBtnCR.Name = "rdBtnCR";
            this.rdBtnCR.Size = new System.Drawing.Size(14, 13);
            this.rdBtnCR.TabIndex = 74;
            this.rdBtnCR.TabStop = true;
            this.rdBtnCR.UseVisualStyleBackColor = true;
            this.rdBtnCR.CheckedChanged += new System.EventHandler(this.rdBtnCR_CheckedChanged);

            this.cmboxPartNumber.FormattingEnabled = true;
            this.cmboxPartNumber.Location = new System.Drawing.Point(23, 50);
            this.cmboxPartNumber.Name = "cmboxPartNumber";
            this.cmboxPartNumber.Size = new System.Drawing.Size(206, 21);
            this.cmboxPartNumber.TabIndex = 73;

            this.btnCatalogReader.Location = new System.Drawing.Point(24, 16);
            this.btnCatalogReader.Name = "btnCatalogReader";
            this.btnCatalogReader.Size = new System.Drawing.Size(205, 24);
            this.btnCatalogReader.TabIndex = 72;
            this.btnCatalogReader.Text = "Catalog Reader";
            this.btnCatalogReader.UseVisualStyleBackColor = true;
            this.btnCatalogReader.Click += new System.EventHandler(this.btnCatalogReader_Click);

            this.tabFromThisDwg.Controls.Add(this.lblSelectionOptions);
            this.tabFromThisDwg.Controls.Add(this.pnlThis);
            this.tabFromThisDwg.Location = new System.Drawing.Point(4, 22);
            this.tabFromThisDwg.Name = "tabFromThisDwg";
            this.tabFromThisDwg.Padding = new System.Windows.Forms.Padding(3);
            this.tabFromThisDwg.Size = new System.Drawing.Size(300, 233);
            this.tabFromThisDwg.TabIndex = 0;
            this.tabFromThisDwg.Text = "This Drawing";
            this.tabFromThisDwg.UseVisualStyleBackColor = true;

            this.lblSelectionOptions.AutoSize = true;
            this.lblSelectionOptions.BackColor = System.Drawing.Color.Transparent;
            this.lblSelectionOptions.Location = new System.Drawing.Point(10, 4);
            this.lblSelectionOptions.Name = "lblSelectionOptions";
            this.lblSelectionOptions.Size = new System.Drawing.Size(129, 13);
            this.lblSelectionOptions.TabIndex = 49;
            this.lblSelectionOptions.Text = "Select block from drawing";

            this.pnlThis.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlThis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlThis.Controls.Add(this.lblThisBlockName);
            this.pnlThis.Controls.Add(this.txtbxStep2);
            this.pnlThis.Controls.Add(this.rdBtnThisBlockList);
            this.pnlThis.Controls.Add(this.btnThisSelect);
            this.pnlThis.Controls.Add(this.rdBtnThisSelect);
            this.pnlThis.Controls.Add(this.lstbxThis);
            this.pnlThis.Location = new System.Drawing.Point(6, 11);
            this.pnlThis.Name = "pnlThis";
            this.pnlThis.Size = new System.Drawing.Size(287, 217);
            this.pnlThis.TabIndex = 49;

            this.lblThisBlockName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left)));
            this.lblThisBlockName.AutoSize = true;
            this.lblThisBlockName.Location = new System.Drawing.Point(59, 18);
            this.lblThisBlockName.Name = "lblThisBlockName";
            this.lblThisBlockName.Size = new System.Drawing.Size(68, 13);
            this.lblThisBlockName.TabIndex = 61;
            this.lblThisBlockName.Text = "Block Name:";

            this.txtbxStep2.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.txtbxStep2.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.txtbxStep2.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtbxStep2.Location = new System.Drawing.Point(59, 10);
            this.txtbxStep2.Multiline = true;
            this.txtbxStep2.Name = "txtbxStep2";
            this.txtbxStep2.Size = new System.Drawing.Size(223, 59);
            this.txtbxStep2.TabIndex = 55;
            this.txtbxStep2.Text = "Step 2";

            this.rdBtnThisBlockList.AutoSize = true;
            this.rdBtnThisBlockList.Location = new System.Drawing.Point(3, 86);
            this.rdBtnThisBlockList.Name = "rdBtnThisBlockList";
            this.rdBtnThisBlockList.Size = new System.Drawing.Size(14, 13);
            this.rdBtnThisBlockList.TabIndex = 48;
            this.rdBtnThisBlockList.TabStop = true;
            this.rdBtnThisBlockList.UseVisualStyleBackColor = true;
            this.rdBtnThisBlockList.CheckedChanged += new System.EventHandler(this.rdBtnThisBlockList_CheckedChanged);

            this.btnThisSelect.Image = prideRa.Properties.Resources.selectEntities;
            this.btnThisSelect.Location = new System.Drawing.Point(21, 10);
            this.btnThisSelect.Name = "btnThisSelect";
            this.btnThisSelect.Size = new System.Drawing.Size(32, 32);
            this.btnThisSelect.TabIndex = 9;
            this.btnThisSelect.UseVisualStyleBackColor = true;
            this.btnThisSelect.Click += new System.EventHandler(this.btnThisSelect_Click);

            this.rdBtnThisSelect.AutoSize = true;
            this.rdBtnThisSelect.Location = new System.Drawing.Point(3, 18);
            this.rdBtnThisSelect.Name = "rdBtnThisSelect";
            this.rdBtnThisSelect.Size = new System.Drawing.Size(14, 13);
            this.rdBtnThisSelect.TabIndex = 47;
            this.rdBtnThisSelect.TabStop = true;
            this.rdBtnThisSelect.UseVisualStyleBackColor = true;
            this.rdBtnThisSelect.CheckedChanged += new System.EventHandler(this.rdBtnThisSelect_CheckedChanged);

            this.lstbxThis.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left)));
            this.lstbxThis.FormattingEnabled = true;
            this.lstbxThis.Location = new System.Drawing.Point(25, 86);
            this.lstbxThis.Name = "lstbxThis";
            this.lstbxThis.Size = new System.Drawing.Size(257, 108);
            this.lstbxThis.TabIndex = 46;
            this.lstbxThis.SelectedIndexChanged += new System.EventHandler(this.lstbxThis_SelectedIndexChanged);

            this.pctBxReplaceWithPreview.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.pctBxReplaceWithPreview.Location = new System.Drawing.Point(2, 301);
            this.pctBxReplaceWithPreview.Name = "pctBxReplaceWithPreview";
            this.pctBxReplaceWithPreview.Size = new System.Drawing.Size(68, 59);
            this.pctBxReplaceWithPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pctBxReplaceWithPreview.TabIndex = 68;
            this.pctBxReplaceWithPreview.TabStop = false;

            this.lblReplaceWithPartNumberValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithPartNumberValue.AutoSize = true;
            this.lblReplaceWithPartNumberValue.Location = new System.Drawing.Point(155, 347);
            this.lblReplaceWithPartNumberValue.Name = "lblReplaceWithPartNumberValue";
            this.lblReplaceWithPartNumberValue.Size = new System.Drawing.Size(33, 13);
            this.lblReplaceWithPartNumberValue.TabIndex = 67;
            this.lblReplaceWithPartNumberValue.Text = "value";

            this.lblReplaceWithPartNumber.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithPartNumber.AutoSize = true;
            this.lblReplaceWithPartNumber.Location = new System.Drawing.Point(76, 347);
            this.lblReplaceWithPartNumber.Name = "lblReplaceWithPartNumber";
            this.lblReplaceWithPartNumber.Size = new System.Drawing.Size(69, 13);
            this.lblReplaceWithPartNumber.TabIndex = 66;
            this.lblReplaceWithPartNumber.Text = "Part Number:";

            this.lblReplaceWithEnterprise.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithEnterprise.AutoSize = true;
            this.lblReplaceWithEnterprise.Location = new System.Drawing.Point(76, 299);
            this.lblReplaceWithEnterprise.Name = "lblReplaceWithEnterprise";
            this.lblReplaceWithEnterprise.Size = new System.Drawing.Size(57, 13);
            this.lblReplaceWithEnterprise.TabIndex = 60;
            this.lblReplaceWithEnterprise.Text = "Enterprise:";

            this.lblReplaceWithDescriptionValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithDescriptionValue.AutoSize = true;
            this.lblReplaceWithDescriptionValue.Location = new System.Drawing.Point(155, 315);
            this.lblReplaceWithDescriptionValue.Name = "lblReplaceWithDescriptionValue";
            this.lblReplaceWithDescriptionValue.Size = new System.Drawing.Size(33, 13);
            this.lblReplaceWithDescriptionValue.TabIndex = 64;
            this.lblReplaceWithDescriptionValue.Text = "value";

            this.lblReplaceWithCatalogNameValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithCatalogNameValue.AutoSize = true;
            this.lblReplaceWithCatalogNameValue.Location = new System.Drawing.Point(155, 331);
            this.lblReplaceWithCatalogNameValue.Name = "lblReplaceWithCatalogNameValue";
            this.lblReplaceWithCatalogNameValue.Size = new System.Drawing.Size(33, 13);
            this.lblReplaceWithCatalogNameValue.TabIndex = 65;
            this.lblReplaceWithCatalogNameValue.Text = "value";

            this.lblReplaceWithDescription.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithDescription.AutoSize = true;
            this.lblReplaceWithDescription.Location = new System.Drawing.Point(76, 315);
            this.lblReplaceWithDescription.Name = "lblReplaceWithDescription";
            this.lblReplaceWithDescription.Size = new System.Drawing.Size(63, 13);
            this.lblReplaceWithDescription.TabIndex = 62;
            this.lblReplaceWithDescription.Text = "Description:";

            this.lblReplaceWithcatalogName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithcatalogName.AutoSize = true;
            this.lblReplaceWithcatalogName.Location = new System.Drawing.Point(76, 331);
            this.lblReplaceWithcatalogName.Name = "lblReplaceWithcatalogName";
            this.lblReplaceWithcatalogName.Size = new System.Drawing.Size(70, 13);
            this.lblReplaceWithcatalogName.TabIndex = 61;
            this.lblReplaceWithcatalogName.Text = "Product Line:";

            this.lblReplaceWithEnterpriseValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblReplaceWithEnterpriseValue.AutoSize = true;
            this.lblReplaceWithEnterpriseValue.Location = new System.Drawing.Point(155, 299);
            this.lblReplaceWithEnterpriseValue.Name = "lblReplaceWithEnterpriseValue";
            this.lblReplaceWithEnterpriseValue.Size = new System.Drawing.Size(33, 13);
            this.lblReplaceWithEnterpriseValue.TabIndex = 63;
            this.lblReplaceWithEnterpriseValue.Text = "value";

            this.btnApplySelected.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnApplySelected.Enabled = false;
            this.btnApplySelected.Image = prideRa.Properties.Resources.Apply;
            this.btnApplySelected.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnApplySelected.Location = new System.Drawing.Point(143, 576);
            this.btnApplySelected.Margin = new System.Windows.Forms.Padding(0);
            this.btnApplySelected.Name = "btnApplySelected";
            this.btnApplySelected.Size = new System.Drawing.Size(96, 40);
            this.btnApplySelected.TabIndex = 56;
            this.btnApplySelected.Text = "Apply to Selected";
            this.btnApplySelected.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnApplySelected.UseVisualStyleBackColor = true;
            this.btnApplySelected.Click += new System.EventHandler(this.btnApplySelected_Click);

            this.btnReplaceBlocks.Image = prideRa.Properties.Resources.selectEntities;
            this.btnReplaceBlocks.Location = new System.Drawing.Point(6, 19);
            this.btnReplaceBlocks.Name = "btnReplaceBlocks";
            this.btnReplaceBlocks.Size = new System.Drawing.Size(32, 32);
            this.btnReplaceBlocks.TabIndex = 57;
            this.btnReplaceBlocks.UseVisualStyleBackColor = true;
            this.btnReplaceBlocks.Click += new System.EventHandler(this.btnReplaceBlocks_Click);

            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.Controls.Add(this.textBox1);
            this.groupBox1.Controls.Add(this.btnReplaceBlocks);
            this.groupBox1.Location = new System.Drawing.Point(3, 95);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(338, 92);
            this.groupBox1.TabIndex = 58;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "One to Many";

            this.textBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.textBox1.BackColor = System.Drawing.SystemColors.Control;
            this.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBox1.Location = new System.Drawing.Point(43, 19);
            this.textBox1.Multiline = true;
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(286, 29);
            this.textBox1.TabIndex = 58;
            this.textBox1.Text = "Replace multiple part numbers with another part number based on a selection set.";

            this.AcceptButton = this.btnApplyAll;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(344, 619);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.btnApplySelected);
            this.Controls.Add(this.grpBxReplaceWith);
            this.Controls.Add(this.grpBxToBeReplaced);
            this.Controls.Add(this.btnApplyAll);
            this.Controls.Add(this.btnCancel);
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(600, 658);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(360, 658);
            this.Name = "replaceBlockForm";
            this.ShowIcon = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Text = "Replace Block";
            this.Load += new System.EventHandler(this.replaceBlockForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pctBxSelectedPreview)).EndInit();
            this.grpBxToBeReplaced.ResumeLayout(false);
            this.grpBxToBeReplaced.PerformLayout();
            this.grpBxReplaceWith.ResumeLayout(false);
            this.grpBxReplaceWith.PerformLayout();
            this.grpBxSelectedReplaceWith.ResumeLayout(false);
            this.tbCntrl.ResumeLayout(false);
            this.tabCatalogReader.ResumeLayout(false);
            this.tabCatalogReader.PerformLayout();
            this.tabFromThisDwg.ResumeLayout(false);
            this.tabFromThisDwg.PerformLayout();
            this.pnlThis.ResumeLayout(false);
            this.pnlThis.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pctBxReplaceWithPreview)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
