/*
 * Lets the user pick block references in the active AutoCAD drawing and lists the extended data
 * each one carries under the "xData" application name in a grid, one row per block. The form's
 * Load event runs DisplayXData. DisplayXData prompts for a selection limited to INSERT entities
 * and builds a new DataTable with an auto-numbered Id column followed by 31 text columns. It
 * copies each block's xdata values into those columns by position and binds the table to the
 * docked grid. All reading happens inside one transaction, committed after the last row is added.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    public class DisplayXDataForm : Form
    {
        /// <summary>
        /// Rebuilt on every DisplayXData call, so each run replaces the earlier rows instead of
        /// appending to them.
        /// </summary>
        private DataTable dt;
        private DataGridView grid;
        private System.ComponentModel.IContainer components;

        public DisplayXDataForm()
        {
            InitializeComponent();
        }

        private void DisplayXDataForm_Load(object sender, EventArgs e)
        {
            DisplayXData();
        }
        /// <summary>
        /// Public, so it can be called again to prompt and bind anew; a cancelled prompt returns
        /// before dt or the grid is touched, leaving any earlier rows shown.
        /// </summary>
        public void DisplayXData()
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            var tm = db.TransactionManager;

            using (Transaction tr = tm.StartTransaction())
            {
                try
                {
                    // The DXF entity-type filter keeps everything but block references (INSERT)
                    // out of the selection set.
                    SelectionFilter filter = new SelectionFilter(new[] { new TypedValue((int)DxfCode.Start, "INSERT") });
                    PromptSelectionOptions selectOptions = new PromptSelectionOptions();
                    selectOptions.MessageForAdding = "Select block references: ";
                    PromptSelectionResult selectResult = ed.GetSelection(selectOptions, filter);

                    // Escape or a cancelled prompt gives a status other than OK and ends the
                    // method without any message.
                    if (selectResult.Status != PromptStatus.OK)
                    {
                        return;
                    }

                    ObjectId[] idArray = selectResult.Value.GetObjectIds();

                    dt = new DataTable("xData");
                    // The table numbers Id itself (1, 2, 3 …), so it takes column 0 and needs no
                    // xdata value.
                    DataColumn col = new DataColumn("Id", Type.GetType("System.Int32"));
                    col.Unique = true;
                    col.AllowDBNull = false;
                    col.AutoIncrement = true;
                    col.AutoIncrementSeed = 1;       //настройка AutoIncrement
                    col.AutoIncrementStep = 1;
                    dt.Columns.Add(col);

                    dt.Columns.Add("2d Block Name", typeof(System.String));
                    dt.Columns.Add("3d Block Name", typeof(System.String));
                    dt.Columns.Add("Part Number", typeof(System.String));
                    dt.Columns.Add("options", typeof(System.String));
                    dt.Columns.Add("iText", typeof(System.String));
                    dt.Columns.Add("iText2", typeof(System.String));
                    dt.Columns.Add("iText3", typeof(System.String));
                    dt.Columns.Add("iText4", typeof(System.String));
                    dt.Columns.Add("iText5", typeof(System.String));
                    dt.Columns.Add("iText6", typeof(System.String));
                    dt.Columns.Add("Default Block Height", typeof(System.String));
                    dt.Columns.Add("conn1", typeof(System.String));
                    dt.Columns.Add("conn2", typeof(System.String));
                    dt.Columns.Add("conn3", typeof(System.String));
                    dt.Columns.Add("conn4", typeof(System.String));
                    dt.Columns.Add("Part Description", typeof(System.String));
                    dt.Columns.Add("Extended Part Description", typeof(System.String));
                    dt.Columns.Add("Expanded Description", typeof(System.String));
                    dt.Columns.Add("Enterprise Code", typeof(System.String));
                    dt.Columns.Add("Catalog Code", typeof(System.String));
                    dt.Columns.Add("Enterprise Description", typeof(System.String));
                    dt.Columns.Add("Quantity", typeof(System.String));
                    dt.Columns.Add("Weight", typeof(System.String));
                    dt.Columns.Add("Volume", typeof(System.String));
                    dt.Columns.Add("List Price", typeof(System.String));
                    dt.Columns.Add("Model Description ", typeof(System.String));
                    dt.Columns.Add("Price Zone", typeof(System.String));
                    dt.Columns.Add("Image File Name", typeof(System.String));
                    dt.Columns.Add("Part classification", typeof(System.String));
                    dt.Columns.Add("Generic Code", typeof(System.String));
                    dt.Columns.Add("Table of Contents Index", typeof(System.String));
                    dt.PrimaryKey = new DataColumn[] { dt.Columns["Id"] };

                    foreach (ObjectId id in idArray)
                    {
                        BlockReference blkRef = tr.GetObject(id, OpenMode.ForRead) as BlockReference;
                        ResultBuffer result = blkRef.GetXDataForApplication("xData");

                        if (blkRef != null && result != null)
                        {
                            // The first element of an xdata result buffer is the registered
                            // application name, so the values shown start at args[1].
                            TypedValue[] args = result.AsArray();

                            DataRow dr = dt.NewRow();
                            // Positions map straight onto columns: args[1] goes to "2d Block Name"
                            // (column 1), args[2] to "3d Block Name", and so on, so the xdata
                            // values must be stored in the same order as the columns above; fewer
                            // values leave the remaining cells empty.
                            for (int i = 1; i < args.Length; i++)
                            {
                                dr[i] = args[i].Value;
                            }
                            dt.Rows.Add(dr);
                        }
                    }
                    grid.DataSource = dt;
                    // Commit closes the read-only transaction; on the early return or an exception
                    // the using block disposes it uncommitted, which aborts it without changing
                    // the drawing.
                    tr.Commit();
                }
                catch (Autodesk.AutoCAD.Runtime.Exception ex)
                {
                    // Only AutoCAD runtime exceptions are caught and echoed to the command line;
                    // any other exception type leaves the method.
                    ed.WriteMessage("Exception: " + ex.Message);
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            SuspendLayout();

            AutoScaleDimensions = new SizeF(96F, 96F);
            AutoScaleMode = AutoScaleMode.Dpi;
            ClientSize = new Size(910, 210);
            Name = "DisplayXDataForm";
            StartPosition = FormStartPosition.CenterScreen;

            Text = "DisplayXDataForm";
            grid = new DataGridView();
            grid.Dock = DockStyle.Fill;
            Controls.Add(grid);

            Load += DisplayXDataForm_Load;

            ResumeLayout(false);
        }
    }
}
