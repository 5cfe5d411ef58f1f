/*
 * Builds a new typical drawing from a user's selection. The user types a name, optionally a
 * description, picks an insertion point and selects entities, and Apply then writes those entities
 * to "{pathOfTypical}\{name}.dwg". Selecting also reads symbol data for each entity to fill the
 * enterprise, catalog name and quantity boxes, and those texts are saved in the new file as custom
 * summary properties. Each pick or select handler hides the form, prompts in the editor, shows the
 * form again and then rechecks which controls are enabled. The form never assigns pathOfTypical
 * itself, so it must hold the target folder before Apply runs.
 */
using aCommon;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Common;
using psAcCommon;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;
namespace prideRa;

public class makeTypicalForm : Form
{
    /// <summary>
    /// Binds a native function exported by acdb19.dll under the given entry point name. It fills a
    /// bitmap handle and a palette handle through its two ref pointers and returns a one-byte bool,
    /// which is why the return value is marshalled as I1.
    /// </summary>
    [DllImport("acdb19.dll", EntryPoint = "?acdbGetPreviewBitmapFromDwg@@YA_NPB_WPAPAUHBITMAP__@@PAPAUHPALETTE__@@@Z", CallingConvention = CallingConvention.Cdecl, CharSet = CharSet.Unicode)]
    [return: MarshalAs(UnmanagedType.I1)]
    private static extern bool acdbGetPreviewBitmapFromDwg([In][MarshalAs(UnmanagedType.LPWStr)] string pszDwgfilename, ref IntPtr pPreviewBmp, ref IntPtr pRetPal);

    /// <summary>
    /// Placeholder text for the description box; a description equal to it is saved as empty.
    /// </summary>
    private string sMakeDescription = Properties.Settings.Default.sMakeDescription;
    /// <summary>
    /// Holds the ids from the last accepted selection. It is null before any selection and after a
    /// cancelled one, and a null or empty value keeps both Apply and the data panel disabled.
    /// </summary>
    private ObjectId[] newMakeObjectIds;
    /// <summary>
    /// Remains the default origin until a point is picked. When set, it becomes INSBASE in both
    /// databases and the position of every attribute definition.
    /// </summary>
    private Point3d newMakeInsertionPoint;
    /// <summary>
    /// This flag separates a picked origin from the default value of newMakeInsertionPoint. It is
    /// set only on a successful pick and is never cleared here, so later cancelled picks keep Apply
    /// enabled.
    /// </summary>
    private bool userSelectedInsertionPoint = false;
    /// <summary>
    /// Target folder for the new file. A backslash and the typical name plus ".dwg" are appended to
    /// it with no separator check, so a trailing backslash gives a doubled one.
    /// </summary>
    public string pathOfTypical;
    public makeTypicalForm()
    {
        InitializeComponent();
    }

    #region EVENTS

    /// <summary>
    /// Sets the initial status texts shown before any point is picked or any objects are selected.
    /// </summary>
    private void makeTypicalForm_Load(object sender, EventArgs e)
    {
        txtbxInsertionPoint.Text = "(Not Selected)";
        txtbxSelectObjects.Text = "0";
    }

    /// <summary>
    /// The panel state depends only on the selection, so only the Apply state actually changes with
    /// the name here. A blank name fails valid.str and disables Apply.
    /// </summary>
    private void txtbxNewTypicalName_TextChanged(object sender, EventArgs e)
    {
        updatePanelButton();
        updateApplyButton();
    }

    private void txtbxNewTypicalDescription_Enter(object sender, EventArgs e)
    {
        // Entering the box clears the placeholder and switches to black text; entering an empty
        // box puts the gray placeholder back.
        if (txtbxNewTypicalDescription.Text == sMakeDescription)
        {
            txtbxNewTypicalDescription.Text = "";
            txtbxNewTypicalDescription.ForeColor = Color.Black;
        }
        else if (txtbxNewTypicalDescription.Text == "")
        {
            txtbxNewTypicalDescription.Text = sMakeDescription;
            txtbxNewTypicalDescription.ForeColor = Color.Gray;
        }
    }

    /// <summary>
    /// Mirrors the Enter handler. The placeholder comes back only when the box is empty and not
    /// focused, so clicking inside an empty box that already has focus leaves it empty for typing.
    /// </summary>
    private void txtbxNewTypicalDescription_Click(object sender, EventArgs e)
    {
        if (txtbxNewTypicalDescription.Text == sMakeDescription)
        {
            txtbxNewTypicalDescription.Text = "";
            txtbxNewTypicalDescription.ForeColor = Color.Black;
        }
        else if (txtbxNewTypicalDescription.Text == "" && !txtbxNewTypicalDescription.Focused)
        {
            txtbxNewTypicalDescription.Text = sMakeDescription;
            txtbxNewTypicalDescription.ForeColor = Color.Gray;
        }
    }

    private void btnInsertionPoint_Click(object sender, EventArgs e)
    {
        // The form is hidden so the user can pick the point in the drawing, and it is shown again
        // before the buttons are updated.
        Hide();
        var doc = Application.DocumentManager.MdiActiveDocument;
        var ed = doc.Editor;
        var insertionPointOptions = new PromptPointOptions("Enter insertion point of new typical: ");
        // Blocks until the user picks a point or cancels. Any status other than OK leaves the
        // previous point and flag as they were.
        var insertionPointResult = ed.GetPoint(insertionPointOptions);
        if (insertionPointResult.Status == PromptStatus.OK)
        {
            newMakeInsertionPoint = insertionPointResult.Value;
            // Each coordinate is formatted through aCommon.Methods.ToDistance and shown as "x, y,
            // z".
            txtbxInsertionPoint.Text = String.Format("{0}, {1}, {2}", aCommon.Methods.ToDistance(newMakeInsertionPoint.X), aCommon.Methods.ToDistance(newMakeInsertionPoint.Y), aCommon.Methods.ToDistance(newMakeInsertionPoint.Z));
            userSelectedInsertionPoint = true;
        }
        else
        {
            newMakeObjectIds = null;
            txtbxSelectObjects.Text = "0";
        }
        Show();
        updatePanelButton();
        updateApplyButton();
    }

    private void btnSelect_Click(object sender, EventArgs e)
    {
        var doc = Application.DocumentManager.MdiActiveDocument;
        var ed = doc.Editor;
        Hide();
        // The form is hidden before this prompt so the drawing can be used to make the selection.
        var selectionPSR = selectionSetTools.Methods.ssGetPSR("Select entities for new typical: ");

        if (selectionPSR.Status == PromptStatus.OK)
        {
            // Enterprise and catalog names keep first-seen order without duplicates; part numbers
            // are tallied with their counts stored as text in the second column.
            string[] enterpriseNames = new string[] { };
            string[] catalogNames = new string[] { };
            string[,] uniqueCatalogItems = new string[0, 1];
            // This replaces any earlier selection outright, so selections are not merged across
            // clicks.
            newMakeObjectIds = selectionPSR.Value.GetObjectIds();
            txtbxSelectObjects.Text = newMakeObjectIds.Count().ToString();
            // The three boxes are cleared before they are refilled. If no entity yields a valid
            // name or part number, they stay empty instead of keeping the previous selection's
            // values.
            txtbxEnterprise.Text = txtbxcatalogName.Text = txtbxQuantities.Text = "";
            psSymbol symbolInfo = new psSymbol();
            foreach (ObjectId id in newMakeObjectIds)
            {
                // Example: symbols with part numbers A, A, B give the rows A "2" and B "1"; blank
                // part numbers are not counted.
                symbolInfo = getPsSymbolMethods.getPsSymbol(id, doc.Database);
                if (valid.str(symbolInfo.enterpriseName) && !enterpriseNames.Contains(symbolInfo.enterpriseName))
                {
                    // The array grows by one slot for each new name, and the name goes into the
                    // new last slot, which keeps the names in first-seen order.
                    enterpriseNames = (string[])Common.Methods.ResizeArray(enterpriseNames, enterpriseNames.Length + 1);
                    enterpriseNames[enterpriseNames.Length - 1] = symbolInfo.enterpriseName;
                }
                if (valid.str(symbolInfo.catalogName) && !catalogNames.Contains(symbolInfo.catalogName))
                {
                    catalogNames = (string[])Common.Methods.ResizeArray(catalogNames, catalogNames.Length + 1);
                    catalogNames[catalogNames.Length - 1] = symbolInfo.catalogName;
                }
                if (valid.str(symbolInfo.partNumber))
                {
                    // Searches column 0 for the part number and returns the matching row index, or
                    // a negative value when it is absent.
                    int row = ArrayObject.doesContain(uniqueCatalogItems, 0, symbolInfo.partNumber);
                    if (row >= 0)
                    {
                        // Counts are parsed back as Int16, so a count above 32767 makes
                        // Convert.ToInt16 throw an OverflowException.
                        int i = (Convert.ToInt16(uniqueCatalogItems[row, 1]));
                        i++;
                        uniqueCatalogItems[row, 1] = i.ToString();
                    }
                    else
                    {
                        // A part number seen for the first time adds a row with count "1"; the
                        // array starts with zero rows, so the first part number always lands here.
                        uniqueCatalogItems = Common.Methods.ResizeArray(ref uniqueCatalogItems, 2, uniqueCatalogItems.GetLength(0) + 1);
                        uniqueCatalogItems[uniqueCatalogItems.GetLength(0) - 1, 0] = symbolInfo.partNumber;
                        uniqueCatalogItems[uniqueCatalogItems.GetLength(0) - 1, 1] = "1";
                    }
                }
            }

            if (enterpriseNames.Length > 0)
            {
                // Names are joined on one line, for example "E1, E2".
                string allEnterpriseNames = enterpriseNames[0];
                if (enterpriseNames.Length > 1)
                {
                    for (int i = 1; i < enterpriseNames.Length; i++)
                    {
                        allEnterpriseNames = String.Format("{0}, {1}", allEnterpriseNames, enterpriseNames[i]);
                    }
                }
                else
                {
                    allEnterpriseNames = enterpriseNames[0];
                }
                txtbxEnterprise.Text = allEnterpriseNames;
            }
            if (catalogNames.Length > 0)
            {
                // Catalog names are listed one per line.
                string allCatalogNames = catalogNames[0];
                for (int i = 1; i < catalogNames.Length; i++)
                {
                    allCatalogNames = String.Format("{0}\r\n{1}", allCatalogNames, catalogNames[i]);
                }
                txtbxcatalogName.Text = allCatalogNames;
            }
            // The quantities text is kept in this exact form when saved, so the stored property
            // holds one "part (count)" line per part number.
            if (uniqueCatalogItems.GetLength(0) > 0)
            {
                string allCatalogItemInfo = "";
                // Rows are walked from last to first, so the most recently added part number is
                // listed first; rows A(2), B(1) give "B (1)\r\nA (2)\r\n".
                for (int i = uniqueCatalogItems.GetLength(0); i != 0; i--)
                {
                    allCatalogItemInfo = String.Format("{0}{1} ({2})\r\n", allCatalogItemInfo, uniqueCatalogItems[i - 1, 0], uniqueCatalogItems[i - 1, 1]);
                }
                txtbxQuantities.Text = allCatalogItemInfo;
            }
        }
        else
        {
            newMakeObjectIds = null;
            txtbxSelectObjects.Text = "0";
        }
        Show();
        updatePanelButton();
        updateApplyButton();
    }

    private void btnCancel_Click(object sender, EventArgs e)
    {
        Close();
        DialogResult = DialogResult.Cancel;
    }

    private void btnApply_Click(object sender, EventArgs e)
    {
        // For a name P1 this points to "{pathOfTypical}\P1.dwg", and SaveAs later builds the same
        // path again.
        System.IO.FileInfo fileinfo = new System.IO.FileInfo(String.Format(@"{0}\{1}.dwg", pathOfTypical, txtbxNewTypicalName.Text));
        bool doSave = false;
        if (fileinfo.Exists)
        {
            // Answering No leaves doSave false, so nothing is written and the form stays open for
            // another name.
            if (MessageBox.Show("Do you want to overwrite it?", String.Format("Typical {0} already exists", txtbxNewTypicalName.Text), MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
            {
                doSave = true;
            }
        }
        else
        {
            doSave = true;
        }
        if (doSave == true)
        {
            // This is called before SaveAs writes the new file to the same path.
            dwgFiles.makeDwgBak(fileinfo.FullName, false);
            // The outer transaction on the working drawing surrounds the whole export and is
            // committed only after the new file is saved.
            var currentDb = HostApplicationServices.WorkingDatabase;
            using (Transaction t = currentDb.TransactionManager.StartTransaction())
            {
                // The current drawing's base point is set to the picked point for the export and
                // restored after the outer commit.
                var currentInsBase = currentDb.Insbase;
                // This is a new database with default objects and no document attached, so it is
                // only written through SaveAs.
                Database newEnterprsieDwgDb = new Database(true, true);
                // The active drawing is changed from a form event, so the document lock must be
                // held.
                using (var docLock = Application.DocumentManager.MdiActiveDocument.LockDocument())
                {
                    // The current drawing's INSBASE is moved to the picked point while the
                    // document lock is held.
                    currentDb.Insbase = newMakeInsertionPoint;
                    using (Transaction t1 = newEnterprsieDwgDb.TransactionManager.StartTransaction())
                    {
                        var doc2 = Application.DocumentManager.MdiActiveDocument;
                        // Everything in view is hidden except the selection, and the in-view
                        // objects are turned back on after the save.
                        var currendsViewIds = selectionSetTools.Methods.ssGetAllInView();
                        // These visibility changes act on the working drawing while the clone and
                        // the save take place.
                        Visibility.turnOffVisiblity(currendsViewIds);
                        Visibility.turnOnVisiblity(newMakeObjectIds);
                        // INSBASE of the new file is the picked point, so inserting the typical
                        // puts that point at the insertion location.
                        newEnterprsieDwgDb.Insbase = newMakeInsertionPoint;
                        BlockTable bt = (BlockTable)t1.GetObject(newEnterprsieDwgDb.BlockTableId, OpenMode.ForRead);
                        // Model space of the new database is opened for write so the attribute
                        // definitions and the cloned entities can be appended to it.
                        BlockTableRecord model = (BlockTableRecord)t1.GetObject(bt[BlockTableRecord.ModelSpace], OpenMode.ForWrite);
                        System.Collections.Generic.Dictionary<string, string> attDefTags = new System.Collections.Generic.Dictionary<string, string>();
                        // These are five invisible, verifiable attribute definitions at the base
                        // point; the key is the tag and the value is the prompt.
                        attDefTags.Add("PST1", "Tag 1");
                        attDefTags.Add("PST2", "Tag 2");
                        attDefTags.Add("PST3", "Tag 3");
                        attDefTags.Add("PST4", "Tag 4");
                        attDefTags.Add("PST5", "Tag 5");
                        foreach (KeyValuePair<string, string> entry in attDefTags)
                        {
                            using (AttributeDefinition ad = new AttributeDefinition())
                            {
                                ad.Prompt = entry.Value;
                                ad.Tag = entry.Key;
                                ad.Invisible = true;
                                ad.Position = newMakeInsertionPoint;
                                ad.Verifiable = true;
                                ad.Height = 1;
                                ad.Justify = AttachmentPoint.MiddleCenter;
                                // Each definition is appended to model space, so the typical file
                                // carries the five tags alongside the cloned geometry.
                                model.AppendEntity(ad);
                            }
                        }
                        IdMapping im = new IdMapping();
                        var idcol = new ObjectIdCollection();
                        // WblockCloneObjects takes an ObjectIdCollection, so the selected ids are
                        // copied into one. It gets every selected id, including ones that had no
                        // symbol data.
                        for (int i = 0; i < newMakeObjectIds.Length; i++)
                        {
                            idcol.Add(newMakeObjectIds[i]);
                        }
                        // This copies the selected entities into the new model space across
                        // databases; Replace lets incoming records such as layers overwrite
                        // same-named ones in the target.
                        currentDb.WblockCloneObjects(idcol, model.ObjectId, im, DuplicateRecordCloning.Replace, false);

                        //Create it's Database Summary info
                        var s = new DatabaseSummaryInfoBuilder();
                        // The gray placeholder is not stored as a description.
                        s.CustomProperties.Add(Properties.Settings.Default.sDescription, txtbxNewTypicalDescription.Text == sMakeDescription ? "" : txtbxNewTypicalDescription.Text);
                        // These values are read from the panel text boxes, so any edits the user
                        // made there are what gets stored, not the values computed during
                        // selection.
                        s.CustomProperties.Add(Properties.Settings.Default.sEnterprise, txtbxEnterprise.Text);
                        s.CustomProperties.Add(Properties.Settings.Default.sCatalogName, txtbxcatalogName.Text);
                        s.CustomProperties.Add(Properties.Settings.Default.sQuantities, txtbxQuantities.Text);
                        
                        //save custom properties to new dwg
                        newEnterprsieDwgDb.SummaryInfo = s.ToDatabaseSummaryInfo();
                        // The transaction is committed before SaveAs, so the appended attributes
                        // and cloned entities are in the saved file.
                        t1.Commit();
                        // The file is written in the AC1021 DWG format.
                        newEnterprsieDwgDb.SaveAs(String.Format(@"{0}\{1}.dwg", pathOfTypical, txtbxNewTypicalName.Text), DwgVersion.AC1021);
                        idcol.Dispose();
                        // The in-view objects are turned back on only after SaveAs has written the
                        // file.
                        Visibility.turnOnVisiblity(currendsViewIds);
                    }
                    // Committing the outer transaction keeps the visibility changes made to the
                    // working drawing.
                    t.Commit();
                    // This restores the base point that was read before the export.
                    currentDb.Insbase = currentInsBase;
                }
            }
            // The form closes only after a save. When an overwrite is declined, execution never
            // reaches this point.
            Close();
            DialogResult = DialogResult.OK;
        }
    }

    #endregion EVENTS

    #region MY_METHODS

    /// <summary>
    /// Returns null when the native call leaves the bitmap handle at zero. Otherwise it wraps the
    /// handle in a managed Bitmap and leaves the palette handle unused.
    /// </summary>
    private System.Drawing.Bitmap GetPreviewBitmapFromDwg(string fileName)
    {
        IntPtr pBmp = new IntPtr(0);
        IntPtr pPalette = new IntPtr(0);
        acdbGetPreviewBitmapFromDwg(fileName, ref pBmp, ref pPalette);
        if (pBmp.Equals(IntPtr.Zero))
        {
            return null;
        }
        return System.Drawing.Image.FromHbitmap(pBmp);
    }

    /// <summary>
    /// Apply requires a name, at least one selected object and an explicitly picked insertion
    /// point.
    /// </summary>
    bool shouldApplyBeEnabled()
    {
        bool should = false;
        if (valid.str(txtbxNewTypicalName.Text) && newMakeObjectIds != null && newMakeObjectIds.Count() > 0 && userSelectedInsertionPoint)
        {
            should = true;
            var insPt = newMakeInsertionPoint;
        }
        else
        {
            should = false;
        }
        return should;
    }

    /// <summary>
    /// The data panel needs only a non-empty selection. The name and the insertion point do not
    /// affect it.
    /// </summary>
    bool shouldPanelBeEnabled()
    {
        bool should = false;
        if (newMakeObjectIds != null && newMakeObjectIds.Count() > 0)
        {
            should = true;
        }
        else
        {
            should = false;
        }
        return should;
    }

    /// <summary>
    /// Applies the result of shouldApplyBeEnabled to the Apply button, and it is called after every
    /// change to the name, the point or the selection.
    /// </summary>
    void updateApplyButton()
    {
        if (shouldApplyBeEnabled())
        {
            btnApply.Enabled = true;
        }
        else
        {
            btnApply.Enabled = false;
        }
    }

    /// <summary>
    /// The data panel and its labels and boxes are enabled only while the selection holds at least
    /// one object.
    /// </summary>
    void updatePanelButton()
    {
        if (shouldPanelBeEnabled())
        {
            pnlData.Enabled = true;
            lblEnterprise.Enabled = true;
            lblcatalogNames.Enabled = true;
            lblQuantities.Enabled = true;
            txtbxEnterprise.Enabled = true;
            txtbxcatalogName.Enabled = true;
            txtbxQuantities.Enabled = true;
        }
        else
        {
            pnlData.Enabled = false;
            lblEnterprise.Enabled = false;
            lblcatalogNames.Enabled = false;
            lblQuantities.Enabled = false;
            txtbxEnterprise.Enabled = false;
            txtbxcatalogName.Enabled = false;
            txtbxQuantities.Enabled = false;
        }
    }

    #endregion MY_METHODS

    #region WINDOW_FORM_CODE

    /// <summary>
    /// Container for designer components, which Dispose releases when disposing is true.
    /// </summary>
    private System.ComponentModel.IContainer components = null;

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
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
        this.lblTypicalName = new System.Windows.Forms.Label();
        this.txtbxNewTypicalName = new System.Windows.Forms.TextBox();
        this.txtbxNewTypicalDescription = new System.Windows.Forms.TextBox();
        this.lblTypicalDescription = new System.Windows.Forms.Label();
        this.lblInsertionPoint = new System.Windows.Forms.Label();
        this.lblSelectObjects = new System.Windows.Forms.Label();
        this.btnInsertionPoint = new System.Windows.Forms.Button();
        this.txtbxInsertionPoint = new System.Windows.Forms.TextBox();
        this.txtbxSelectObjects = new System.Windows.Forms.TextBox();
        this.pnlData = new System.Windows.Forms.Panel();
        this.txtbxQuantities = new System.Windows.Forms.TextBox();
        this.lblQuantities = new System.Windows.Forms.Label();
        this.txtbxEnterprise = new System.Windows.Forms.TextBox();
        this.lblEnterprise = new System.Windows.Forms.Label();
        this.txtbxcatalogName = new System.Windows.Forms.TextBox();
        this.lblcatalogNames = new System.Windows.Forms.Label();
        this.lblPanel = new System.Windows.Forms.Label();
        this.btnApply = new System.Windows.Forms.Button();
        this.btnCancel = new System.Windows.Forms.Button();
        this.btnSelect = new System.Windows.Forms.Button();
        this.pnlData.SuspendLayout();
        this.SuspendLayout();
        // 
        // lblTypicalName
        // 
        this.lblTypicalName.AutoSize = true;
        this.lblTypicalName.Location = new System.Drawing.Point(3, 6);
        this.lblTypicalName.Name = "lblTypicalName";
        this.lblTypicalName.Size = new System.Drawing.Size(39, 15);
        this.lblTypicalName.TabIndex = 0;
        this.lblTypicalName.Text = "Name";
        // 
        // txtbxNewTypicalName
        // 
        this.txtbxNewTypicalName.Location = new System.Drawing.Point(117, 3);
        this.txtbxNewTypicalName.Name = "txtbxNewTypicalName";
        this.txtbxNewTypicalName.Size = new System.Drawing.Size(289, 23);
        this.txtbxNewTypicalName.TabIndex = 1;
        this.txtbxNewTypicalName.TextChanged += new System.EventHandler(this.txtbxNewTypicalName_TextChanged);
        // 
        // txtbxNewTypicalDescription
        // 
        this.txtbxNewTypicalDescription.ForeColor = System.Drawing.SystemColors.GrayText;
        this.txtbxNewTypicalDescription.Location = new System.Drawing.Point(117, 29);
        this.txtbxNewTypicalDescription.Multiline = true;
        this.txtbxNewTypicalDescription.Name = "txtbxNewTypicalDescription";
        this.txtbxNewTypicalDescription.Size = new System.Drawing.Size(289, 20);
        this.txtbxNewTypicalDescription.TabIndex = 3;
        this.txtbxNewTypicalDescription.Text = "Enter a description for the new typical here (not Required)";
        this.txtbxNewTypicalDescription.Click += new System.EventHandler(this.txtbxNewTypicalDescription_Click);
        this.txtbxNewTypicalDescription.Enter += new System.EventHandler(this.txtbxNewTypicalDescription_Enter);
        // 
        // lblTypicalDescription
        // 
        this.lblTypicalDescription.AutoSize = true;
        this.lblTypicalDescription.Location = new System.Drawing.Point(3, 32);
        this.lblTypicalDescription.Name = "lblTypicalDescription";
        this.lblTypicalDescription.Size = new System.Drawing.Size(124, 15);
        this.lblTypicalDescription.TabIndex = 2;
        this.lblTypicalDescription.Text = "Description (Optional)";
        // 
        // lblInsertionPoint
        // 
        this.lblInsertionPoint.AutoSize = true;
        this.lblInsertionPoint.Location = new System.Drawing.Point(3, 65);
        this.lblInsertionPoint.Name = "lblInsertionPoint";
        this.lblInsertionPoint.Size = new System.Drawing.Size(84, 15);
        this.lblInsertionPoint.TabIndex = 4;
        this.lblInsertionPoint.Text = "Insertion point";
        // 
        // lblSelectObjects
        // 
        this.lblSelectObjects.AutoSize = true;
        this.lblSelectObjects.Location = new System.Drawing.Point(3, 103);
        this.lblSelectObjects.Name = "lblSelectObjects";
        this.lblSelectObjects.Size = new System.Drawing.Size(81, 15);
        this.lblSelectObjects.TabIndex = 5;
        this.lblSelectObjects.Text = "Select Objects";
        // 
        // btnInsertionPoint
        // 
        this.btnInsertionPoint.Image = global::prideRa.Properties.Resources.pickPoint;
        this.btnInsertionPoint.Location = new System.Drawing.Point(117, 55);
        this.btnInsertionPoint.Name = "btnInsertionPoint";
        this.btnInsertionPoint.Size = new System.Drawing.Size(32, 32);
        this.btnInsertionPoint.TabIndex = 6;
        this.btnInsertionPoint.UseVisualStyleBackColor = true;
        this.btnInsertionPoint.Click += new System.EventHandler(this.btnInsertionPoint_Click);
        // 
        // txtbxInsertionPoint
        // 
        this.txtbxInsertionPoint.BackColor = System.Drawing.SystemColors.ButtonFace;
        this.txtbxInsertionPoint.BorderStyle = System.Windows.Forms.BorderStyle.None;
        this.txtbxInsertionPoint.Location = new System.Drawing.Point(155, 65);
        this.txtbxInsertionPoint.Name = "txtbxInsertionPoint";
        this.txtbxInsertionPoint.Size = new System.Drawing.Size(251, 16);
        this.txtbxInsertionPoint.TabIndex = 8;
        // 
        // txtbxSelectObjects
        // 
        this.txtbxSelectObjects.BackColor = System.Drawing.SystemColors.ButtonFace;
        this.txtbxSelectObjects.BorderStyle = System.Windows.Forms.BorderStyle.None;
        this.txtbxSelectObjects.Location = new System.Drawing.Point(155, 103);
        this.txtbxSelectObjects.Name = "txtbxSelectObjects";
        this.txtbxSelectObjects.Size = new System.Drawing.Size(251, 16);
        this.txtbxSelectObjects.TabIndex = 9;
        // 
        // pnlData
        // 
        this.pnlData.AccessibleName = "";
        this.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
        this.pnlData.Controls.Add(this.txtbxQuantities);
        this.pnlData.Controls.Add(this.lblQuantities);
        this.pnlData.Controls.Add(this.txtbxEnterprise);
        this.pnlData.Controls.Add(this.lblEnterprise);
        this.pnlData.Controls.Add(this.txtbxcatalogName);
        this.pnlData.Controls.Add(this.lblcatalogNames);
        this.pnlData.Enabled = false;
        this.pnlData.Location = new System.Drawing.Point(6, 152);
        this.pnlData.Name = "pnlData";
        this.pnlData.Size = new System.Drawing.Size(400, 114);
        this.pnlData.TabIndex = 10;
        // 
        // txtbxQuantities
        // 
        this.txtbxQuantities.Enabled = false;
        this.txtbxQuantities.Location = new System.Drawing.Point(203, 42);
        this.txtbxQuantities.Multiline = true;
        this.txtbxQuantities.Name = "txtbxQuantities";
        this.txtbxQuantities.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
        this.txtbxQuantities.Size = new System.Drawing.Size(192, 66);
        this.txtbxQuantities.TabIndex = 17;
        // 
        // lblQuantities
        // 
        this.lblQuantities.AutoSize = true;
        this.lblQuantities.Enabled = false;
        this.lblQuantities.Location = new System.Drawing.Point(200, 26);
        this.lblQuantities.Name = "lblQuantities";
        this.lblQuantities.Size = new System.Drawing.Size(64, 15);
        this.lblQuantities.TabIndex = 16;
        this.lblQuantities.Text = "Quantities:";
        // 
        // txtbxEnterprise
        // 
        this.txtbxEnterprise.Enabled = false;
        this.txtbxEnterprise.Location = new System.Drawing.Point(79, 3);
        this.txtbxEnterprise.Name = "txtbxEnterprise";
        this.txtbxEnterprise.Size = new System.Drawing.Size(316, 23);
        this.txtbxEnterprise.TabIndex = 15;
        // 
        // lblEnterprise
        // 
        this.lblEnterprise.AutoSize = true;
        this.lblEnterprise.Enabled = false;
        this.lblEnterprise.Location = new System.Drawing.Point(3, 6);
        this.lblEnterprise.Name = "lblEnterprise";
        this.lblEnterprise.Size = new System.Drawing.Size(62, 15);
        this.lblEnterprise.TabIndex = 14;
        this.lblEnterprise.Text = "Enterprise:";
        // 
        // txtbxcatalogName
        // 
        this.txtbxcatalogName.Enabled = false;
        this.txtbxcatalogName.Location = new System.Drawing.Point(5, 42);
        this.txtbxcatalogName.Multiline = true;
        this.txtbxcatalogName.Name = "txtbxcatalogName";
        this.txtbxcatalogName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
        this.txtbxcatalogName.Size = new System.Drawing.Size(192, 66);
        this.txtbxcatalogName.TabIndex = 13;
        // 
        // lblcatalogNames
        // 
        this.lblcatalogNames.AutoSize = true;
        this.lblcatalogNames.Enabled = false;
        this.lblcatalogNames.Location = new System.Drawing.Point(3, 26);
        this.lblcatalogNames.Name = "lblcatalogNames";
        this.lblcatalogNames.Size = new System.Drawing.Size(91, 15);
        this.lblcatalogNames.TabIndex = 12;
        this.lblcatalogNames.Text = "Catalog Names:";
        // 
        // lblPanel
        // 
        this.lblPanel.AutoSize = true;
        this.lblPanel.Enabled = false;
        this.lblPanel.Location = new System.Drawing.Point(3, 134);
        this.lblPanel.Name = "lblPanel";
        this.lblPanel.Size = new System.Drawing.Size(203, 15);
        this.lblPanel.TabIndex = 11;
        this.lblPanel.Text = "Data about the Typical being created:";
        // 
        // btnApply
        // 
        this.btnApply.Enabled = false;
        this.btnApply.Image = global::prideRa.Properties.Resources.Apply;
        this.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
        this.btnApply.Location = new System.Drawing.Point(295, 269);
        this.btnApply.Margin = new System.Windows.Forms.Padding(0);
        this.btnApply.Name = "btnApply";
        this.btnApply.Size = new System.Drawing.Size(111, 40);
        this.btnApply.TabIndex = 35;
        this.btnApply.Text = "Make Typcial";
        this.btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
        this.btnApply.UseVisualStyleBackColor = true;
        this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
        // 
        // btnCancel
        // 
        this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
        this.btnCancel.Image = global::prideRa.Properties.Resources.Cancel;
        this.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
        this.btnCancel.Location = new System.Drawing.Point(6, 269);
        this.btnCancel.Name = "btnCancel";
        this.btnCancel.Size = new System.Drawing.Size(86, 40);
        this.btnCancel.TabIndex = 34;
        this.btnCancel.Text = "Cancel";
        this.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
        this.btnCancel.UseVisualStyleBackColor = true;
        this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
        // 
        // btnSelect
        // 
        this.btnSelect.Image = global::prideRa.Properties.Resources.selectEntities;
        this.btnSelect.Location = new System.Drawing.Point(117, 93);
        this.btnSelect.Name = "btnSelect";
        this.btnSelect.Size = new System.Drawing.Size(32, 32);
        this.btnSelect.TabIndex = 7;
        this.btnSelect.UseVisualStyleBackColor = true;
        this.btnSelect.Click += new System.EventHandler(this.btnSelect_Click);
        // 
        // makeTypicalForm
        // 
        this.AcceptButton = this.btnApply;
        this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
        this.CancelButton = this.btnCancel;
        this.ClientSize = new System.Drawing.Size(411, 313);
        this.Controls.Add(this.btnApply);
        this.Controls.Add(this.btnCancel);
        this.Controls.Add(this.txtbxSelectObjects);
        this.Controls.Add(this.txtbxInsertionPoint);
        this.Controls.Add(this.btnSelect);
        this.Controls.Add(this.btnInsertionPoint);
        this.Controls.Add(this.lblPanel);
        this.Controls.Add(this.lblSelectObjects);
        this.Controls.Add(this.lblInsertionPoint);
        this.Controls.Add(this.txtbxNewTypicalDescription);
        this.Controls.Add(this.lblTypicalDescription);
        this.Controls.Add(this.txtbxNewTypicalName);
        this.Controls.Add(this.lblTypicalName);
        this.Controls.Add(this.pnlData);
        this.MaximizeBox = false;
        this.MaximumSize = new System.Drawing.Size(427, 352);
        this.MinimizeBox = false;
        this.MinimumSize = new System.Drawing.Size(427, 352);
        this.Name = "makeTypicalForm";
        this.ShowIcon = false;
        this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
        this.Text = "Make New Typical";
        this.Load += new System.EventHandler(this.makeTypicalForm_Load);
        this.pnlData.ResumeLayout(false);
        this.pnlData.PerformLayout();
        this.ResumeLayout(false);
        this.PerformLayout();

    }

    #endregion

    /// <summary>
    /// These control fields are created in InitializeComponent. Because btnCancel is the form's
    /// CancelButton, pressing Escape runs btnCancel_Click.
    /// </summary>
    private Label lblTypicalName;
    private TextBox txtbxNewTypicalName;
    private TextBox txtbxNewTypicalDescription;
    private Label lblTypicalDescription;
    private Label lblInsertionPoint;
    private Label lblSelectObjects;
    private Button btnInsertionPoint;
    private TextBox txtbxInsertionPoint;
    private TextBox txtbxSelectObjects;
    private Panel pnlData;
    private Label lblPanel;
    private Label lblcatalogNames;
    private TextBox txtbxcatalogName;
    private TextBox txtbxQuantities;
    private Label lblQuantities;
    private TextBox txtbxEnterprise;
    private Label lblEnterprise;
    private Button btnApply;
    private Button btnCancel;
    private Button btnSelect;

    #endregion WINDOW_FORM_CODE
}
