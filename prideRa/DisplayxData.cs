/*
 * Loads extended data from block references picked in the AutoCAD drawing into a SQLite table,
 * shows that table in a grid for editing, and writes the edited values back onto the same blocks.
 * On load, displayxDataFromDB rebuilds xDataTable and fills the DataSet `ds` through `adapter`,
 * and it leaves `con` open. Save Changes pushes grid edits to SQLite through a command builder on
 * that adapter. GetArrayFromDB then reads the rows back over the still-open connection, and only
 * after that is `con` closed. IdArrayXData links load and save by row position, so it must not
 * change between the two steps.
 */
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using System;
using System.Collections.Generic;
using System.Data.SQLite;
using System.Linq;
using System.Windows.Forms;
using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;

namespace prideRa
{

    public partial class DisplayXData : Form
    {
        /// <summary>
        /// Replaced at load by an adapter built on SELECT * FROM xDataTable; the command builder
        /// made at save derives its UPDATE, INSERT and DELETE from that select.
        /// </summary>
        SQLiteDataAdapter adapter = new SQLiteDataAdapter();
        SQLiteCommandBuilder cmb;
        /// <summary>
        /// Location of the SQLite file that `con` opens.
        /// </summary>
        static string path = @"C:\Temp\SimpleDataBase.pmx";

        System.Data.SQLite.SQLiteConnection con = new SQLiteConnection("Data Source=" + path);
        /// <summary>
        /// Stays null until a load reaches the fill step; btnSave_Click uses null to mean there is
        /// nothing to save.
        /// </summary>
        System.Data.DataSet ds;
        /// <summary>
        /// Block ids whose rows are written back on save, in the same order as the table rows.
        /// </summary>
        ObjectId[] IdArrayXData;

        public DisplayXData()
        {
            InitializeComponent();
        }

        private void DisplayXData_Load(object sender, EventArgs e)
        {
            displayxDataFromDB();
        }

        // logic to read data from the table and display in the datagridview
        private void displayxDataFromDB()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            Transaction tr = HostApplicationServices.WorkingDatabase.TransactionManager.StartTransaction();
            try
            {
                //This filter for block references
                SelectionFilter blockOnly = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT") });
                PromptSelectionOptions pso = new PromptSelectionOptions();
                pso.MessageForAdding = "Select block references: ";
                PromptSelectionResult psr = ed.GetSelection(pso, blockOnly);
                // A cancelled or empty selection returns before the connection opens, so `ds`
                // stays null.
                if (psr.Status != PromptStatus.OK)
                    return;
                ObjectId[] ids = psr.Value.GetObjectIds();
                // The blocks that get a row below are kept, in the rows' order, because the save
                // step writes back to them.
                IdArrayXData = ids.Where(id => ((BlockReference)tr.GetObject(id, OpenMode.ForRead)).GetXDataForApplication("xData") != null).ToArray();

                con.Open();
                // Drops and recreates the table on every load, so it holds only this selection's
                // rows. AUTOINCREMENT numbers them in insertion order, and ID comes first, ahead
                // of 31 text columns.
                SQLiteCommand cmd = new SQLiteCommand("DROP TABLE IF EXISTS xDataTable; CREATE TABLE xDataTable(" +
                    "ID INTEGER PRIMARY KEY  AUTOINCREMENT, '2D_BLOCK_NAME' CHAR(50), '3DBLOCK_NAME' CHAR(50), 'PART_NUM' CHAR(50), OPTIONS CHAR(50), iTEXT CHAR(50)," +
                    "iTEXT2 CHAR(50), iTEXT3 CHAR(50), iTEXT4 CHAR(50), iTEXT5 CHAR(50), iTEXT6 CHAR(50), 'DEFAULT_BLOCK_HEIGHT' CHAR(50), CONN1 CHAR(50), CONN2 CHAR(50), CONN3 CHAR(50), CONN4 CHAR(50)," +
                    " 'PART_DESCRIP' CHAR(50), 'EXTENDED_PART_DESCRIP' CHAR(50), 'EXPANDED_DESCRIP' CHAR(50)," +
                    "'ENTERPRISE_CODE' CHAR(50), 'CATALOG_CODE' CHAR(50), 'ENTERPRISE_DESCRIP' CHAR(50), QUANTITY CHAR(50), WEIGHT CHAR(50), VOLUME CHAR(50)," +
                    " 'LIST_PRICE' CHAR(50), 'MODEL_DESCRIP' CHAR(50), 'PRICE_ZONE' CHAR(50), 'IMAGE_FILE_NAME' CHAR(50)," +
                    "'PART_CLASSIFICATION' CHAR(50), 'GENERIC_CODE' CHAR(50), 'TABLE_OF_CONTENTS_INDEX' CHAR(50))", con);
                cmd.ExecuteNonQuery();
                //Looping through selected block references

                foreach (ObjectId id in ids)
                {
                    BlockReference br = (BlockReference)tr.GetObject(id, OpenMode.ForRead);
                    ResultBuffer rb = br.GetXDataForApplication("xData");
                    // Skips blocks without "xData" entries, which matches the ids kept in
                    // IdArrayXData above.
                    if ((br != null) && (rb != null))
                    {
                        TypedValue[] tvs = rb.AsArray();

                        // Each block's insert commits in its own SQLite transaction.
                        using (SQLiteTransaction sqlTransaction = con.BeginTransaction())
                        {
                            // Set command text and execute
                            cmd.CommandText = "INSERT INTO xDataTable ('2D_BLOCK_NAME', '3DBLOCK_NAME', 'PART_NUM', OPTIONS, iTEXT,iTEXT2, iTEXT3, iTEXT4, iTEXT5, iTEXT6, 'DEFAULT_BLOCK_HEIGHT', CONN1, CONN2, CONN3, CONN4," +
                                " 'PART_DESCRIP', 'EXTENDED_PART_DESCRIP', 'EXPANDED_DESCRIP'," +
                                "'ENTERPRISE_CODE', 'CATALOG_CODE', 'ENTERPRISE_DESCRIP', QUANTITY, WEIGHT, VOLUME," +
                                " 'LIST_PRICE', 'MODEL_DESCRIP', 'PRICE_ZONE', 'IMAGE_FILE_NAME'," +
                                "'PART_CLASSIFICATION', 'GENERIC_CODE', 'TABLE_OF_CONTENTS_INDEX') " +
                                "VALUES (@p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16," +
                                " @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31);";
                            // `cmd` is reused for every block, so the previous block's @p1..@p31
                            // must be cleared before they are added again.
                            cmd.Parameters.Clear();
                            // Entry 0 of the buffer is the application name entry, so k starts at
                            // 1. Entries 1 to 31 fill @p1 to @p31, and a null value is stored as
                            // an empty string. A block therefore needs at least 32 xdata entries.
                            for (int k = 1; k <= 31; k++)
                                cmd.Parameters.AddWithValue("@p" + k, tvs[k].Value?.ToString() ?? string.Empty);
                            cmd.ExecuteNonQuery();

                            // Commit the transaction
                            sqlTransaction.Commit();
                        }
                    }
                }
                tr.Commit();
                // The fill opens no new connection here: `con` is still open from the table
                // rebuild and stays open for the save step.
                adapter = new SQLiteDataAdapter("SELECT * FROM xDataTable", con);
                ds = new System.Data.DataSet();
                adapter.Fill(ds);
                // Binds the grid straight to the filled table in place of the designer's binding
                // source.
                dataGridView1.DataSource = ds.Tables[0];
            }
            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                ed.WriteMessage("Exception: " + ex.Message);
            }
            finally
            {
                // Disposes the AutoCAD transaction whether or not it was committed.
                tr.Dispose();
            }
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            // A cancelled selection loads no table, so there is nothing to save.
            if (ds == null)
            {
                Close();
                return;
            }
            // The builder works from the adapter's select, which includes the ID primary key.
            // OverwriteChanges makes the generated UPDATE and DELETE match rows by key alone, not
            // by their old values.
            cmb = new SQLiteCommandBuilder(adapter);
            cmb.ConflictOption = System.Data.ConflictOption.OverwriteChanges;
            // Sends the grid's added, changed and deleted rows to xDataTable before they are read
            // back.
            adapter.Update(ds.Tables[0]);
            // Must run before con.Close, because GetArrayFromDB reads over this connection.
            GetArrayFromDB();
            con.Close();
            Close();

        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        //Inserts the xdata of the selected block references into the DB
        private void PopulateDatabase()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            Transaction tr = HostApplicationServices.WorkingDatabase.TransactionManager.StartTransaction();
            try
            {
                //This filter for block references
                SelectionFilter blockOnly = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT") });
                PromptSelectionOptions pso = new PromptSelectionOptions();
                pso.MessageForAdding = "Select block references: ";
                PromptSelectionResult psr = ed.GetSelection(pso, blockOnly);
                if (psr.Status != PromptStatus.OK)
                    return;
                ObjectId[] ids = psr.Value.GetObjectIds();
                // Stores every selected id, including blocks that get no row.
                IdArrayXData = ids;

                //Looping through selected block references

                foreach (ObjectId id in ids)
                {
                    BlockReference br = (BlockReference)tr.GetObject(id, OpenMode.ForRead);
                    ResultBuffer rb = br.GetXDataForApplication("xData");
                    if ((br != null) && (rb != null))
                    {
                        TypedValue[] tvs = rb.AsArray();

                        // Opens the connection for each block and closes it after that block's
                        // insert.
                        con.Open();

                        using (SQLiteCommand cmd = new SQLiteCommand(con))
                        {
                            using (SQLiteTransaction sqlTransaction = con.BeginTransaction())
                            {

                                // Set command text and execute
                                cmd.CommandText = @"INSERT INTO xDataTable ('2D_BLOCK_NAME', '3DBLOCK_NAME', 'PART_NUM', OPTIONS, iTEXT,iTEXT2, iTEXT3, iTEXT4, iTEXT5, iTEXT6, 'DEFAULT_BLOCK_HEIGHT', CONN1, CONN2, CONN3, CONN4,
                                'PART_DESCRIP', 'EXTENDED_PART_DESCRIP', 'EXPANDED_DESCRIP',
                                'ENTERPRISE_CODE', 'CATALOG_CODE', 'ENTERPRISE_DESCRIP', QUANTITY, WEIGHT, VOLUME,
                                'LIST_PRICE', 'MODEL_DESCRIP', 'PRICE_ZONE', 'IMAGE_FILE_NAME',
                                'PART_CLASSIFICATION', 'GENERIC_CODE', 'TABLE_OF_CONTENTS_INDEX') 
                                VALUES (@p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16,
                                @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31);";
                                // As in the load, k skips the application name entry at index 0.
                                for (int k = 1; k <= 31; k++)
                                    cmd.Parameters.AddWithValue("@p" + k, tvs[k].Value?.ToString() ?? string.Empty);
                                cmd.ExecuteNonQuery();

                                // Commit the transaction
                                sqlTransaction.Commit();
                            }
                        }
                        con.Close();
                    }
                }
                tr.Commit();
            }

            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                ed.WriteMessage("Exception: " + ex.Message);
            }
            finally
            {
                tr.Dispose();
            }
        }

        private void GetArrayFromDB()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            Transaction tr = HostApplicationServices.WorkingDatabase.TransactionManager.StartTransaction();
            try
            {

                SQLiteDataReader sqlite_datareader;
                SQLiteCommand sqlite_cmd;
                string text = "SELECT * FROM xDataTable";
                // Uses the connection left open by displayxDataFromDB.
                sqlite_cmd = con.CreateCommand();
                sqlite_cmd.CommandText = text;
                sqlite_datareader = sqlite_cmd.ExecuteReader();

                List<string> messages = new List<string>();
                // The loop runs once per kept id, so the number of kept ids, not the number of
                // rows, sets how many blocks are written.
                foreach (ObjectId id in IdArrayXData)
                {
                    // Rows are paired with the kept ids by position: the n-th row read goes onto
                    // the n-th block that got a row at load time.
                    sqlite_datareader.Read();
                    // Opened for write because its XData is replaced below.
                    BlockReference br = (BlockReference)tr.GetObject(id, OpenMode.ForWrite);
                    // Field 0 is ID and is skipped. With 32 columns, i runs from 1 to 31, giving
                    // msg[0] to msg[30].
                    for (int i = 1; i < sqlite_datareader.FieldCount; i++)
                    {
                        messages.Add(sqlite_datareader.GetValue(i).ToString());
                    }
                    string[] msg = messages.ToArray();
                    // The buffer starts with the application name "XData", followed by the 31
                    // column values as ASCII strings, in table column order.
                    ResultBuffer rb = new ResultBuffer(
                     new TypedValue((int)DxfCode.ExtendedDataRegAppName, "XData"),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[0]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[1]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[2]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[3]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[4]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[5]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[6]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[7]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[8]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[9]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[10]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[11]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[12]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[13]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[14]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[15]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[16]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[17]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[18]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[19]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[20]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[21]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[22]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[23]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[24]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[25]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[26]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[27]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[28]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[29]),
                     new TypedValue((int)DxfCode.ExtendedDataAsciiString, msg[30])
                     );
                    // Assigning XData writes this buffer to the block within the open transaction.
                    br.XData = rb;
                    rb.Dispose();
                    // Empties the list so that the next block's msg[0] is its own first column and
                    // not this block's.
                    messages.Clear();
                }
                // The reader is closed before the commit, so the connection is free for the
                // caller's con.Close.
                sqlite_datareader.Close();
                tr.Commit();

            }
            catch (System.Exception)
            {

                // Rethrows with the original stack; the transaction is not committed, so no block
                // is changed.
                throw;
            }
        }
    }
}
