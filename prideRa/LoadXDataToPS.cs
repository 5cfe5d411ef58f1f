/*
 * Loads block references picked in the active AutoCAD drawing into a SQLite file in the temp
 * folder. Project-symbol blocks are priced through the catalog palette and stored as item rows,
 * option rows and block-to-item links. SelectXData does the load, merging blocks whose part
 * number, tags and options match a stored row, then shows the rows in a modal grid with the summed
 * extended price. UpdateDataGridView writes grid edits back and pushes tags, codes and options
 * onto the blocks; ReOption re-prices one row's options. All share the static connection, saved
 * selection and grid, so SelectXData must run first.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Runtime;
using System.Data.SQLite;
using System.Collections.Generic;
using System.Threading;
using Common;
using System.Linq;
using static psAcCommon.Methods;
using blockTools;
using psAcCommon;
using EnterpriseManagerControl.v8;

namespace prideRa
{
    /// <summary>
    /// Everything is held as static state, so one load and its follow-up edits share the same
    /// database file, connection, selection and grid. A second SelectXData replaces the saved
    /// selection and grid, and it empties the tables before loading again.
    /// </summary>
    class LoadXDataToPS
    {
        /// <summary>
        /// The database file sits in the user's temp folder under a fixed name. The spDB wrapper
        /// and the raw SQL on con below both work on this same file.
        /// </summary>
        static string path = System.IO.Path.GetTempPath() + @"SimpleDataBase.pmx";
        static string dbfile = path;
        /// <summary>
        /// Wrapper over the same file. Its CreateDatabase and Insert methods are mixed with
        /// hand-written SQL through con, so the table and column names in the queries below must
        /// match the ones this wrapper creates.
        /// </summary>
        static LanleVel.Specification.Database spDB = new LanleVel.Specification.Database(dbfile);
        /// <summary>
        /// One ItemData instance is reused for every new item row, and each field is overwritten
        /// before InsertItemData. The merge path borrows its Quantity as scratch space and sets it
        /// back to 0.
        /// </summary>
        static LanleVel.Specification.DataDefinitions.ItemData partData = new LanleVel.Specification.DataDefinitions.ItemData();
        /// <summary>
        /// Reused for every option row. After each insert, Prompt and Description are set to a
        /// single space and Price to 0, so an option that lacks a matching prompt, description or
        /// price is stored with those values instead of the previous option's.
        /// </summary>
        static LanleVel.Specification.DataDefinitions.OptionData optionData = new LanleVel.Specification.DataDefinitions.OptionData();
        static LanleVel.Specification.DataDefinitions.AttributeData attributeData = new LanleVel.Specification.DataDefinitions.AttributeData();
        /// <summary>
        /// Link record between a drawing block and an item row: BlockID is the ObjectId text and
        /// PartID is the ITEM_DATA ID. The update methods later look blocks up by that same text in
        /// CAD_BLOCK_DATA.
        /// </summary>
        static LanleVel.Specification.DataDefinitions.CADBlockInformation blockData = new LanleVel.Specification.DataDefinitions.CADBlockInformation();
        /// <summary>
        /// Selection saved by SelectXData and walked by every update method. It is null until a
        /// selection has been confirmed, and it keeps all blocks of the last pick even when none of
        /// them were project symbols.
        /// </summary>
        static ObjectId[] IdArrayXData;
        /// <summary>
        /// Grid owned by the DisplayFromDB dialog. SelectXData binds it to the query result, and
        /// UpdateDataGridView and ReOption read and write its cells afterwards.
        /// </summary>
        static DataGridView dataGridView;
        static DataSet ds;
        static SQLiteCommandBuilder cmb;
        /// <summary>
        /// Scratch array shared by two methods: UpdateTagsFromDB fills it with five tag values and
        /// UpdateOptionFromDB fills it with option pieces. The initial five-element array is
        /// replaced on first use.
        /// </summary>
        public static string[] newTagValues = new string[5];
        static string tempFileOutput = Common.Windows.GetTemporaryFile("txt");
        /// <summary>
        /// Option string rebuilt per block by UpdateOptionFromDB. SelectXData and ReOption declare
        /// their own locals named options, which hide this field.
        /// </summary>
        static string options = "";
        static SQLiteDataAdapter adapter = new SQLiteDataAdapter();
        static string dbPassword = "<DATABASE_PASSWORD>";
        /// <summary>
        /// Single connection behind all raw SQL; each method opens it around its work and closes it
        /// in finally. Open throws on an already open connection, so every path that opens it must
        /// close it before another method or loop step opens it again.
        /// </summary>
        public static SQLiteConnection con = new SQLiteConnection("Data Source=" + path + ";Version=3;New=False;Compress=True; ", true);
        /// <summary>
        /// Stays false until the first successful CreateDataBase builds the schema; after that,
        /// CreateDataBase only empties the tables.
        /// </summary>
        static bool statusDB = false;
        /// <summary>
        /// Part numbers inserted as new rows during the current SelectXData run, used to decide
        /// whether a block may merge into a stored row. The list is cleared once a run gets past
        /// its loop and warning check.
        /// </summary>
        static List<string> tempPartNumber = new List<string>();
        /// <summary>
        /// Set true while SelectXData processes blocks and reset to false in its finally block on
        /// every exit.
        /// </summary>
        public static bool runEQC = false;

        /// <summary>
        /// Prepares the database for a load. The first call in the process creates the schema
        /// through spDB; later calls delete every row from the four tables so a new selection does
        /// not mix with the previous one. Any exception is shown in a message box and swallowed, so
        /// the caller continues even if the tables could not be cleared.
        /// </summary>
        public static void CreateDataBase()
        {
            try
            {
                // Create the database for the first time
                if (statusDB == false)
                {
                    Cursor.Current = Cursors.WaitCursor;
                    spDB.CreateDatabase();
                    // Set only after CreateDatabase returns, so a failed creation leaves the flag
                    // false. The next call then tries creation again instead of deleting from
                    // tables that may not exist.
                    statusDB = true;
                }
                // Clear data for another run
                else
                {
                    // Rows are removed with plain DELETE statements, so the tables and their
                    // columns stay and only the previous load's data goes.
                    con.Open();

                    // Clear any data that remains, because we will be inserting new data
                    new SQLiteCommand("DELETE FROM  ATTRIBUTE_DATA ", con).ExecuteNonQuery();
                    new SQLiteCommand("DELETE FROM  PART_OPTIONS  ", con).ExecuteNonQuery();
                    new SQLiteCommand("DELETE FROM ITEM_DATA  ", con).ExecuteNonQuery();
                    new SQLiteCommand("DELETE FROM CAD_BLOCK_DATA  ", con).ExecuteNonQuery();

                    con.Close();
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Problems occurred: " + ex.ToString());
            }
            finally
            {
                // Close runs here on both paths, including after an exception thrown while the
                // connection was open; closing an already closed connection does nothing.
                con.Close();
            }
        }

        /// <summary>
        /// Runs one load. It asks for block references and reads them in one transaction. For each
        /// project symbol with a part number, it prices the block through the catalog palette, then
        /// either merges it into a stored ITEM_DATA row or inserts a new item with its options and
        /// block link. It then fills the grid from a joined query, totals LIST_PRICE_EXT and shows
        /// the dialog modally. Only AutoCAD runtime exceptions are caught; any other exception
        /// leaves after the finally block disposes the transaction, closes the connection and
        /// clears runEQC.
        /// </summary>
        public static void SelectXData()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            // Started before the try so the finally block can dispose it on every exit. It is used
            // to open the selected blocks and is committed once, after the loop.
            Transaction tr = db.TransactionManager.StartTransaction();
            // True means the current block becomes a new ITEM_DATA row. The merge path sets it
            // false, and it is set back to true after each project-symbol block.
            bool boolAdd = true;

            char[] Backslash = { (char)92 };
            char[] charSeparators = { ',' };
            // i is the scan position in tempPartNumber. The merge for loop does not reset it, so
            // it is set back to 0 at the end of each block. j and k index the candidate row IDs
            // and the reader columns.
            int i = 0, j = 0, k = 0;
            // Running total of LIST_PRICE_EXT over the grid rows, later passed to the dialog.
            double listpriceext = 0;
            // Becomes true when at least one selected block is a project symbol with a part
            // number. If it stays false, the method warns and returns without showing the grid.
            bool addErrorMessage = false;
            int itemId = 0;

            string tag1 = "";
            string tag2 = "";
            string tag3 = "";
            string tag4 = "";
            string tag5 = "";
            string[] strOption = { };
            string[] strOptionCode = { };
            string[] strOptionDescription = { };
            string[] strOptionPrice = { };
            // value and DbSelect hold the last option code on the block and in the stored row.
            // They are declared outside the loop, so when the current comparison has no options
            // they keep the values from an earlier one.
            string value = "";
            string DbSelect = "";

            // Open the palette
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                // PriceLine and mfgInfoReturned below belong to the palette's catalog control. The
                // palette is therefore created when that control does not exist yet, and then
                // hidden.
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }

            try
            {
                    // Add the filter
                    SelectionFilter filter = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT") });
                    // Create an option
                    PromptSelectionOptions pso = new PromptSelectionOptions();

                    // Ask the user to select entities
                    pso.MessageForAdding = "Select block references: ";
                    // The filter on DxfCode.Start "INSERT" limits the pick to block references,
                    // which is what the BlockReference casts in the loop rely on.
                    PromptSelectionResult psr = ed.GetSelection(pso, filter);
                    // A cancelled or failed pick returns here; the finally block still disposes
                    // the transaction and clears runEQC.
                    if (psr.Status != PromptStatus.OK) return;

                    SelectionSet curSelection = psr.Value;

                    // Put results in ObjectId array
                    ObjectId[] idarray = curSelection.GetObjectIds();

                    // Save the object id of the selection
                    IdArrayXData = idarray;

                    // Create a database to store the values from the block
                    CreateDataBase();

                    // Create our own ProgressMeter object to report the progress.
                    ProgressMeter pm = new ProgressMeter();

                    int numEntities = idarray.Length;

                    pm.Start("Get selection");
                    // The limit is the number of picked entities, and the meter advances once per
                    // entity whether or not it is a project symbol.
                    pm.SetLimit(numEntities);

                    runEQC = true;

                    // For each block: price it, normalise its tags and options, then merge it into
                    // a stored row or insert it as a new one.
                    foreach (ObjectId blkRefId in idarray)
                    {
                        // Get the progress meter to work
                        Thread.Sleep(20);
                        // Each block costs a 20 ms sleep plus a DoEvents call so the meter and the
                        // UI can repaint; 200 blocks add about 4 seconds of sleeping.
                        pm.MeterProgress();
                        System.Windows.Forms.Application.DoEvents();

                        // The block is read here for its attributes; a second GetObject below
                        // opens the same id for write as an Entity.
                        BlockReference blkRef = (BlockReference)tr.GetObject(blkRefId, OpenMode.ForRead);

                        // Support for Project Symbols
                        psSymbol symbol = new psSymbol();

                        // Get the entity and check if it is a new project symbol
                        Entity ent = tr.GetObject(blkRefId, OpenMode.ForWrite) as Entity;
                        // Blocks that are not project symbols keep the freshly created psSymbol.
                        // The test below processes a block only when the symbol is non-null and
                        // has a non-empty partNumber.
                        if (ent != null && psAcCommon.Methods.isThisAProjectSymbol(ent.Id))
                        {
                            // Project Symbols
                            symbol = psAcCommon.getPsSymbolMethods.getPsSymbol(ent.Id, null, false);
                        }

                        // Check if the block is a project symbol
                        if (symbol != null && !string.IsNullOrEmpty(symbol.partNumber))
                        {
                            // Pricing request built from the symbol. Enterprise code, catalog code
                            // and part number come from the symbol, the other text fields are
                            // blanked, and option codes from the block's options attribute are
                            // added below.
                            ManufactureInformation manufactureInformation = new ManufactureInformation();

                            // Fix if you select a project symbol AND a xentry block at the same time.
                            // Previously, the program would freeze at the creating the PM Bar step.
                            addErrorMessage = true;

                            manufactureInformation.Code = symbol.enterpriseCode;
                            manufactureInformation.CatalogInfo.Code = symbol.catalogCode;
                            manufactureInformation.CatalogInfo.Name = "";
                            manufactureInformation.CatalogInfo.Version = "";
                            manufactureInformation.PartInformation.ID = 0;
                            manufactureInformation.PartInformation.Name = symbol.partNumber;
                            manufactureInformation.PartInformation.Description = "";

                            // Assign values to the AutoCAD tags without commit to block reference
                            string[,] attributeTagsandValues = blockTools.Methods.getAllAttributeTagsAndValues(blkRef, db);
                            // X-Entry Options
                            string options = getOptionsAttributeValue(attributeTagsandValues, true);

                            // Prepare for PriceLine
                            if (!string.IsNullOrEmpty(options) && options != @"\," && options != "," && options != ".")
                            {
                                // The options attribute is a backslash-separated list, and empty
                                // pieces and lone commas are dropped. For example "\,\A1\B2"
                                // splits into "", ",", "A1", "B2" and yields the codes A1 and B2.
                                string[] split = options.ToString().TrimStart().Split('\\');
                                // The option list is created only when the attribute holds real
                                // options; otherwise PartOptions is not assigned here.
                                manufactureInformation.PartInformation.PartOptions = new List<PartOptions>();

                                for (int c = 0; c < split.Count(); c++)
                                {
                                    if (split[c].ToString() != "" && split[c].ToString() != ",")
                                    {
                                        PartOptions partOptions = new PartOptions();

                                        partOptions.OptionGroup = "";
                                        partOptions.SubOption = "";
                                        partOptions.OptionID = 0;
                                        partOptions.Code = split[c];
                                        partOptions.Description = "";
                                        partOptions.Prompt = "";
                                        partOptions.Price = "";
                                        partOptions.Layer = "";
                                        partOptions.Material = "";

                                        manufactureInformation.PartInformation.PartOptions.Add(partOptions);
                                    }
                                }
                            }

                            // Info from enterprise software
                            CatalogPaletteControl.catalogReaderControl1.PriceLine(manufactureInformation, true, false);
                            // PriceLine reports its result through the static mfgInfoReturned
                            // rather than a return value, so this read comes right after the call.
                            // The insert path below takes the enterprise code, description, list
                            // price and option details from it.
                            var mfgInformation = CatalogPaletteControl.mfgInfoReturned;

                            // Assign values to the AutoCAD tags with commit to block reference
                            string[] tempTagValue = new string[5];
                           
                            // Tag those null if agent makes a mistake
                            if (!string.IsNullOrEmpty(getTag1AttributeValue(attributeTagsandValues, true)) || !string.IsNullOrEmpty(getTag2AttributeValue(attributeTagsandValues, true)) ||
                                !string.IsNullOrEmpty(getTag3AttributeValue(attributeTagsandValues, true)) || !string.IsNullOrEmpty(getTag4AttributeValue(attributeTagsandValues, true)) ||
                                !string.IsNullOrEmpty(getTag5AttributeValue(attributeTagsandValues, true)))
                            {
                                // The five tag attributes are read only when at least one is
                                // non-empty. Otherwise every slot stays null, and the checks below
                                // turn each one into an empty string.
                                tempTagValue[0] = getTag1AttributeValue(attributeTagsandValues, true);
                                tempTagValue[1] = getTag2AttributeValue(attributeTagsandValues, true);
                                tempTagValue[2] = getTag3AttributeValue(attributeTagsandValues, true);
                                tempTagValue[3] = getTag4AttributeValue(attributeTagsandValues, true);
                                tempTagValue[4] = getTag5AttributeValue(attributeTagsandValues, true);
                            }

                            // Null and "." both become "". This matches the insert path, which
                            // stores "." as "", and a NULL column, which reads back as "" through
                            // ToString. The SequenceEqual against stored tags therefore compares
                            // like with like.
                            if (tempTagValue[0] == null || tempTagValue[0] == ".")
                                tempTagValue[0] = "";
                            if (tempTagValue[1] == null || tempTagValue[1] == ".")
                                tempTagValue[1] = "";
                            if (tempTagValue[2] == null || tempTagValue[2] == ".")
                                tempTagValue[2] = "";
                            if (tempTagValue[3] == null || tempTagValue[3] == ".")
                                tempTagValue[3] = "";
                            if (tempTagValue[4] == null || tempTagValue[4] == ".")
                                tempTagValue[4] = "";

                            // X-Entry Options
                            string xentryOption = getOptionsAttributeValue(attributeTagsandValues, true);

                            // Removing Options
                            string[] strSplit = new string[] { };

                            // Omitting options that have a value of ""
                            if (!string.IsNullOrEmpty(xentryOption) && xentryOption != "." && xentryOption != @"\," && xentryOption != ",")
                            {
                                // Same parsing as for the pricing request, kept as the block's
                                // option codes for comparison with PART_OPTIONS.CODE. "\,\A1\B2"
                                // becomes {"A1", "B2"}, and an attribute without real options
                                // leaves an empty array.
                                strSplit = xentryOption.ToString().TrimStart().Split('\\');
                                List<string> optionList = new List<string>();

                                for (int c = 0; c < strSplit.Count(); c++)
                                {
                                    if (strSplit[c].ToString() != "" && strSplit[c].ToString() != ",")
                                    {
                                        optionList.Add(strSplit[c].ToString());
                                    }
                                }
                                // Only real codes remain, in attribute order, and that order
                                // matters for the comparison below.
                                strSplit = optionList.ToArray();
                            }               

                            if (blkRef != null)
                            {
                                // Matching and storage use the block's part-number attribute,
                                // while pricing used symbol.partNumber.
                                string partNum = getPartNumAttributeValue(attributeTagsandValues, true);

                                // Loop that runs if the program recognizes that the part number is the same
                                // as a previous, and then compares if the options are the same. If the options are the same,
                                // program will not add another part, but will add to the quantity 
                                if (tempPartNumber.Count != 0)
                                {
                                    // The scan starts from the current i, which is 0 for each
                                    // block. It ends at the end of tempPartNumber or once a merge
                                    // sets found.
                                    for (bool found = false; i < tempPartNumber.Count() && found != true; i++)
              
                                    {
                                        if (i < tempPartNumber.Count())
                                        {
                                            if (tempPartNumber[i] == partNum)
                                            {
                                                // A part number can own several rows when earlier
                                                // blocks with it had different tags or options.
                                                // Every ID with this part number is therefore
                                                // collected and tested below.
                                                con.Open();

                                                SQLiteCommand cmd1 = new SQLiteCommand("SELECT ID FROM ITEM_DATA WHERE PART_NUM = @part_num", con);
                                                cmd1.Parameters.AddWithValue("@part_num", tempPartNumber[i]);
                                                SQLiteDataReader reader1 = cmd1.ExecuteReader();
                                                List<string> list1 = new List<string>();
                                                while (reader1.Read())
                                                {
                                                    list1.Add(reader1.GetValue(0).ToString());
                                                }
                                                string[] id = list1.ToArray();
                                                reader1.Close();

                                                con.Close();

                                                // A candidate row is reused only when its five tags,
                                                // and then its option codes, equal the block's
                                                // element by element and in order.
                                                for (j = 0; j < id.Length; j++)
                                                {
                                                    con.Open();

                                                    // Tags
                                                    SQLiteCommand cmd2 = new SQLiteCommand("SELECT TAG1, TAG2, TAG3, TAG4, TAG5 FROM ITEM_DATA WHERE ID = @id", con);
                                                    cmd2.Parameters.AddWithValue("@id", id[j]);
                                                    SQLiteDataReader reader2 = cmd2.ExecuteReader();

                                                    List<string> list2 = new List<string>();

                                                    // Read is not checked because the ID came from the
                                                    // table a moment ago. The reader's five columns
                                                    // become the tag array compared below.
                                                    reader2.Read();

                                                    for (k = 0; k < reader2.FieldCount; k++)
                                                    {
                                                        list2.Add(reader2.GetValue(k).ToString());
                                                    }

                                                    string[] tag = list2.ToArray();
                                                    reader2.Close();

                                                    con.Close();

                                                    // SequenceEqual compares the five strings ordinally,
                                                    // so "Room1" and "ROOM1" count as different tags.
                                                    if (Enumerable.SequenceEqual(tag, tempTagValue))
                                                    {
                                                        con.Open();

                                                        // Options
                                                        SQLiteCommand cmd3 = new SQLiteCommand("SELECT CODE FROM PART_OPTIONS WHERE PART_ID = @part_id", con);
                                                        cmd3.Parameters.AddWithValue("@part_id", id[j]);
                                                        SQLiteDataReader reader3 = cmd3.ExecuteReader();
                                                        List<string> list3 = new List<string>();

                                                        while (reader3.Read())
                                                        {
                                                            list3.Add(reader3.GetValue(0).ToString());
                                                        }

                                                        string[] code = list3.ToArray();

                                                        // The last stored code and the last block code feed
                                                        // the special case below.
                                                        if (Enumerable.Count(list3) > 0)
                                                            DbSelect = Enumerable.Last(list3).ToString();

                                                        if (strSplit.Length != 0)
                                                            value = Enumerable.Last(strSplit);

                                                        // S&R: Get rid of all options from xentry drawings
                                                        // and regenerate option from database
                                                        if (DbSelect == @"??" && value != @"??" && value == @"?")
                                                        {
                                                            // When the stored row ends with "??" and the block's
                                                            // last code is "?", the block's codes are replaced
                                                            // by the single code "??". A block with {"?"} then
                                                            // matches a row storing {"??"}.
                                                            strSplit = new string[] { };

                                                            strSplit = strSplit.Concat(new string[] { @"??" }).ToArray();
                                                        }

                                                        reader3.Close();

                                                        con.Close();

                                                        // Option codes must match in count and order:
                                                        // {"A1","B2"} does not match a row storing
                                                        // {"B2","A1"}.
                                                        if (Enumerable.SequenceEqual(code, strSplit))
                                                        {
                                                            con.Open();

                                                            // Quantity
                                                            SQLiteCommand cmd4 = new SQLiteCommand("SELECT QTY FROM ITEM_DATA WHERE ID = @id", con);
                                                            cmd4.Parameters.AddWithValue("@id", id[j]);
                                                            SQLiteDataReader reader4 = cmd4.ExecuteReader();
                                                            List<string> list4 = new List<string>();

                                                            while (reader4.Read())
                                                            {
                                                                list4.Add(reader4.GetValue(0).ToString());
                                                            }

                                                            string[] qty = list4.ToArray();
                                                           
                                                            reader4.Close();

                                                            // From here the block merges into row id[j] instead
                                                            // of producing a new row. The new quantity is the
                                                            // stored QTY plus one, whatever the block's own QTY
                                                            // attribute says; a stored 2 becomes 3.
                                                            boolAdd = false;

                                                            // Increment the quantity
                                                            partData.Quantity = Convert.ToDouble(qty[0]) + 1;

                                                            // Insert the CAD block ID into the block database
                                                            blockData.BlockID = blkRefId.ToString();
                                                            // The block is linked to the existing row, so the
                                                            // update methods later find this block through
                                                            // CAD_BLOCK_DATA and write that row's values onto
                                                            // it.
                                                            blockData.PartID = Convert.ToInt32(id[j].ToString());
                                                            blockData.DrawingName = "";
                                                            spDB.InsertCADBlockInformation(blockData);

                                                            // Update Quantity in the database
                                                            SQLiteCommand updateQty = new SQLiteCommand("UPDATE ITEM_DATA SET QTY = @qty WHERE ID = @id", con);
                                                            // QTY is written back as text produced from the
                                                            // double, e.g. "3".
                                                            updateQty.Parameters.AddWithValue("@qty", partData.Quantity.ToString());
                                                            updateQty.Parameters.AddWithValue("@id", id[j]);
                                                            updateQty.ExecuteNonQuery();

                                                            //List Price
                                                            SQLiteCommand cmd5 = new SQLiteCommand("SELECT LIST_PRICE FROM ITEM_DATA WHERE ID = @id", con);
                                                            cmd5.Parameters.AddWithValue("@id", id[j]);
                                                            SQLiteDataReader reader5 = cmd5.ExecuteReader();
                                                            List<string> list5 = new List<string>();

                                                            while (reader5.Read())
                                                            {
                                                                list5.Add(reader5.GetValue(0).ToString());
                                                            }

                                                            string[] listPrice = list5.ToArray();

                                                            reader5.Close();

                                                            // Update List Price in the database
                                                            SQLiteCommand updatePrice = new SQLiteCommand("UPDATE ITEM_DATA SET LIST_PRICE_EXT = @list_price_ext WHERE ID = @id", con);
                                                            updatePrice.Parameters.AddWithValue("@list_price_ext", (partData.Quantity * Convert.ToDouble(listPrice[0])).ToString());
                                                            updatePrice.Parameters.AddWithValue("@id", id[j]);
                                                            updatePrice.ExecuteNonQuery();

                                                            // Reset Quantity
                                                            partData.Quantity = 0;

                                                            // End loop
                                                            found = true;
    
                                                            // Closed before the next candidate or block opens
                                                            // the connection again.
                                                            con.Close();
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }

                                // If Part Number not found in the previous loop, run this
                                if (boolAdd)
                                {
                                    // New-row path. It runs when no stored row matched, which
                                    // includes the first block with a given part number.
                                    partData.CatalogCode = getCatalogCodeAttributeValue(attributeTagsandValues, false);

                                    // Insert information from CAD block into PS database
                                    partData.PartNumber = partNum;
                                    // The enterprise code here, and the description and list price
                                    // below, come from the catalog's answer, not from the block's
                                    // attributes.
                                    partData.EnterpriseCode = mfgInformation.Code;
                                    // Quantity comes from the block's QTY attribute. A non-numeric
                                    // value throws FormatException, which is not an AutoCAD
                                    // runtime exception, so this method's catch does not handle
                                    // it.
                                    partData.Quantity = Convert.ToDouble(getQtyAttributeValue(attributeTagsandValues, true));

                                    // A fractional quantity is replaced by 1: 2.5 becomes 1, while
                                    // 3 stays 3.
                                    if (partData.Quantity % 1 != 0)
                                        partData.Quantity = 1;

                                    partData.PartDescription = mfgInformation.PartInformation.Description;
                                    // The item row also records the ObjectId text of the block
                                    // that created it. ReOption later reads a BLOCK_ID column from
                                    // ITEM_DATA to find the block to re-price.
                                    partData.BlockId = blkRefId.ToString();

                                    // Recorded so later blocks with this part number try the merge
                                    // path first.
                                    tempPartNumber.Add(partNum);

                                    // Tags
                                    tag1 = getTag1AttributeValue(attributeTagsandValues, true);
                                    // A "." tag is stored as empty, the same normalisation used
                                    // for the merge comparison.
                                    if (tag1 == ".")
                                        tag1 = "";
                                    partData.Tag1 = tag1;

                                    tag2 = getTag2AttributeValue(attributeTagsandValues, true);
                                    if (tag2 == ".")
                                        tag2 = "";
                                    partData.Tag2 = tag2;

                                    tag3 = getTag3AttributeValue(attributeTagsandValues, true);
                                    if (tag3 == ".")
                                        tag3 = "";
                                    partData.Tag3 = tag3;

                                    tag4 = getTag4AttributeValue(attributeTagsandValues, true);
                                    if (tag4 == ".")
                                        tag4 = "";
                                    partData.Tag4 = tag4;

                                    tag5 = getTag5AttributeValue(attributeTagsandValues, true);
                                    if (tag5 == ".")
                                        tag5 = "";
                                    partData.Tag5 = tag5;

                                    partData.ListPrice = mfgInformation.PartInformation.ListPrice;
                                    // A new row starts with its extended price equal to the unit
                                    // price; only a merge multiplies the unit price by the
                                    // quantity.
                                    partData.ListPriceExtended = partData.ListPrice;

                                    // InsertItemData returns the new row's ID, which keys the
                                    // block link and the option rows below.
                                    itemId = spDB.InsertItemData(partData);

                                    // Insert the CAD block ID into the block database
                                    blockData.BlockID = blkRefId.ToString();
                                    blockData.PartID = itemId;
                                    blockData.DrawingName = "";
                                    spDB.InsertCADBlockInformation(blockData);

                                    // Every option row inserted below belongs to this item.
                                    optionData.PartID = itemId;

                                    // Only add options that are not null or "" to keep database from clogging up with spaces
                                    if (!string.IsNullOrEmpty(options) && options != "." && options != @"\," && options != @",\")
                                    {
                                        // Option details come from the catalog's answer, not from
                                        // the attribute, so the stored codes are whatever
                                        // PriceLine returned.
                                        int count = mfgInformation.PartInformation.PartOptions.Count();
                                        string code = "", prompt = "", description = "", price = "";

                                        for (int c = 0; c < count; c++)
                                        {
                                            // Codes are joined with a trailing space and the other
                                            // fields with a trailing comma, then split again
                                            // below. For options A1 (prompt Finish, price 12.5)
                                            // and B2 (prompt Size, no price), code becomes "A1 B2
                                            // ", prompt "Finish,Size," and price "12.5,,".
                                            code = code + mfgInformation.PartInformation.PartOptions[c].Code + " ";
                                            prompt = prompt + mfgInformation.PartInformation.PartOptions[c].Prompt + ",";
                                            description = description + mfgInformation.PartInformation.PartOptions[c].Description + ",";
                                            price = price + mfgInformation.PartInformation.PartOptions[c].Price + ",";
                                        }

                                        // Split the code based on space
                                        strOption = code.Split(' ');
                                        string[] strOptionWithoutLastSpace = strOption.Take(strOption.Count() - 1).ToArray();

                                        // Despite its name, strOptionCode holds the prompts.
                                        // Splitting "Finish,Size," gives {"Finish","Size",""}. A
                                        // prompt, description or price that contains a comma, or a
                                        // code that contains a space, shifts the pieces out of
                                        // step.
                                        strOptionCode = prompt.Split(charSeparators);
                                        strOptionDescription = description.Split(charSeparators);
                                        strOptionPrice = price.Split(charSeparators);

                                        // a, b and cc index descriptions, prompts and prices
                                        // separately, and each advances only when its array still
                                        // has an element.
                                        int a = 0, b = 0, cc = 0;

                                        // Run the loop k times, same as code and save into
                                        // PART_OPTIONS within the same row as the ITEM

                                        foreach (var c in strOption)
                                        {
                                            // The trailing space leaves an empty last piece, which
                                            // ends the loop: "A1 B2 " gives the rows A1 and B2 and
                                            // stops at "".
                                            if (!string.IsNullOrEmpty(c))
                                                optionData.Code = c.ToString();

                                            if (string.IsNullOrEmpty(c))
                                                break;

                                            // Whichever branch runs, one PART_OPTIONS row is
                                            // inserted per code. When an array has run out, that
                                            // field keeps the value left from the last reset.
                                            if (a < strOptionDescription.Count())
                                            {
                                                optionData.Description = strOptionDescription[a].ToString();
                                                a++;

                                                if (b < strOptionCode.Count())
                                                {
                                                    optionData.Prompt = strOptionCode[b].ToString();
                                                    b++;

                                                    if (cc < strOptionPrice.Count())
                                                    {
                                                        // An option without a price is stored with 0. double.Parse
                                                        // uses the current culture and throws on a non-numeric price.
                                                        optionData.Price = strOptionPrice[cc] == "" ? 0 : double.Parse(strOptionPrice[cc].ToString());
                                                        // The price index advances only when a price was
                                                        // taken, so prices stay aligned with the codes as
                                                        // long as no piece is missing.
                                                        cc++;
                                                        spDB.InsertPartOptions(optionData);
                                                    }
                                                    else
                                                    {
                                                        spDB.InsertPartOptions(optionData);
                                                    }
                                                }
                                                else
                                                {
                                                    spDB.InsertPartOptions(optionData);
                                                }
                                            }
                                            else
                                            {
                                                spDB.InsertPartOptions(optionData);
                                            }

                                            optionData.Prompt = " ";
                                            optionData.Description = " ";
                                            optionData.Price = 0;
                                        }
                                    }

                                    // Only PartId is set on attributeData here.
                                    attributeData.PartId = itemId;
                                }
                            }

                            // Boolean add to create new items in the database
                            boolAdd = true;
                        }

                        // Resets the tempPartNumber scan position for the next block. It runs for
                        // every selected block, project symbol or not.
                        i = 0;
                    }

                    // Project Symbol error message
                    if (!addErrorMessage)
                    {
                        // Without any project symbol the method returns before committing. The
                        // finally block disposes the transaction, and tempPartNumber is not
                        // cleared on this path.
                        MessageBox.Show("No Project Symbol blocks in selection", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        return;
                    }
                    
                // Clear list so next block that runs can compare the part numbers
                tempPartNumber.Clear();

                //commit after getting edits of xdata.
                tr.Commit();

                // Creates dataGridView of the modified attributes through updated SQlite Table ITEM_DATA
                con.Open();

                // SQl query that displays the data the way it should be seen
                // This method will list the tags in a specific order corresponsing to the database.
                adapter = new SQLiteDataAdapter("SELECT ITEM_DATA.ID, ENT_CODE, CAT_CODE, QTY, PART_NUM, PART_DESC, TAG1, TAG2, TAG3, TAG4, TAG5,  SPECIAL_NUMBER, " +
                                                "(SELECT GROUP_CONCAT(PART_OPTIONS.PROMPT, CHAR(13)) FROM PART_OPTIONS WHERE ITEM_DATA.ID = PART_OPTIONS.PART_ID ) AS PROMPT," +
                                                "(SELECT GROUP_CONCAT(PART_OPTIONS.CODE, CHAR(13)) FROM PART_OPTIONS WHERE ITEM_DATA.ID = PART_OPTIONS.PART_ID ) AS CODE," +
                                                "(SELECT GROUP_CONCAT(PART_OPTIONS.DESCRIPTION, CHAR(13)) FROM PART_OPTIONS WHERE ITEM_DATA.ID = PART_OPTIONS.PART_ID ) AS DESCRIPTION," +
                                                "(SELECT GROUP_CONCAT(PART_OPTIONS.PRICE, CHAR(13)) FROM PART_OPTIONS WHERE ITEM_DATA.ID = PART_OPTIONS.PART_ID) AS PRICE," +
                                                "LIST_PRICE, LIST_PRICE_EXT," +
                                                "ATTRIBUTE_DATA.NOTE AS ATTR_NOTE," +
                                                "ATTRIBUTE_DATA.DESCRIPTION AS ATTR_DESC\r\n" +
                                                "FROM ITEM_DATA\r\n" +
                                                "LEFT JOIN ATTRIBUTE_DATA ON  ITEM_DATA.ID = ATTRIBUTE_DATA.PART_ID\r\n" +
                                                @"WHERE PART_NUM IS NOT NULL and PART_NUM != ''
                                                ORDER BY ITEM_DATA.ID", con);

                // The query gives one grid row per ITEM_DATA row with a non-empty part number, in
                // ID order. Each item's option prompts, codes, descriptions and prices are joined
                // by CHAR(13) into single cells, and the LEFT JOIN keeps items without an
                // ATTRIBUTE_DATA row. Positions are 0 ID, 1 ENT_CODE, 2 CAT_CODE, 3 QTY, 4
                // PART_NUM, 5 PART_DESC, 6-10 TAG1-TAG5, 11 SPECIAL_NUMBER, 12 PROMPT, 13 CODE, 14
                // DESCRIPTION, 15 PRICE, 16 LIST_PRICE, 17 LIST_PRICE_EXT, 18 ATTR_NOTE and 19
                // ATTR_DESC. The index-based setup below depends on this order.
                ds = new DataSet();
                adapter.Fill(ds);

                // Closed before the dialog opens, so methods run while it is shown can open the
                // connection themselves.
                con.Close();

                var display = new DisplayFromDB();
                // The grid belongs to the dialog and is kept in the static field, so
                // UpdateDataGridView and ReOption can reach it later.
                dataGridView = display.GetView();
                dataGridView.DataSource = ds.Tables[0];
                dataGridView.RowHeadersVisible = false;
                dataGridView.AllowUserToAddRows = false; // It keeps showing an empty row at the bottom of datagrid 
                // Hidden columns stay in the grid, so UpdateDataGridView can still read
                // SPECIAL_NUMBER, ATTR_NOTE and ATTR_DESC by name.
                dataGridView.Columns["SPECIAL_NUMBER"].Visible = false;
                dataGridView.Columns["ATTR_NOTE"].Visible = false;
                dataGridView.Columns["ATTR_DESC"].Visible = false;

                // Read-only
                dataGridView.Columns[3].ReadOnly = true;
                // Quantity, part number, description, special number, the option columns and both
                // prices are locked. Apart from ID (0), whose state is not set here, the editable
                // columns are the enterprise code (1), catalog code (2) and the five tags (6-10),
                // which UpdateDataGridView and the attribute writers carry back to the blocks.
                dataGridView.Columns[4].ReadOnly = true;
                dataGridView.Columns[5].ReadOnly = true;
                dataGridView.Columns[11].ReadOnly = true;
                dataGridView.Columns[12].ReadOnly = true;
                dataGridView.Columns[13].ReadOnly = true;
                dataGridView.Columns[14].ReadOnly = true;
                dataGridView.Columns[15].ReadOnly = true;
                dataGridView.Columns[16].ReadOnly = true;
                dataGridView.Columns[17].ReadOnly = true;

                // Align column tags
                dataGridView.Columns[1].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                // Numeric columns (quantity and the three price columns) align right and text
                // columns align left; hidden column 11 is skipped.
                dataGridView.Columns[2].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[3].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                dataGridView.Columns[4].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[5].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[6].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[7].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[8].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[9].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[10].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[12].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[13].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[14].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                dataGridView.Columns[15].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                dataGridView.Columns[16].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                dataGridView.Columns[17].DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;

                // Change headers tags to be more uniform
                dataGridView.Columns[1].HeaderCell.Value = "Manufacture Code";
                // Headers are set by position, so they follow the query's column order. Column 16
                // shows LIST_PRICE as "Unit Price" and column 17 shows LIST_PRICE_EXT.
                dataGridView.Columns[2].HeaderCell.Value = "Catalog Code";
                dataGridView.Columns[3].HeaderCell.Value = "Quantity";
                dataGridView.Columns[4].HeaderCell.Value = "Part Number";
                dataGridView.Columns[5].HeaderCell.Value = "Part Description";
                dataGridView.Columns[6].HeaderCell.Value = "Tag 1";
                dataGridView.Columns[7].HeaderCell.Value = "Tag 2";
                dataGridView.Columns[8].HeaderCell.Value = "Tag 3";
                dataGridView.Columns[9].HeaderCell.Value = "Tag 4";
                dataGridView.Columns[10].HeaderCell.Value = "Tag 5";
                dataGridView.Columns[12].HeaderCell.Value = "Option Prompt";
                dataGridView.Columns[13].HeaderCell.Value = "Option Code";
                dataGridView.Columns[14].HeaderCell.Value = "Option Description";
                dataGridView.Columns[15].HeaderCell.Value = "Option Price";
                dataGridView.Columns[16].HeaderCell.Value = "Unit Price";
                dataGridView.Columns[17].HeaderCell.Value = "Unit Price Ext";

                // Change width of Cad_block and attributes
                dataGridView.Columns[1].MinimumWidth = 120;
                // Codes, numbers and tags get fixed minimum widths, while the three joined option
                // text columns (12-14) size to their content instead.
                dataGridView.Columns[2].MinimumWidth = 100;
                dataGridView.Columns[3].MinimumWidth = 50;
                dataGridView.Columns[4].MinimumWidth = 120;
                dataGridView.Columns[5].MinimumWidth = 120;
                dataGridView.Columns[6].MinimumWidth = 50;
                dataGridView.Columns[7].MinimumWidth = 50;
                dataGridView.Columns[8].MinimumWidth = 50;
                dataGridView.Columns[9].MinimumWidth = 50;
                dataGridView.Columns[10].MinimumWidth = 50;
                dataGridView.Columns[12].AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                dataGridView.Columns[13].AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                dataGridView.Columns[14].AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                dataGridView.Columns[15].MinimumWidth = 100;
                dataGridView.Columns[16].MinimumWidth = 100;
                dataGridView.Columns[17].MinimumWidth = 100;

                // For DataGridView to show as 'currency'
                dataGridView.Columns[15].DefaultCellStyle.Format = "N2";
                // N2 shows two decimals with group separators in the current culture, e.g. 1234.5
                // as 1,234.50 under an English culture.
                dataGridView.Columns[16].DefaultCellStyle.Format = "N2";
                dataGridView.Columns[17].DefaultCellStyle.Format = "N2";

                // To begin in new line
                dataGridView.Columns[12].DefaultCellStyle.WrapMode = DataGridViewTriState.True;
                // Wrapping and row auto-sizing let the long joined option cells grow in height
                // instead of being cut off.
                dataGridView.Columns[13].DefaultCellStyle.WrapMode = DataGridViewTriState.True;
                dataGridView.Columns[14].DefaultCellStyle.WrapMode = DataGridViewTriState.True;
                dataGridView.Columns[15].DefaultCellStyle.WrapMode = DataGridViewTriState.True;

                // To automatically expand vertical rows
                dataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells;

                // Replacement cost of equipment
                for (int x = 0; x < dataGridView.Rows.Count; x++)
                {
                    // Add the estimated replacement cost
                    listpriceext = listpriceext + Convert.ToDouble(dataGridView.Rows[x].Cells["LIST_PRICE_EXT"].Value.ToString());
                }

                display.TotalListPrice(listpriceext);

                // The progress meter keeps running until the grid is built and stops just before
                // the dialog appears.
                pm.Stop();

                // ShowDialog is modal, so this method waits here until the dialog closes. The
                // static grid and selection stay set for the other public methods.
                display.ShowDialog();

                //Dispose the selection. Do not dispose the primary transaction until the end of the 'try'
                tr.Dispose();
                con.Close();
            }
            catch (Autodesk.AutoCAD.Runtime.Exception e)
            {
                // Only AutoCAD runtime exceptions are reported, on the command line. SQLite,
                // format and cast errors pass on to the caller after finally.
                ed.WriteMessage("Exception: " + e.Message);
            }
            finally
            {
                // Runs on every exit, including the early returns, so the transaction is released
                // and runEQC cleared even after a cancelled pick.
                tr.Dispose();
                con.Close();
                runEQC = false;
            }
        }

        /// <summary>
        /// Writes the grid back to ITEM_DATA row by row, keyed on the ID cell. It then pushes
        /// stored values onto the saved blocks: tags first, then enterprise and catalog codes, then
        /// option strings. It needs SelectXData to have set the grid and IdArrayXData. PART_OPTIONS
        /// is not touched here; UpdateOptionFromDB writes whatever that table holds, such as rows
        /// replaced by ReOption.
        /// </summary>
        public static void UpdateDataGridView()
        {
            // Open Connection
            con.Open();

            // Replace database values with edits from the datagridview
            for (int r = 0; r < dataGridView.Rows.Count; r++)
            {
                // all values from DataGridView
                string ID = dataGridView.Rows[r].Cells["ID"].Value?.ToString() ?? "";
                // Codes are taken from EditedFormattedValue, so a cell still being edited
                // contributes its typed text. They are also upper-cased, so "abc" is stored and
                // later written to the block as "ABC".
                string ENT_CODE = dataGridView.Rows[r].Cells["ENT_CODE"].EditedFormattedValue?.ToString().ToUpper() ?? "";
                string CAT_CODE = dataGridView.Rows[r].Cells["CAT_CODE"].EditedFormattedValue?.ToString().ToUpper() ?? "";
                // Locked columns are read from Value and written back as text, so QTY, the prices
                // and the part fields are rewritten with the values already shown.
                string QTY = dataGridView.Rows[r].Cells["QTY"].Value?.ToString() ?? "";
                string PART_NUM = dataGridView.Rows[r].Cells["PART_NUM"].Value?.ToString() ?? "";
                string PART_DESC = dataGridView.Rows[r].Cells["PART_DESC"].Value?.ToString() ?? "";
                // Tags use EditedFormattedValue like the codes but keep their case.
                string TAG1 = dataGridView.Rows[r].Cells["TAG1"].EditedFormattedValue?.ToString() ?? "";
                string TAG2 = dataGridView.Rows[r].Cells["TAG2"].EditedFormattedValue?.ToString() ?? "";
                string TAG3 = dataGridView.Rows[r].Cells["TAG3"].EditedFormattedValue?.ToString() ?? "";
                string TAG4 = dataGridView.Rows[r].Cells["TAG4"].EditedFormattedValue?.ToString() ?? "";
                string TAG5 = dataGridView.Rows[r].Cells["TAG5"].EditedFormattedValue?.ToString() ?? "";
                string LIST_PRICE = dataGridView.Rows[r].Cells["LIST_PRICE"].Value?.ToString() ?? "";
                string LIST_PRICE_EXT = dataGridView.Rows[r].Cells["LIST_PRICE_EXT"].Value?.ToString() ?? "";
                string SPECIAL_NUMBER = dataGridView.Rows[r].Cells["SPECIAL_NUMBER"].Value?.ToString() ?? "";
                string ATTR_NOTE = dataGridView.Rows[r].Cells["ATTR_NOTE"].Value?.ToString();
                string ATTR_DESC = dataGridView.Rows[r].Cells["ATTR_DESC"].Value?.ToString();

                // Open connection
                using (SQLiteCommand cmd = new SQLiteCommand(@" UPDATE ITEM_DATA SET ENT_CODE = @ent_code, CAT_CODE = @cat_code, QTY = @qty,
                                                            PART_NUM = @part_num, PART_DESC = @part_desc, 
                                                            TAG1 = @tag1, TAG2 = @tag2, TAG3 = @tag3, TAG4 = @tag4, TAG5 = @tag5,  
                                                            LIST_PRICE = @list_price, LIST_PRICE_EXT = @list_price_ext, SPECIAL_NUMBER = @special_number  
                                                            WHERE ID = @id", con))
                {
                    // Add values for each cell in datagridview
                    cmd.Parameters.AddWithValue("@ent_code", ENT_CODE);
                    cmd.Parameters.AddWithValue("@cat_code", CAT_CODE);
                    cmd.Parameters.AddWithValue("@qty", QTY);
                    cmd.Parameters.AddWithValue("@part_num", PART_NUM);
                    cmd.Parameters.AddWithValue("@part_desc", PART_DESC);
                    cmd.Parameters.AddWithValue("@tag1", TAG1);
                    cmd.Parameters.AddWithValue("@tag2", TAG2);
                    cmd.Parameters.AddWithValue("@tag3", TAG3);
                    cmd.Parameters.AddWithValue("@tag4", TAG4);
                    cmd.Parameters.AddWithValue("@tag5", TAG5);
                    cmd.Parameters.AddWithValue("@list_price", LIST_PRICE);
                    cmd.Parameters.AddWithValue("@list_price_ext", LIST_PRICE_EXT);
                    cmd.Parameters.AddWithValue("@special_number", SPECIAL_NUMBER);
                    // Each grid row updates the ITEM_DATA row with its ID. An ID that matches
                    // nothing updates nothing and raises no error.
                    cmd.Parameters.AddWithValue("@id", ID);

                    // Execute query
                    cmd.ExecuteNonQuery();
                }
            }

            // Close connection
            con.Close();

            // Update tags and block values
            UpdateTagsFromDB();
            // Each writer opens and closes con itself, so the writers run one after another once
            // the connection above is closed.
            UpdateEnterpriseCodeFromDB();
            UpdateOptionFromDB();
        }

        /// <summary>
        /// Rewrites the "xData" extended data on each saved block from the ITEM_DATA row whose part
        /// number equals the one stored in that data. The new buffer keeps the old values in place
        /// but replaces position 3 with PART_NUM, 16 with PART_DESC, 21 with ENT_CODE and 22 with
        /// QTY. It needs at least 32 values in the existing data.
        /// </summary>
        private static void UpdatexDataFromDB()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            Transaction tr = db.TransactionManager.StartTransaction();
            
            try
            {
                // Open connection
                con.Open();

                // A block without this data, or with fewer values, throws inside the loop; the
                // catch shows the message and Commit is skipped.
                foreach (ObjectId blkRefId in IdArrayXData)
                {
                    //get entity
                    BlockReference blkRef = (BlockReference)tr.GetObject(blkRefId, OpenMode.ForWrite);

                    //apply entity's xdata to array...getting with .AsArray causes no error if xdata is null.. will just return null array..
                    TypedValue[] xDataTV = (blkRef.GetXDataForApplication("xData")).AsArray();

                    // Find part number
                    string part_num = xDataTV[3].Value.ToString();

                    //check reader for null 
                    SQLiteCommand cmd = new SQLiteCommand("SELECT ENT_CODE, CAT_CODE, QTY, PART_NUM, PART_DESC,  " +
                                                                  "TAG1, TAG2, TAG3, TAG4, TAG5, LIST_PRICE, LIST_PRICE_EXT, SPECIAL_NUMBER" +
                                                                  "\n" + "FROM ITEM_DATA WHERE PART_NUM = @part_num", con);
                    cmd.Parameters.AddWithValue("@part_num", part_num);
                    // Only the first matching row is read into tags, in SELECT order: 0 ENT_CODE,
                    // 1 CAT_CODE, 2 QTY, 3 PART_NUM, 4 PART_DESC, 5-9 TAG1-TAG5, 10 LIST_PRICE, 11
                    // LIST_PRICE_EXT, 12 SPECIAL_NUMBER.
                    SQLiteDataReader reader2 = cmd.ExecuteReader();

                    List<string> list1 = new List<string>();
                    reader2.Read();

                    for (int count = 0; count < reader2.FieldCount; count++)
                    {
                        list1.Add(reader2.GetValue(count).ToString());
                    }

                    string[] tags = list1.ToArray();

                    /////////////////////////////// Rewrite XData with new values ///////////////////////////////
                    ResultBuffer xData = new ResultBuffer(new TypedValue((int)DxfCode.ExtendedDataRegAppName, "XData"),
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[1].Value.ToString()), // Manufacture Code
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[2].Value.ToString()), // Category Code
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, tags[3]), // Part Number
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[4].Value.ToString()), // Gross Area
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[5].Value.ToString()), // Load
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[6].Value.ToString()), // Gross Op Power
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[7].Value.ToString()), // Gross Current
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[8].Value.ToString()), // Gross Weight Z
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[9].Value.ToString()), // Part Number 2
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[10].Value.ToString()), // Net Area
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[11].Value.ToString()), // Net Load
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[12].Value.ToString()), // Net Op Power
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[13].Value.ToString()), // Net Current
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[14].Value.ToString()), // Weight L
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[15].Value.ToString()), // Enterprise Code
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, tags[4]), // Description
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[17].Value.ToString()), // Tag1
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[18].Value.ToString()), // Tag2
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[19].Value.ToString()), // Tag3
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[20].Value.ToString()), // Tag4
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, tags[0]), // CatCode
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, tags[2]), // QTY
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[23].Value.ToString()), // Options
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[24].Value.ToString()), // Control Area
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[25].Value.ToString()), // Mtd SF
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[26].Value.ToString()), // Add Load
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[27].Value.ToString()), // Money
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[28].Value.ToString()), // Heat
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[29].Value.ToString()), // Location
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[30].Value.ToString()), // Gross Weight W
                                                          new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTV[31].Value.ToString())); // Net Weight W

                    // Assigning XData replaces the block's data for the application named first in
                    // the buffer; data of other applications stays.
                    blkRef.XData = xData;
                    xData.Dispose();

                    // Dispose and clear for next file
                    list1.Clear();
                    // The reader is closed on each pass because the next ExecuteReader runs on the
                    // same connection.
                    reader2.Close();
                }
                tr.Commit();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Problems occurred: " + ex.ToString());
            }
            finally
            {
                // Close connection
                con.Close();
            }
        }

        /// <summary>
        /// Writes TAG1-TAG5 of each saved block's linked ITEM_DATA row onto its attributes. Blocks
        /// without a CAD_BLOCK_DATA link are skipped. Each write uses its own document transaction,
        /// committed per block, while the outer transaction only wraps the loop. An exception stops
        /// the loop and is shown in a message box.
        /// </summary>
        private static void UpdateTagsFromDB()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            Transaction tr = db.TransactionManager.StartTransaction();

            try
            {
                // Open connection
                con.Open();

                foreach (ObjectId blkRefId in IdArrayXData)
                {
                    // To prevent error message
                    if (!string.IsNullOrEmpty(blkRefId.ToString()))
                    {
                        // Find out the part number of the block that we are reading
                        SQLiteCommand cmd1 = new SQLiteCommand("SELECT PART_ID FROM CAD_BLOCK_DATA WHERE BLOCK_ID = @block_id", con);
                        // The key is ObjectId.ToString, the same text SelectXData stored as
                        // BlockID when it linked the block.
                        cmd1.Parameters.AddWithValue("@block_id", blkRefId.ToString());
                        SQLiteDataReader reader1 = cmd1.ExecuteReader();
                        List<string> list1 = new List<string>();

                        while (reader1.Read())
                        {
                            list1.Add(reader1.GetValue(0).ToString());
                        }

                        // Each block is linked once per load, so attributes[0] is the PART_ID of
                        // the item row it merged into or created.
                        string[] attributes = list1.ToArray();

                        // Check that part number in DB is not cleared
                        if (list1.Any())
                        {
                            SQLiteCommand cmd2 = new SQLiteCommand("SELECT TAG1, TAG2, TAG3, TAG4, TAG5 FROM ITEM_DATA WHERE ID = @id", con);
                            cmd2.Parameters.AddWithValue("@id", attributes[0]);
                            SQLiteDataReader reader2 = cmd2.ExecuteReader();
                            List<string> list2 = new List<string>();
                            // The row exists because the link was made to it. Its five columns
                            // become newTagValues in TAG1-TAG5 order.
                            reader2.Read();

                            for (int c = 0; c < reader2.FieldCount; c++)
                            {
                                list2.Add(reader2.GetValue(c).ToString());
                            }

                            newTagValues = list2.ToArray();
                            list2.Clear();

                            reader2.Close();
                            list1.Clear();
                            reader1.Close();

                            // Attribute writes happen in a nested transaction started from the
                            // document's transaction manager and committed per block.
                            using (Transaction transaction = doc.TransactionManager.StartTransaction())
                            {
                                BlockReference blkRefer = (BlockReference)transaction.GetObject(blkRefId, OpenMode.ForWrite);

                                // Blocks with no attributes are opened and committed without
                                // changes.
                                if (blkRefer != null && blkRefer.AttributeCollection.Count > 0)
                                {
                                    // Write attributes tag 1-5
                                    setTagAttributeValues(transaction, blkRefer, newTagValues);
                                }
                                transaction.Commit();
                            }
                        }
                    }
                }
                tr.Commit();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Problems occurred: " + ex.ToString());
            }
            finally
            {
                // Close Connection
                con.Close();
            }
        }

        /// <summary>
        /// Writes each saved block's linked ENT_CODE and CAT_CODE onto its attributes. ENT_CODE is
        /// read and written first, then CAT_CODE, each in its own nested transaction. Blocks
        /// without a link are skipped, and an exception stops the loop with a message box.
        /// </summary>
        private static void UpdateEnterpriseCodeFromDB()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            Transaction tr = db.TransactionManager.StartTransaction();

            try
            {
                // For enterprise Code
                string enterpriseCode = "";

                // For category Code
                string categoryCode = "";

                // Open connection
                con.Open();

                foreach (ObjectId blkRefId in IdArrayXData)
                {
                    // To prevent error message
                    if (!string.IsNullOrEmpty(blkRefId.ToString()))
                    {
                        // Find out the part number of the block that we are reading
                        SQLiteCommand cmd1 = new SQLiteCommand("SELECT PART_ID FROM CAD_BLOCK_DATA WHERE BLOCK_ID = @block_id", con);
                        cmd1.Parameters.AddWithValue("@block_id", blkRefId.ToString());
                        SQLiteDataReader reader1 = cmd1.ExecuteReader();
                        List<string> list1 = new List<string>();

                        while (reader1.Read())
                        {
                            list1.Add(reader1.GetValue(0).ToString());
                        }

                        string[] attributes = list1.ToArray();

                        // Check that part number in DB is not cleared
                        if (list1.Any())
                        {
                            SQLiteCommand cmd2 = new SQLiteCommand("SELECT ENT_CODE FROM ITEM_DATA WHERE ID = @id", con);
                            cmd2.Parameters.AddWithValue("@id", attributes[0]);
                            SQLiteDataReader reader2 = cmd2.ExecuteReader();
                            reader2.Read();
                            // The value arrives as text; after UpdateDataGridView it is the
                            // upper-cased code.
                            enterpriseCode = reader2.GetValue(0).ToString();

                            reader2.Close();

                            using (Transaction transaction = doc.TransactionManager.StartTransaction())
                            {
                                BlockReference blkRefer = (BlockReference)transaction.GetObject(blkRefId, OpenMode.ForWrite);

                                if (blkRefer != null && blkRefer.AttributeCollection.Count > 0)
                                {
                                    setEnterpriseCodeAttributeValues(transaction, blkRefer, enterpriseCode);
                                }
                                transaction.Commit();
                            }

                            SQLiteCommand cmd3 = new SQLiteCommand("SELECT CAT_CODE FROM ITEM_DATA WHERE ID = @id", con);
                            cmd3.Parameters.AddWithValue("@id", attributes[0]);
                            SQLiteDataReader reader3 = cmd3.ExecuteReader();
                            reader3.Read();
                            // Read separately from ENT_CODE, again from the same linked row, and
                            // written with its own setter.
                            categoryCode = reader3.GetValue(0).ToString();

                            reader3.Close();

                            using (Transaction transaction2 = doc.TransactionManager.StartTransaction())
                            {
                                BlockReference blkRefer = (BlockReference)transaction2.GetObject(blkRefId, OpenMode.ForWrite);

                                if (blkRefer != null && blkRefer.AttributeCollection.Count > 0)
                                {
                                    setCatalogCodeAttributeValues(transaction2, blkRefer, categoryCode);
                                }
                                transaction2.Commit();
                            }

                            list1.Clear();
                            reader1.Close();
                        }
                    }
                }
                tr.Commit();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Problems occurred: " + ex.ToString());
            }
            finally
            {
                // Close Connection
                con.Close();
            }
        }

        /// <summary>
        /// Rebuilds each saved block's options attribute from its linked PART_OPTIONS rows, in the
        /// backslash format SelectXData parses. Blocks without a link are skipped, and a linked
        /// item with no option rows gets just "\,".
        /// </summary>
        private static void UpdateOptionFromDB()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;
            Transaction tr = db.TransactionManager.StartTransaction();

            try
            {
                // Open connection
                con.Open();

                foreach (ObjectId blkRefId in IdArrayXData)
                {
                    // Find out the part number of the block that we are reading
                    SQLiteCommand cmd1 = new SQLiteCommand("SELECT PART_ID FROM CAD_BLOCK_DATA WHERE BLOCK_ID = @block_id", con);
                    cmd1.Parameters.AddWithValue("@block_id", blkRefId.ToString());
                    SQLiteDataReader reader1 = cmd1.ExecuteReader();
                    List<string> list1 = new List<string>();

                    while (reader1.Read())
                    {
                        list1.Add(reader1.GetValue(0).ToString());
                    }

                    string[] attributes = list1.ToArray();

                    // Check that part number in DB is not cleared
                    if (list1.Any())
                    {
                        // Put all code inside each row into a list
                        SQLiteCommand cmd2 = new SQLiteCommand("SELECT CODE FROM PART_OPTIONS WHERE PART_ID = @part_id", con);
                        cmd2.Parameters.AddWithValue("@part_id", attributes[0]);
                        SQLiteDataReader reader2 = cmd2.ExecuteReader();
                        List<string> list2 = new List<string>();

                        // To add \, for PriceLine method
                        list2.Add(@"\,");

                        while (reader2.Read())
                        {
                            // Each code is prefixed with a backslash after the leading "\,". Codes
                            // A1 and B2 give "\,\A1\B2", which SelectXData's parser turns back
                            // into {"A1","B2"} and which ReOption reads by dropping the first
                            // three characters.
                            list2.Add(@"\" + reader2.GetValue(0).ToString());
                        }

                        // newTagValues is overwritten here with the option pieces, so after
                        // UpdateDataGridView it no longer holds tag values.
                        newTagValues = list2.ToArray();
                        // Reset for each block, so one block's codes never carry into the next.
                        options = "";

                        for (int x = 0; x < newTagValues.Count(); x++)
                        {
                            options = options + newTagValues[x];
                        }

                        using (Transaction transaction = doc.TransactionManager.StartTransaction())
                        {
                            BlockReference blkRefer = (BlockReference)transaction.GetObject(blkRefId, OpenMode.ForWrite);

                            if (blkRefer != null && blkRefer.AttributeCollection.Count > 0)
                            {
                                // Write attributes to block
                                setOptionAttributeValues(transaction, blkRefer, options);
                            }
                            transaction.Commit();
                        }
                        reader1.Close();
                        reader2.Close();

                        // Clear for next run
                        list1.Clear();
                        list2.Clear();
                    }
                }
                tr.Commit();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Problems occurred: " + ex.ToString());
            }
            finally
            {
                // Close connection
                con.Close();
            }
        }
 
        /// <summary>
        /// Re-prices the options of the first selected grid row. It finds the block stored for that
        /// part number and sends its enterprise code, catalog code, part number and current option
        /// codes to the catalog control. It then shows the returned options in the row's option
        /// cells and replaces the item's PART_OPTIONS rows. The block attribute itself is not
        /// changed here; UpdateOptionFromDB writes it from the table.
        /// </summary>
        public static void ReOption()
        {
            string row_partnumber = "";
            string row_catcode = "";
            string row_enterprisecode = "";
            char[] Backslash = { (char)92 };
            char[] charSeparators = { ',' };
            // i walks the split option arrays when the rows are inserted.
            int i = 0;

            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = HostApplicationServices.WorkingDatabase;

            // Used only to read the block's attributes. It is committed at the end and disposed in
            // finally.
            Transaction tr = db.TransactionManager.StartTransaction();

            try
            {
                // Get the selected Part Number for database search
                var row = dataGridView.SelectedRows[0];

                // SelectedRows[0] is read before this count check, so with no selected row the
                // indexer throws and the catch shows the message.
                if (dataGridView.SelectedRows.Count != 0)
                {
                    // A null cell throws at ToString and ends the method through the catch.
                    row_partnumber = row.Cells["PART_NUM"].Value.ToString();
                    row_catcode = row.Cells["CAT_CODE"].Value.ToString();
                    row_enterprisecode = row.Cells["ENT_CODE"].Value.ToString();
                }

                // Open connection
                con.Open();

                // Find out the part number of the block that we are reading
                SQLiteCommand cmd1 = new SQLiteCommand("SELECT BLOCK_ID FROM ITEM_DATA WHERE PART_NUM = @part_num", con);
                // Every ITEM_DATA row with this part number is read, but only the first returned
                // BLOCK_ID is compared with the saved selection below.
                cmd1.Parameters.AddWithValue("@part_num", row_partnumber);
                SQLiteDataReader reader1 = cmd1.ExecuteReader();
                List<string> list1 = new List<string>();

                while (reader1.Read())
                {
                    list1.Add(reader1.GetValue(0).ToString());
                }

                // Close connection
                con.Close();

                string[] blkIds = list1.ToArray();

                foreach (ObjectId blkRefId in IdArrayXData)
                {
                    // Only the block whose ObjectId text equals that BLOCK_ID is re-priced. An
                    // empty result makes blkIds[0] throw.
                    if (blkIds[0] == blkRefId.ToString())
                    {
                        ManufactureInformation manufactureInformation = new ManufactureInformation();
                        manufactureInformation.Code = row_enterprisecode;
                        manufactureInformation.CatalogInfo.Code = row_catcode;
                        manufactureInformation.PartInformation.Name = row_partnumber;
                        manufactureInformation.PartInformation.UpdateDescription = true; // x/EntryProgram compatibility

                        // From the blockReference
                        string options = getOptionsAttributeValue(blockTools.Methods.getAllAttributeTagsAndValues((BlockReference)tr.GetObject(blkRefId, OpenMode.ForRead), db), false);
                        // Prepare for PriceLine
                        if (!string.IsNullOrEmpty(options) && options != @"\," && options != "," && options != ".")
                        {
                            // The options are read with the flag set to false, and the first three
                            // characters are dropped before splitting on backslash: "\,\A1\B2"
                            // becomes "A1\B2" and then the codes A1 and B2. Unlike in SelectXData,
                            // no empty pieces are filtered out here.
                            string[] split = options.Remove(0,3).Split('\\');
                            manufactureInformation.PartInformation.PartOptions = new List<PartOptions>();

                            for (int c = 0; c < split.Count(); c++)
                            {
                                PartOptions partOptions = new PartOptions();

                                partOptions.OptionGroup = "";
                                partOptions.SubOption = "";
                                partOptions.OptionID = 0;
                                partOptions.Code = split[c];
                                partOptions.Description = "";
                                partOptions.Prompt = "";
                                partOptions.Price = "";
                                partOptions.Layer = "";
                                partOptions.Material = "";

                                // Add options to part information
                                manufactureInformation.PartInformation.PartOptions.Add(partOptions);
                            }                           
                        }

                        // The catalog control's change handler is called directly, with a null
                        // sender and a count of 1. The answer is then read from
                        // CatalogPaletteControl.mfgInfoReturned, as after PriceLine.
                        CatalogReaderControl.MfcInformationDataChangedEventArgs mfcInformationDataChangedEventArgs = new CatalogReaderControl.MfcInformationDataChangedEventArgs();
                        mfcInformationDataChangedEventArgs.Count = 1;
                        mfcInformationDataChangedEventArgs.mfgInformation = manufactureInformation;

                        // Info from enterprise software
                        CatalogPaletteControl.catalogReaderControl1.c_MfgInformationChanged(null, mfcInformationDataChangedEventArgs);
                    }
                }

                var mfgInformation = CatalogPaletteControl.mfgInfoReturned;

                // When mfgInfoReturned is null, neither the grid nor the table is changed.
                if (mfgInformation != null)
                {
                    string code = "";
                    string prompt = "";
                    string description = "";
                    string price = "";

                    string sentence;
                    int count = mfgInformation.PartInformation.PartOptions.Count;
                    for (int c = 0; c < count; c++)
                    {
                        // Append strings so we can split them individually and know how options are attached as well as values
                        code = code + mfgInformation.PartInformation.PartOptions[c].Code.ToString() + @"\";
                        // Codes are joined with a trailing backslash and the other fields with a
                        // trailing comma. With options A1 (Finish, Oak, 12.5) and B2 (Size, Large,
                        // 0), code becomes "A1\B2\", prompt "Finish,Size,", description
                        // "Oak,Large," and price "12.5,0,".
                        prompt = prompt + mfgInformation.PartInformation.PartOptions[c].Prompt.ToString() + ",";
                        description = description + mfgInformation.PartInformation.PartOptions[c].Description.ToString() + ",";
                        price = price + mfgInformation.PartInformation.PartOptions[c].Price.ToString() + ",";
                    }

                    // Update the DataGrid view with the changes
                    sentence = code.Replace('\\', '\n');
                    // The separators become newlines for display, so the code cell shows A1 and B2
                    // on separate lines with a trailing newline. These writes change the grid and
                    // its bound table, not the database, which is updated below.
                    var cellc = row.Cells["CODE"];
                    cellc.Value = sentence.ToString();

                    sentence = prompt.Replace(',', '\n');
                    var cellp = row.Cells["PROMPT"];
                    cellp.Value = sentence.ToString();

                    sentence = description.Replace(',', '\n');
                    var celld = row.Cells["DESCRIPTION"];
                    celld.Value = sentence.ToString();

                    sentence = price.Replace(',', '\n');
                    var cellpr = row.Cells["PRICE"];
                    cellpr.Value = sentence.ToString();

                    // Update the actual database
                    string[] strOptionCode = code.Split(Backslash);
                    // Splitting "A1\B2\" gives {"A1","B2",""}, and the other fields split the same
                    // way, so index i refers to the same option in all four arrays. The trailing
                    // empty code is skipped by the insert loop.
                    string[] strOptionPrompt = prompt.Split(charSeparators);
                    string[] strOptionDescription = description.Split(charSeparators);
                    string[] strOptionPrice = price.Split(charSeparators);

                    // The ID comes from the row holding the current cell, while the part and
                    // option cells above use SelectedRows[0]. Both refer to the same item only
                    // when the current cell lies in the selected row.
                    var rowi = dataGridView.CurrentCell.OwningRow;
                    string partid = rowi.Cells["ID"].Value.ToString();

                    // Open connection
                    con.Open();

                    // Delete all old options regardless how many there are
                    SQLiteCommand deleteCommand = new SQLiteCommand("DELETE FROM PART_OPTIONS WHERE PART_ID = @part_id", con);
                    // All stored options of the item are deleted first, so afterwards the table
                    // holds only the returned options.
                    deleteCommand.Parameters.AddWithValue("@part_id", partid);
                    deleteCommand.ExecuteNonQuery();

                    // For each non-empty code, the prompt, description and price at the same index
                    // are written with it under the item's ID.
                    while (i < strOptionCode.Length)
                    {
                        if (!string.IsNullOrEmpty(strOptionCode[i]))
                        {
                            SQLiteCommand insertCommand = new SQLiteCommand("INSERT INTO PART_OPTIONS(CODE, PROMPT, DESCRIPTION, PRICE, PART_ID ) " +
                                                 "VALUES(@code, @prompt, @description, @price, @part_id)", con);
                            // The price is stored as the catalog's text, e.g. "12.5", not parsed
                            // to a number as in SelectXData.
                            insertCommand.Parameters.AddWithValue("@code", strOptionCode[i]);
                            insertCommand.Parameters.AddWithValue("@prompt", strOptionPrompt[i]);
                            insertCommand.Parameters.AddWithValue("@description", strOptionDescription[i]);
                            insertCommand.Parameters.AddWithValue("@price", strOptionPrice[i]);
                            insertCommand.Parameters.AddWithValue("@part_id", partid);
                            insertCommand.ExecuteNonQuery();
                        }
                        i++;
                    }
                    // Close connection
                    con.Close();
                }
                // The transaction was only used for reading, so committing it just ends it before
                // finally disposes it.
                tr.Commit();
            }
            
            catch (System.Exception ex)
            {
                // Any exception, including the failed selection or block lookups above, ends here
                // in a message box; the finally block releases the transaction and the connection.
                MessageBox.Show("Problems occurred: " + ex.ToString());
            }
            finally
            {
                tr.Dispose();
                con.Close();
            }
        }
    }
}
