/*
 * Windows Forms dialog that turns a SIF text file into parts placed in the active AutoCAD drawing.
 * The path comes from Browse or from the text box, and it is stored in the shared
 * psCommon.Methods.zxfPath before OK reads the file's lines. OK walks the lines once and collects
 * each part's fields from key= lines. At each new part number, and at the last line, it hands the
 * collected part to outPN.outPnMethod once per copy. Copies are laid out from one picked point in
 * a grid, in one row per part, or in a single column, stepped by the distance from the combo box.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.Serialization.Formatters.Binary;

using System.Windows.Forms;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using AcadCol = Autodesk.AutoCAD.Colors;
using AcadGi = Autodesk.AutoCAD.GraphicsInterface;

namespace prideRa
{
  public class SifToDWG : System.Windows.Forms.Form
  {
    private Label lblBrowseSIFFile;
    private TextBox txtFileName;
    private Button btnBrowse;
    /// <summary>
    /// One dialog instance is reused for every Browse click.
    /// </summary>
    private OpenFileDialog ofd = new OpenFileDialog();
    private GroupBox grpGlobalSetting;
    private ComboBox cmbDistance;
    private CheckBox chkIncludeQty;

    /// <summary>
    /// Set to true from the first placement until the run ends or the point prompt is cancelled.
    /// </summary>
    public static bool runSifToDWG = false;
    private GroupBox grpPreferences;
    private CheckBox chkQtyInsertedInRows;
    private RadioButton radInsertIntoColumn;
    private RadioButton radInsertIntoGrid;
    private TextBox txtNumberOfColumns;
    private Label lblDistance;
    private Label lblNumberOfColumns;
    private Button btnCanel;
    private Button btnOK;
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components = null;

    public SifToDWG()
    {
      //
      // Required for Windows Form Designer support.
      //
      InitializeComponent();
      // InitializeComponent checks the grid radio before its CheckedChanged handler is attached,
      // so the handler never runs for that default; the rows checkbox is disabled here instead.
      chkQtyInsertedInRows.Enabled = false;

    }

    private void btnBrowse_Click(object sender, EventArgs e)
    {
      // Only *.sif files are listed. On OK the path is shown in the box and also stored in the
      // shared path field.
      ofd.Filter = "SIF|*.sif";
      if (ofd.ShowDialog() == System.Windows.Forms.DialogResult.OK)
      {
        txtFileName.Text = ofd.FileName;
                psCommon.Methods.zxfPath = ofd.FileName;
            }
    }

        /// <summary>
        /// Reads the file once, then walks it line by line, setting the field for each two-letter
        /// key. A part is placed when the next "pn=" line appears, and the last part is placed at
        /// the last line of the file.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Only an empty box is rejected. A path typed by hand is accepted as it stands.
            if (txtFileName.Text == "")
            {
                MessageBox.Show("Please select the file for converting");
                return;
            }
            double distanceCheck;
            // "0" passes this check and places every copy on the picked point.
            if (!double.TryParse(cmbDistance.Text, out distanceCheck))
            {
                MessageBox.Show("Please enter the distance between objects");
                return;
            }
            // The form is hidden before the point prompt, and this method does not show it again.
            this.Hide();
            psCommon.Methods.zxfPath = txtFileName.Text;
            string mark = "";
            string partNumber = "";
            string manufacture = "";
            string code = "";
            string gc = "";
            string t3 = "";
            string t4 = "";
            string t5 = "";
            // The C# literal gives the text \,\ . Each on= value is appended followed by a
            // backslash, so on=A then on=B gives \,\A\B\.
            string option = "\\,\\";

            string tempPartNumber = "";
            double xCoordinate = 0;
            double yCoordinate = 0;
            double zCoordinate = 0;
            double xCoordinate2 = 0;
            double yCoordinate2 = 0;
            int qty = 0;
            // The point is asked for only once per run. All later parts continue from where the
            // layout left off.
            bool pickedPoint = false;

            bool isManufacture = false;
            bool insertWithPartNumber = false;

            int numberOfColumns = 0;
            int tempNumberOfColumns = 0;
            int loop = 0;
            // fileCounter is compared with loop (the line count) to detect the last line.
            // PN_Counter tells the first part number apart from later ones.
            int fileCounter = 0;
            int PN_Counter = 0;
            string[] linesInZXFfile = psCommon.Methods.readZxfFile();
            Document doc = acadApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            Cursor.Current = Cursors.WaitCursor;
            // A null result gives 0, so the last-line test never matches and the loop does not
            // run.
            loop = linesInZXFfile?.Length ?? 0;
            if (linesInZXFfile != null && linesInZXFfile.Length >= 0)
            {
                foreach (string line in linesInZXFfile)
                {
                    fileCounter += 1;
                    // A pn= line that contains a backslash is not treated as a part number and
                    // falls through to the other keys. Each value is taken from the fourth
                    // character on, so the key is expected at the start of the line.
                    if (line.IndexOf("pn=", StringComparison.OrdinalIgnoreCase) >= 0 && line.Contains("\\") == false)
                    {
                        // The first part number starts the current part. Each later one is held in
                        // tempPartNumber and flags the current part for placement once this line
                        // is done.
                        if (PN_Counter < 1)
                        {
                            partNumber = line.Substring(3);
                        }
                        else
                        {
                            tempPartNumber = line.Substring(3);
                            insertWithPartNumber = true;
                        }
                        PN_Counter += 1;
                    }
                    else if (line.IndexOf("mc=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        // Marks that a manufacturer was seen, so on= lines that follow are added
                        // to this part's option text.
                        manufacture = line.Substring(3).Trim();
                        mark = "";
                        isManufacture = true;
                    }
                    else if (line.IndexOf("qt=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        // When unchecked, each part gets one copy whatever the file says. When
                        // checked, a value that is not an integer makes int.Parse throw.
                        if (chkIncludeQty.Checked == true)
                        {
                            qty = int.Parse(line.Substring(3));
                        }
                        else
                        {
                            qty = 1;
                        }
                    }
                    else if (line.IndexOf("tg=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        code = line.Substring(3);
                    }
                    else if (line.IndexOf("gc=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        gc = line.Substring(3);
                    }
                    else if (line.IndexOf("t3=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        t3 = line.Substring(3);
                    }
                    else if (line.IndexOf("t4=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        t4 = line.Substring(3);
                    }
                    else if (line.IndexOf("t5=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        t5 = line.Substring(3);
                    }
                    else if (line.IndexOf("on=", StringComparison.OrdinalIgnoreCase) >= 0)
                    {
                        // On= lines count only after an mc= line in the same part.
                        if (isManufacture == true)
                        {
                            option = option + line.Substring(3);
                            option = option + "\\";

                        }
                    }

                    // The end test is true at the last line, after its data has been read.
                    if (insertWithPartNumber == true || fileCounter == loop)
                    {
                        runSifToDWG = true;

                        if (pickedPoint == false)
                        {
                            PromptPointOptions ppo = new PromptPointOptions("Pick Center Point For Inserting: ");
                            PromptPointResult ppr = ed.GetPoint(ppo);
                            // Cancelling at the first prompt ends the run before anything is
                            // placed, and neither completion message is shown.
                            if (ppr.Status != PromptStatus.OK)
                            {
                                runSifToDWG = false;
                                Cursor.Current = Cursors.Default;
                                return;
                            }
                            pickedPoint = true;



                            // xCoordinate2 keeps the start X so that each new row returns to it.
                            xCoordinate2 = xCoordinate = ppr.Value.X;
                            yCoordinate = ppr.Value.Y;
                        }

                        Cursor.Current = Cursors.WaitCursor;
                        if (radInsertIntoGrid.Checked == true)
                        {
                            // The column count is read again for every part. Text that is not an
                            // integer makes int.Parse throw.
                            numberOfColumns = int.Parse(txtNumberOfColumns.Text.ToString());

                            // tempNumberOfColumns carries over between parts, so the next part
                            // continues in the same row. A column count of zero or less places
                            // nothing.
                            if (tempNumberOfColumns < numberOfColumns)
                            {
                                // With 3 columns, distance 50, start (0,0) and qty 4, copies land
                                // at (0,0), (50,0), (100,0) and then (0,50). The counter is left
                                // at 1 for the next part.
                                while (qty >= 1)
                                {
                                    outPN.outPnMethod(mark, partNumber, manufacture, xCoordinate, yCoordinate, zCoordinate,
                                            yCoordinate2, code, gc, t3, t4, t5, option);

                                    // Spacing is read from the combo text on every step. It is
                                    // checked to be a number before placement starts.
                                    xCoordinate = xCoordinate + double.Parse(cmbDistance.Text);
                                    qty = qty - 1;
                                    tempNumberOfColumns = tempNumberOfColumns + 1;
                                    // The option text is cleared after the first copy, so only
                                    // that copy receives the collected options.
                                    option = "\\,\\";
                                    if (tempNumberOfColumns == numberOfColumns)
                                    {
                                        yCoordinate = yCoordinate + double.Parse(cmbDistance.Text);
                                        tempNumberOfColumns = 0;
                                        xCoordinate = xCoordinate2;
                                    }
                                }
                            }
                        }

                        else if (radInsertIntoColumn.Checked == true && chkQtyInsertedInRows.Checked == true)
                        {
                            // With distance 50, start (0,0) and qty 3, copies land at (0,0),
                            // (50,0), (100,0). The next part then starts at (0,50).
                            while (qty >= 1)
                            {

                                outPN.outPnMethod(mark, partNumber, manufacture, xCoordinate, yCoordinate, zCoordinate,
                                                yCoordinate2, code, gc, t3, t4, t5, option);

                                xCoordinate = xCoordinate + double.Parse(cmbDistance.Text);
                                qty = qty - 1;
                                option = "\\,\\";
                                if (qty == 0)
                                {
                                    yCoordinate = yCoordinate + double.Parse(cmbDistance.Text);
                                    xCoordinate = xCoordinate2;
                                }

                            }
                        }
                        else
                        {
                            // Each copy is stacked one step up in Y at the start X. For example,
                            // qty 2 from (0,0) with distance 50 gives (0,0) and (0,50).
                            while (qty >= 1)
                            {
                                outPN.outPnMethod(mark, partNumber, manufacture, xCoordinate, yCoordinate, zCoordinate,
                                                        yCoordinate2, code, gc, t3, t4, t5, option);
                                yCoordinate = yCoordinate + double.Parse(cmbDistance.Text);
                                xCoordinate = xCoordinate2;
                                qty = qty - 1;
                                option = "\\,\\";
                            }
                        }
                        // Only these fields are reset. code, gc, t3, t4 and t5 keep their values
                        // for later parts that lack those lines. qty is 0 after any of the loops,
                        // so a part with no qt= line places nothing.
                        isManufacture = false;
                        mark = "";
                        // The held part number becomes the current part, ready to collect the
                        // lines that follow.
                        partNumber = tempPartNumber;
                        insertWithPartNumber = false;
                        manufacture = "";

                    }
                }
            }

            // Reached after the whole file has been read, whether or not anything was placed.
            runSifToDWG = false;
            Cursor.Current = Cursors.Default;
            // The flag is cleared after the message, so the next run starts without an error.
            if (outPN.checkError == true)
            {
                MessageBox.Show("Converting completed with error! " + outPN.tempPartNumber + " was not found");
                outPN.checkError = false;
            }
            else
            {
                MessageBox.Show("Converting completed successfully");
            }

        }
    private void btnCanel_Click(object sender, EventArgs e)
    {
      // Closes the dialog without reading the file.
      this.Close();
    }

    private void radInsertIntoGrid_CheckedChanged(object sender, EventArgs e)
    {
      // Each radio button acts only when it becomes checked, so the controls are switched once per
      // change and not again when the other button clears.
      if (radInsertIntoGrid.Checked == true)
      {
        chkQtyInsertedInRows.Enabled = false;
        txtNumberOfColumns.Enabled = true;
      }
    }

    private void radInsertIntoColumn_CheckedChanged(object sender, EventArgs e)
    {
      // Column mode ignores the column count and lets the user choose one row per part.
      if (radInsertIntoColumn.Checked == true)
      {
        txtNumberOfColumns.Enabled = false;
        chkQtyInsertedInRows.Enabled = true;
      }
    }

    private void SifToDWG_Load(object sender, EventArgs e)
    {
      // If the catalog reader control does not exist yet, the catalog palette is created and kept
      // hidden.
      if (CatalogPaletteControl.catalogReaderControl1 == null)
      {
        CatalogPalette.CreateCatalogPalette();
        CatalogPalette.psPaletteSet.Visible = false;
      }
    }

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    /// <summary>
    /// Required method for Designer support.
    /// </summary>
    private void InitializeComponent()
    {
      this.lblBrowseSIFFile = new System.Windows.Forms.Label();
      this.txtFileName = new System.Windows.Forms.TextBox();
      this.btnBrowse = new System.Windows.Forms.Button();
      this.grpGlobalSetting = new System.Windows.Forms.GroupBox();
      this.lblDistance = new System.Windows.Forms.Label();
      this.cmbDistance = new System.Windows.Forms.ComboBox();
      this.chkIncludeQty = new System.Windows.Forms.CheckBox();
      this.grpPreferences = new System.Windows.Forms.GroupBox();
      this.lblNumberOfColumns = new System.Windows.Forms.Label();
      this.chkQtyInsertedInRows = new System.Windows.Forms.CheckBox();
      this.radInsertIntoColumn = new System.Windows.Forms.RadioButton();
      this.radInsertIntoGrid = new System.Windows.Forms.RadioButton();
      this.txtNumberOfColumns = new System.Windows.Forms.TextBox();
      this.btnCanel = new System.Windows.Forms.Button();
      this.btnOK = new System.Windows.Forms.Button();
      this.grpGlobalSetting.SuspendLayout();
      this.grpPreferences.SuspendLayout();
      this.SuspendLayout();
      // 
      // lblBrowseSIFFile
      // 
      this.lblBrowseSIFFile.AutoSize = true;
      this.lblBrowseSIFFile.Location = new System.Drawing.Point(13, 13);
      this.lblBrowseSIFFile.Name = "lblBrowseSIFFile";
      this.lblBrowseSIFFile.Size = new System.Drawing.Size(98, 13);
      this.lblBrowseSIFFile.TabIndex = 0;
      this.lblBrowseSIFFile.Text = "Browse for SIF File:";
      // 
      // txtFileName
      // 
      this.txtFileName.Location = new System.Drawing.Point(12, 29);
      this.txtFileName.Name = "txtFileName";
      this.txtFileName.Size = new System.Drawing.Size(149, 20);
      this.txtFileName.TabIndex = 1;
      // 
      // btnBrowse
      // 
      this.btnBrowse.Location = new System.Drawing.Point(212, 26);
      this.btnBrowse.Name = "btnBrowse";
      this.btnBrowse.Size = new System.Drawing.Size(75, 23);
      this.btnBrowse.TabIndex = 2;
      this.btnBrowse.Text = "Browse";
      this.btnBrowse.UseVisualStyleBackColor = true;
      this.btnBrowse.Click += new System.EventHandler(this.btnBrowse_Click);
      // 
      // grpGlobalSetting
      // 
      this.grpGlobalSetting.Controls.Add(this.lblDistance);
      this.grpGlobalSetting.Controls.Add(this.cmbDistance);
      this.grpGlobalSetting.Controls.Add(this.chkIncludeQty);
      this.grpGlobalSetting.Location = new System.Drawing.Point(12, 65);
      this.grpGlobalSetting.Name = "grpGlobalSetting";
      this.grpGlobalSetting.Size = new System.Drawing.Size(275, 62);
      this.grpGlobalSetting.TabIndex = 4;
      this.grpGlobalSetting.TabStop = false;
      this.grpGlobalSetting.Text = "Global Setting";
      // 
      // lblDistance
      // 
      this.lblDistance.AutoSize = true;
      this.lblDistance.Location = new System.Drawing.Point(134, 11);
      this.lblDistance.Name = "lblDistance";
      this.lblDistance.Size = new System.Drawing.Size(132, 13);
      this.lblDistance.TabIndex = 2;
      this.lblDistance.Text = "Distance between Objects";
      // 
      // cmbDistance
      // 
      this.cmbDistance.FormattingEnabled = true;
      this.cmbDistance.Items.AddRange(new object[] {
            "0",
            "50",
            "75",
            "100",
            "125",
            "150",
            "175",
            "200"});
      this.cmbDistance.Location = new System.Drawing.Point(137, 33);
      this.cmbDistance.Name = "cmbDistance";
      this.cmbDistance.Size = new System.Drawing.Size(121, 21);
      this.cmbDistance.TabIndex = 1;
      // 
      // chkIncludeQty
      // 
      this.chkIncludeQty.AutoSize = true;
      this.chkIncludeQty.Location = new System.Drawing.Point(10, 27);
      this.chkIncludeQty.Name = "chkIncludeQty";
      this.chkIncludeQty.Size = new System.Drawing.Size(80, 17);
      this.chkIncludeQty.TabIndex = 0;
      this.chkIncludeQty.Text = "Include Qty";
      this.chkIncludeQty.UseVisualStyleBackColor = true;
      // 
      // grpPreferences
      // 
      this.grpPreferences.Controls.Add(this.lblNumberOfColumns);
      this.grpPreferences.Controls.Add(this.chkQtyInsertedInRows);
      this.grpPreferences.Controls.Add(this.radInsertIntoColumn);
      this.grpPreferences.Controls.Add(this.radInsertIntoGrid);
      this.grpPreferences.Controls.Add(this.txtNumberOfColumns);
      this.grpPreferences.Location = new System.Drawing.Point(12, 133);
      this.grpPreferences.Name = "grpPreferences";
      this.grpPreferences.Size = new System.Drawing.Size(275, 110);
      this.grpPreferences.TabIndex = 5;
      this.grpPreferences.TabStop = false;
      this.grpPreferences.Text = "Preferences";
      // 
      // lblNumberOfColumns
      // 
      this.lblNumberOfColumns.AutoSize = true;
      this.lblNumberOfColumns.Location = new System.Drawing.Point(7, 59);
      this.lblNumberOfColumns.Name = "lblNumberOfColumns";
      this.lblNumberOfColumns.Size = new System.Drawing.Size(69, 13);
      this.lblNumberOfColumns.TabIndex = 6;
      this.lblNumberOfColumns.Text = "# of Columns";
      // 
      // chkQtyInsertedInRows
      // 
      this.chkQtyInsertedInRows.AutoSize = true;
      this.chkQtyInsertedInRows.Location = new System.Drawing.Point(131, 78);
      this.chkQtyInsertedInRows.Name = "chkQtyInsertedInRows";
      this.chkQtyInsertedInRows.Size = new System.Drawing.Size(123, 17);
      this.chkQtyInsertedInRows.TabIndex = 5;
      this.chkQtyInsertedInRows.Text = "Qty inserted in Rows";
      this.chkQtyInsertedInRows.UseVisualStyleBackColor = true;
      // 
      // radInsertIntoColumn
      // 
      this.radInsertIntoColumn.AutoSize = true;
      this.radInsertIntoColumn.Location = new System.Drawing.Point(133, 29);
      this.radInsertIntoColumn.Name = "radInsertIntoColumn";
      this.radInsertIntoColumn.Size = new System.Drawing.Size(109, 17);
      this.radInsertIntoColumn.TabIndex = 4;
      this.radInsertIntoColumn.TabStop = true;
      this.radInsertIntoColumn.Text = "Insert into Column";
      this.radInsertIntoColumn.UseVisualStyleBackColor = true;
      this.radInsertIntoColumn.CheckedChanged += new System.EventHandler(this.radInsertIntoColumn_CheckedChanged);
      // 
      // radInsertIntoGrid
      // 
      this.radInsertIntoGrid.AutoSize = true;
      this.radInsertIntoGrid.Checked = true;
      this.radInsertIntoGrid.Location = new System.Drawing.Point(6, 29);
      this.radInsertIntoGrid.Name = "radInsertIntoGrid";
      this.radInsertIntoGrid.Size = new System.Drawing.Size(93, 17);
      this.radInsertIntoGrid.TabIndex = 3;
      this.radInsertIntoGrid.TabStop = true;
      this.radInsertIntoGrid.Text = "Insert into Grid";
      this.radInsertIntoGrid.UseVisualStyleBackColor = true;
      this.radInsertIntoGrid.CheckedChanged += new System.EventHandler(this.radInsertIntoGrid_CheckedChanged);
      // 
      // txtNumberOfColumns
      // 
      this.txtNumberOfColumns.Location = new System.Drawing.Point(6, 78);
      this.txtNumberOfColumns.Name = "txtNumberOfColumns";
      this.txtNumberOfColumns.Size = new System.Drawing.Size(69, 20);
      this.txtNumberOfColumns.TabIndex = 2;
      this.txtNumberOfColumns.Text = "10";
      // 
      // btnCanel
      // 
      this.btnCanel.Location = new System.Drawing.Point(12, 260);
      this.btnCanel.Name = "btnCanel";
      this.btnCanel.Size = new System.Drawing.Size(75, 23);
      this.btnCanel.TabIndex = 6;
      this.btnCanel.Text = "Cancel";
      this.btnCanel.UseVisualStyleBackColor = true;
      this.btnCanel.Click += new System.EventHandler(this.btnCanel_Click);
      // 
      // btnOK
      // 
      this.btnOK.Location = new System.Drawing.Point(212, 260);
      this.btnOK.Name = "btnOK";
      this.btnOK.Size = new System.Drawing.Size(75, 23);
      this.btnOK.TabIndex = 7;
      this.btnOK.Text = "OK";
      this.btnOK.UseVisualStyleBackColor = true;
      this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
      // 
      // SifToDWG
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
      this.ClientSize = new System.Drawing.Size(301, 295);
      this.Controls.Add(this.btnOK);
      this.Controls.Add(this.btnCanel);
      this.Controls.Add(this.grpPreferences);
      this.Controls.Add(this.grpGlobalSetting);
      this.Controls.Add(this.btnBrowse);
      this.Controls.Add(this.txtFileName);
      this.Controls.Add(this.lblBrowseSIFFile);
      this.MaximizeBox = false;
      this.MaximumSize = new System.Drawing.Size(317, 334);
      this.MinimizeBox = false;
      this.MinimumSize = new System.Drawing.Size(317, 334);
      this.Name = "SifToDWG";
      this.Text = "SIF To Drawing";
      this.Load += new System.EventHandler(this.SifToDWG_Load);
      this.grpGlobalSetting.ResumeLayout(false);
      this.grpGlobalSetting.PerformLayout();
      this.grpPreferences.ResumeLayout(false);
      this.grpPreferences.PerformLayout();
      this.ResumeLayout(false);
      this.PerformLayout();
    }
  }
}
