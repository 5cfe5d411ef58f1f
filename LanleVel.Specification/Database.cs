/*
 * Writes specification rows into a SQLite file through parameterized SQL commands, one row per
 * call. CreateDatabase has to run before any insert, because only it makes the tables.
 * InsertItemData hands back the new part's row id, and the PART_ID columns of PART_OPTIONS and
 * CAD_BLOCK_DATA are plain integers with no foreign key, so nothing checks that a given id exists.
 * No method reads rows back or opens a transaction, so each insert is committed on its own.
 */
using System;
using System.Data.SQLite;
using LanleVel.Specification.DataDefinitions;

namespace LanleVel.Specification
{
    /// <summary>
    /// The specification database: one SQLite file with the tables ITEM_DATA, PART_OPTIONS,
    /// ATTRIBUTE_DATA and CAD_BLOCK_DATA. Each call opens the file, does its work and closes it.
    /// </summary>
    public class Database
    {
        /// <summary>
        /// Path of the database file, put into the connection string as given and fixed for the
        /// object's lifetime.
        /// </summary>
        private readonly string file;

        public Database(string file)
        {
            this.file = file;
        }

        /// <summary>
        /// Returns an opened connection that the caller owns; every method here disposes it with a
        /// using block, which closes the file.
        /// </summary>
        private SQLiteConnection Open()
        {
            SQLiteConnection con = new SQLiteConnection("Data Source=" + file);
            con.Open();
            return con;
        }

        /// <summary>
        /// Makes a new, empty database file (an old one is replaced) with the four tables.
        /// </summary>
        public void CreateDatabase()
        {
            // CreateFile leaves a zero-length file in place of any existing one, and the tables
            // are then made through a separate connection.
            SQLiteConnection.CreateFile(file);
            using (SQLiteConnection con = Open())
            using (SQLiteCommand cmd = con.CreateCommand())
            {
                // All four statements sit in one command text and ExecuteNonQuery runs them in
                // order; SPECIAL_NUMBER has no property in ItemData and no insert here sets it, so
                // it stays NULL.
                cmd.CommandText =
                    "CREATE TABLE ITEM_DATA (ID INTEGER PRIMARY KEY AUTOINCREMENT, ENT_CODE TEXT, CAT_CODE TEXT, QTY REAL, " +
                    "PART_NUM TEXT, PART_DESC TEXT, TAG1 TEXT, TAG2 TEXT, TAG3 TEXT, TAG4 TEXT, TAG5 TEXT, " +
                    "LIST_PRICE REAL, LIST_PRICE_EXT REAL, SPECIAL_NUMBER TEXT, BLOCK_ID TEXT);" +
                    "CREATE TABLE PART_OPTIONS (ID INTEGER PRIMARY KEY AUTOINCREMENT, PART_ID INTEGER, CODE TEXT, PROMPT TEXT, DESCRIPTION TEXT, PRICE REAL);" +
                    "CREATE TABLE ATTRIBUTE_DATA (ID INTEGER PRIMARY KEY AUTOINCREMENT, PART_ID INTEGER, NOTE TEXT, DESCRIPTION TEXT);" +
                    "CREATE TABLE CAD_BLOCK_DATA (ID INTEGER PRIMARY KEY AUTOINCREMENT, PART_ID INTEGER, BLOCK_ID TEXT, DRAWING_NAME TEXT);";
                cmd.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// Adds a part and returns its new ITEM_DATA id.
        /// </summary>
        public int InsertItemData(ItemData item)
        {
            // The SELECT runs on the same connection right after the INSERT, so
            // last_insert_rowid() gives this row's ID; the first part in a new file gets 1.
            using (SQLiteConnection con = Open())
            using (SQLiteCommand cmd = new SQLiteCommand(
                "INSERT INTO ITEM_DATA (ENT_CODE, CAT_CODE, QTY, PART_NUM, PART_DESC, TAG1, TAG2, TAG3, TAG4, TAG5, LIST_PRICE, LIST_PRICE_EXT, BLOCK_ID) " +
                "VALUES (@ent_code, @cat_code, @qty, @part_num, @part_desc, @tag1, @tag2, @tag3, @tag4, @tag5, @list_price, @list_price_ext, @block_id); " +
                "SELECT last_insert_rowid();", con))
            {
                cmd.Parameters.AddWithValue("@ent_code", item.EnterpriseCode);
                cmd.Parameters.AddWithValue("@cat_code", item.CatalogCode);
                cmd.Parameters.AddWithValue("@qty", item.Quantity);
                cmd.Parameters.AddWithValue("@part_num", item.PartNumber);
                cmd.Parameters.AddWithValue("@part_desc", item.PartDescription);
                cmd.Parameters.AddWithValue("@tag1", item.Tag1);
                cmd.Parameters.AddWithValue("@tag2", item.Tag2);
                cmd.Parameters.AddWithValue("@tag3", item.Tag3);
                cmd.Parameters.AddWithValue("@tag4", item.Tag4);
                cmd.Parameters.AddWithValue("@tag5", item.Tag5);
                cmd.Parameters.AddWithValue("@list_price", item.ListPrice);
                cmd.Parameters.AddWithValue("@list_price_ext", item.ListPriceExtended);
                cmd.Parameters.AddWithValue("@block_id", item.BlockId);
                // ExecuteScalar takes the SELECT's single value, which SQLite returns as an Int64,
                // and Convert.ToInt32 throws OverflowException once an id passes 2147483647.
                return Convert.ToInt32(cmd.ExecuteScalar());
            }
        }

        public void InsertPartOptions(OptionData option)
        {
            using (SQLiteConnection con = Open())
            using (SQLiteCommand cmd = new SQLiteCommand(
                "INSERT INTO PART_OPTIONS (PART_ID, CODE, PROMPT, DESCRIPTION, PRICE) VALUES (@part_id, @code, @prompt, @description, @price)", con))
            {
                // PART_ID is stored as given, with no check that it matches an ITEM_DATA id.
                cmd.Parameters.AddWithValue("@part_id", option.PartID);
                cmd.Parameters.AddWithValue("@code", option.Code);
                cmd.Parameters.AddWithValue("@prompt", option.Prompt);
                cmd.Parameters.AddWithValue("@description", option.Description);
                cmd.Parameters.AddWithValue("@price", option.Price);
                cmd.ExecuteNonQuery();
            }
        }

        public void InsertCADBlockInformation(CADBlockInformation block)
        {
            using (SQLiteConnection con = Open())
            using (SQLiteCommand cmd = new SQLiteCommand(
                "INSERT INTO CAD_BLOCK_DATA (PART_ID, BLOCK_ID, DRAWING_NAME) VALUES (@part_id, @block_id, @drawing_name)", con))
            {
                // This BLOCK_ID and ITEM_DATA.BLOCK_ID are both plain text, and nothing ties the
                // two together.
                cmd.Parameters.AddWithValue("@part_id", block.PartID);
                cmd.Parameters.AddWithValue("@block_id", block.BlockID);
                cmd.Parameters.AddWithValue("@drawing_name", block.DrawingName);
                cmd.ExecuteNonQuery();
            }
        }
    }
}
