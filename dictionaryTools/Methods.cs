/*
 * Reads and writes custom data on AutoCAD database objects. It can add Xrecords and
 * sub-dictionaries to an object's extension dictionary, register application names and set or
 * append entity xdata, and print dictionary trees to the command line. It also stores single
 * string or integer Xrecords in the drawing's named objects dictionary and exports binary chunks
 * from xdata or an Xrecord into a file. Each public method opens its own transaction, so each call
 * is committed or abandoned on its own. AddXData registers the application name in the active
 * document before setting xdata, and both binary exporters build their output path through
 * GetFileInFolder.
 */
using Autodesk.AutoCAD.DatabaseServices;
using System;
using System.Linq;

namespace dictionaryTools
{
    /// <summary>
    /// A stateless helper class with only static methods and no fields; nothing is shared between
    /// calls except the drawing databases themselves.
    /// </summary>
    public class Methods
    {
        /// <summary>
        /// Stores EntryData as an Xrecord directly under EntryName in the object's extension
        /// dictionary; SetAt replaces any existing entry with the same name.
        /// </summary>
        public static void AddToExtDictionary(ObjectId EntityID, string EntryName, ResultBuffer EntryData)
        {
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                // ObjectId.GetObject without a transaction argument opens the object through the
                // database's top transaction, which is tr here, so it is closed when tr ends.
                DBObject dBObject = EntityID.GetObject(OpenMode.ForWrite);
                Xrecord newRecord = new Xrecord();
                newRecord.Data = EntryData;
                    

                // The empty catch lets the call go on whether or not the extension dictionary
                // already exists; any exception from creating it is discarded.
                try { dBObject.CreateExtensionDictionary(); } catch { };
                // The "as" cast yields null if the ObjectId does not refer to a DBDictionary, and
                // the next line would then fail.
                DBDictionary dict = dBObject.ExtensionDictionary.GetObject(OpenMode.ForWrite) as DBDictionary;
                // SetAt makes the dictionary the owner of the new Xrecord, and
                // AddNewlyCreatedDBObject lets the transaction close it on commit; both are needed
                // before Commit.
                dict.SetAt(EntryName, newRecord);
                tr.AddNewlyCreatedDBObject(newRecord, true);
                tr.Commit();
            }
        }

        /// <summary>
        /// Adds an empty named sub-dictionary to the object's extension dictionary, creating the
        /// extension dictionary first if needed.
        /// </summary>
        public static void AddToExtDictionary(ObjectId EntityID, string DictionaryName)
        {
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                DBObject dBObject = EntityID.GetObject(OpenMode.ForWrite);
                
                try { dBObject.CreateExtensionDictionary(); } catch { };
                DBDictionary ExtDict = dBObject.ExtensionDictionary.GetObject(OpenMode.ForWrite) as DBDictionary;

                // An existing entry with the same name is kept; otherwise a new dictionary is
                // added and registered with the transaction.
                if (!ExtDict.Contains(DictionaryName))
                {
                    DBDictionary NewDict = new DBDictionary();
                    ExtDict.SetAt(DictionaryName, NewDict);
                    tr.AddNewlyCreatedDBObject(NewDict, true);
                }

                tr.Commit();
            }
        }

        /// <summary>
        /// Writes an Xrecord named XRecordName into the sub-dictionary DictionaryName inside the
        /// object's extension dictionary, creating the sub-dictionary on demand, so two calls with
        /// the same DictionaryName share one sub-dictionary.
        /// </summary>
        public static void AddToExtDictionary(ObjectId EntityID, string DictionaryName, string XRecordName, ResultBuffer EntryData)
        {
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                DBObject dBObject = EntityID.GetObject(OpenMode.ForWrite);

                // Create the extnesion dictionary if it doesn't already exist
                try { dBObject.CreateExtensionDictionary(); } catch { };

                // get the extension dictionary
                DBDictionary ExtDict = dBObject.ExtensionDictionary.GetObject(OpenMode.ForWrite) as DBDictionary;

                // See if the sub dictionary already exists, if not create it
                try { ExtDict.CreateExtensionDictionary(); } catch { };
                // Starts as null so that either the lookup or the catch branch below can assign
                // it.
                DBDictionary dBDictionary = null;

                // GetAt throws when the key is absent, and the catch treats that as "create it";
                // any other exception raised in this try also leads to a new dictionary being
                // created.
                try { dBDictionary = ExtDict.GetAt(DictionaryName).GetObject(OpenMode.ForWrite) as DBDictionary; }
                catch (Exception)
                {
                    dBDictionary = new DBDictionary();
                    // The new sub-dictionary is owned by the extension dictionary through SetAt
                    // and is added to the transaction, like the Xrecord below.
                    ExtDict.SetAt(DictionaryName, dBDictionary);
                    tr.AddNewlyCreatedDBObject(dBDictionary, true);
                }

                // Create a new x-record
                // Add the data
                // Add it to the dictionary
                try { dBDictionary.CreateExtensionDictionary(); } catch { };
                Xrecord newRecord = new Xrecord();
                newRecord.Data = EntryData;
                // Within the sub-dictionary, SetAt replaces an earlier Xrecord with the same
                // XRecordName.
                dBDictionary.SetAt(XRecordName, newRecord);
                
                tr.AddNewlyCreatedDBObject(newRecord, true);
                tr.Commit();
            }
        }

        /// <summary>
        /// Expects the first TypedValue of BufferIn to hold the application name; an empty buffer
        /// makes AsArray()[0] throw before anything is written.
        /// </summary>
        public static void AddXData(ObjectId EntityID, ResultBuffer BufferIn)
        {
            // Registration runs in its own transaction in the active document and is committed
            // before the xdata transaction starts, so it matches the entity's database only when
            // the entity belongs to that drawing.
            AddXDataApp(BufferIn.AsArray()[0].Value.ToString());
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                // Setting Entity.XData replaces the xdata of the applications named in the buffer;
                // xdata of other applications on the entity is kept.
                Entity ent = (Entity)EntityID.GetObject(OpenMode.ForWrite);

                // Append the xdata to the entity
                ent.XData = BufferIn;
                tr.Commit();
            }
        }

        /// <summary>
        /// Adds AppName to the active document's registered application table; calling it again
        /// with a name that is already present changes nothing.
        /// </summary>
        public static void AddXDataApp(string AppName)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc =
                Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                // The table is opened for write even when the name already exists, since Add may
                // be needed below.
                RegAppTable RegTable = (RegAppTable)tr.GetObject(doc.Database.RegAppTableId, OpenMode.ForWrite);

                // Check to see if the table has an entry for this application
                if (!RegTable.Has(AppName))
                {
                    // Write application information into table
                    RegAppTableRecord RegRecord = new RegAppTableRecord();
                    RegRecord.Name = AppName;

                    RegTable.Add(RegRecord);

                    // Inform the transaction that a new object is added
                    tr.AddNewlyCreatedDBObject(RegRecord, true);
                }
                tr.Commit();
            }
        }

        /// <summary>
        /// Will append a typed value to the end of an already existing xdata structure
        /// </summary>
        /// <param name="EntityID"></param>
        /// <param name="AppName"></param>
        /// <param name="XDataToAppend"></param>
        public static void AppendXData(ObjectId EntityID, string AppName, TypedValue XDataToAppend)
        {
            using
            (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                // GetXDataForApplication returns only this application's chain, headed by its
                // name, or null if the entity has none, so the entity must already carry xdata for
                // AppName; the value is added at the end and the whole chain is written back.
                Entity ent = (Entity)EntityID.GetObject(OpenMode.ForWrite);

                // Get the xdata of the entity
                ResultBuffer rBuffer = ent.GetXDataForApplication(AppName);
                
                // Append the new data to the xdata of the entity
                rBuffer.Add(XDataToAppend);

                // Append the new set of xdata to the entity
                ent.XData = rBuffer;
                tr.Commit();
            }
        }

        /// <summary>
        /// Recursively prints every key of the dictionary, indented by two spaces per Level; for
        /// example, a key at Level 0 is flush left, a nested dictionary's keys are indented 2
        /// spaces and their Xrecord values 4.
        /// </summary>
        public static void DebugDictionary(DBDictionary DictionaryIn, int Level)
        {
            // Each recursion level starts a nested transaction; it is disposed without Commit,
            // which aborts it, and that is acceptable since objects are only read.
            using (Transaction tr = DictionaryIn.Database.TransactionManager.StartTransaction())
            {
                foreach (DBDictionaryEntry item in DictionaryIn)
                {
                    DBObject dbObject = item.Value.GetObject(OpenMode.ForRead);
                    Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n{0}{1}", new string(' ', 2 * Level), item.Key);

                    // Entries that are neither a dictionary nor an Xrecord print only their key.
                    if (dbObject is DBDictionary)
                        DebugDictionary((DBDictionary)dbObject, Level + 1);

                    else if (dbObject is Xrecord)
                        DebugXRecordData((Xrecord)dbObject, Level + 1);
                }
            }
        }

        /// <summary>
        /// Prints each TypedValue of an already opened Xrecord as "code: value" at the given
        /// indent; an Xrecord with null Data prints nothing.
        /// </summary>
        public static void DebugXRecordData(Xrecord XRecordIn, int Level)
        {
            ResultBuffer resBuffer = XRecordIn.Data;

            if (resBuffer != null)
            {
                TypedValue[] vals = resBuffer.AsArray();
                foreach (TypedValue val in vals)
                    Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n{0}{1}: {2}", new string(' ', 2 * Level), val.TypeCode, val.Value);
            }
        }

        /// <summary>
        /// Returns an array of exactly one element, holding all xdata of the entity in a single
        /// buffer, or null in that slot if the entity has none.
        /// </summary>
        public static ResultBuffer[] GetAllXData(ObjectId EntityID)
        {
            ResultBuffer[] sOut = new ResultBuffer[0];
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                Entity ent = (Entity)EntityID.GetObject(OpenMode.ForRead);

                // The array starts with length 0 and is resized to length 0 + 1 = 1, so the next
                // line fills its only slot.
                sOut = (ResultBuffer[])Common.Methods.ResizeArray(sOut, sOut.Length + 1);
                sOut[sOut.Length - 1] = ent.XData;
                // Abort is used because nothing was changed; the buffer has already been read into
                // sOut.
                tr.Abort();
            }
            return sOut;
        }

        /// <summary>
        /// Prints the first value of the Xrecord stored under key in the named objects dictionary,
        /// with no leading newline; it uses Value.ToString, so it prints any stored type just as
        /// the string variant does.
        /// </summary>
        public static void getDrawingXrecordInteger(string key)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc =
                Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Autodesk.AutoCAD.EditorInput.Editor ed = doc.Editor;


            using (Transaction tr = db.TransactionManager.StartTransaction())
            {

                // Any exception, such as an entry that is not an Xrecord or an Xrecord with empty
                // data, is swallowed and the transaction aborted, so the user sees no message in
                // that case.
                try
                {
                    // The false argument keeps erased objects from being opened.
                    DBDictionary nod = (DBDictionary)tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead, false);
                    if (nod.Contains(key))
                    {
                        Autodesk.AutoCAD.DatabaseServices.ObjectId testId = nod.GetAt(key); // Xrecord object
                        Xrecord testXrecord = (Xrecord)tr.GetObject(nod.GetAt(key), OpenMode.ForRead);
                        Autodesk.AutoCAD.DatabaseServices.ResultBuffer rb = testXrecord.Data;

                        if (rb != null)
                        {
                            TypedValue[] retBuffer = rb.AsArray();
                            ed.WriteMessage(retBuffer[0].Value.ToString());
                        }
                        else
                        {
                            ed.WriteMessage("\nxRecord value invalid.");
                        }
                    }
                    else
                        ed.WriteMessage("\nxRecord " + key + " not found.");

                    tr.Commit();
                }
                catch (System.Exception )
                {
                    tr.Abort();
                }
            }
        }

        /// <summary>
        /// Same lookup and output as the integer variant; only the method name differs.
        /// </summary>
        public static void getDrawingXrecordString(string key)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc =
                Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Autodesk.AutoCAD.EditorInput.Editor ed = doc.Editor;

            
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {

                try
                {
                    DBDictionary nod = (DBDictionary)tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead, false);
                    if (nod.Contains(key))
                    {
                        Autodesk.AutoCAD.DatabaseServices.ObjectId testId = nod.GetAt(key); // Xrecord object
                        Xrecord testXrecord = (Xrecord)tr.GetObject(nod.GetAt(key), OpenMode.ForRead);
                        Autodesk.AutoCAD.DatabaseServices.ResultBuffer rb = testXrecord.Data;

                        if (rb != null)
                        {
                            TypedValue[] retBuffer = rb.AsArray();
                            ed.WriteMessage(retBuffer[0].Value.ToString());
                        }
                        else
                        {
                            ed.WriteMessage("\nxRecord value invalid.");
                        }
                    }
                    else
                        ed.WriteMessage("\nxRecord " + key + " not found.");


                    tr.Commit();

                }
                catch (System.Exception)
                {
                    tr.Abort();
                }
            }
        }

        /// <summary>
        /// Returns an application's xdata from a given entity
        /// </summary>
        /// <param name="EntityID"></param>
        /// <param name="AppName"></param>
        /// <returns></returns>
        public static ResultBuffer GetXData(ObjectId EntityID, string AppName)
        {
            // Returns this application's xdata buffer, or null either when the entity has none for
            // AppName or when opening or casting the object throws.
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                try
                {
                    ResultBuffer rbOut = ((Entity)tr.GetObject(EntityID, OpenMode.ForRead)).GetXDataForApplication(AppName);
                    tr.Commit();
                    return rbOut;
                }
                catch 
                {
                    tr.Abort();
                }
                return null;
            }
        }

        /// <summary>
        /// Writes the keys of the drawing's named objects dictionary to the command line
        /// </summary>
        public static void SetDictionary()
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc =
                Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Autodesk.AutoCAD.EditorInput.Editor ed = doc.Editor;


            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                Autodesk.AutoCAD.DatabaseServices.DBDictionary dbDict =
                    (Autodesk.AutoCAD.DatabaseServices.DBDictionary)tr.GetObject(
                        db.NamedObjectsDictionaryId, OpenMode.ForRead);

                // Each key is written followed by a newline, in the dictionary's enumeration
                // order.
                foreach (Autodesk.AutoCAD.DatabaseServices.DBDictionaryEntry entry in dbDict)
                {
                    ed.WriteMessage(entry.Key + "\n");
                }
                tr.Commit();
            }
        }

        /// <summary>
        /// Replaces the named objects dictionary entry key with a new Xrecord holding value as a
        /// single Text item; on any exception the transaction is aborted, so the dictionary keeps
        /// its previous state.
        /// </summary>
        public static void setDrawingXrecordString(string key, string value)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc =
                Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Autodesk.AutoCAD.EditorInput.Editor ed = doc.Editor;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {

                try
                {
                    DBDictionary nod = (DBDictionary)tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForWrite);
                    if (nod.Contains(key))
                    {
                        Xrecord testXrecord = (Xrecord)tr.GetObject(nod.GetAt(key), OpenMode.ForWrite);
                        // The old Xrecord is erased so that it does not remain in the database
                        // once the entry points to the new record; an entry that is not an Xrecord
                        // throws on the cast and aborts the whole call.
                        testXrecord.Erase();
                    }
                    ResultBuffer rb = new ResultBuffer();
                    Xrecord testXrecord2 = new Xrecord();
                    rb.Add(new TypedValue((int)DxfCode.Text, value));
                    
                    testXrecord2.Data = rb;

                    nod.SetAt(key, testXrecord2);
                    tr.AddNewlyCreatedDBObject(testXrecord2, true);
                    tr.Commit();

                }
                catch (System.Exception) 
                {
                    tr.Abort();
                }
            }
        }

        /// <summary>
        /// Same replace-by-erase flow as setDrawingXrecordString, storing one Int32 item instead of
        /// text.
        /// </summary>
        public static void setDrawingXrecordInteger(string key, int value)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc =
                Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Autodesk.AutoCAD.EditorInput.Editor ed = doc.Editor;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                try
                {
                    DBDictionary nod = (DBDictionary)tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForWrite);
                    if (nod.Contains(key))
                    {
                        Xrecord testXrecord = (Xrecord)tr.GetObject(nod.GetAt(key), OpenMode.ForWrite);
                        testXrecord.Erase();
                    }
                    ResultBuffer rb = new ResultBuffer();
                    Xrecord testXrecord2 = new Xrecord();
                    // Int32 holds the whole int, so a value above 32767 is stored as well.
                    rb.Add(new TypedValue((int)DxfCode.Int32, value));
                    
                    testXrecord2.Data = rb;

                    nod.SetAt(key, testXrecord2);
                    tr.AddNewlyCreatedDBObject(testXrecord2, true);
                    tr.Commit();
                }
                catch (System.Exception) { tr.Abort(); }
            }
        }

        /// <summary>
        /// Resolves FileName against the folder and throws IOException unless the normalized result
        /// lies inside it. For example, "..\x.bin" resolves to the parent folder and is rejected,
        /// and a rooted FileName makes Path.Combine return it unchanged, so it too must point
        /// inside the folder.
        /// </summary>
        private static System.IO.FileInfo GetFileInFolder(System.IO.DirectoryInfo FolderName, string FileName)
        {
            string baseDir = System.IO.Path.GetFullPath(FolderName.FullName);
            // The trailing separator makes the prefix test compare whole folder names: base
            // "C:\data\" does not prefix "C:\data2\x.bin", whereas "C:\data" would.
            if (!baseDir.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()))
                baseDir += System.IO.Path.DirectorySeparatorChar;

            string fullPath = System.IO.Path.GetFullPath(System.IO.Path.Combine(baseDir, FileName));
            // The comparison ignores case, so a path that differs from the folder only by letter
            // case still counts as inside it.
            if (!fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase))
                throw new System.IO.IOException("The file name does not resolve to a location inside the target folder.");

            return new System.IO.FileInfo(fullPath);
        }

        /// <summary>
        /// Exports this application's binary xdata chunks to a file in FolderName, named by the
        /// second xdata value; index 0 is the application name, so the xdata must hold at least two
        /// values.
        /// </summary>
        public static System.IO.FileInfo WriteBinaryXData(ObjectId EntityID, string AppName, System.IO.DirectoryInfo FolderName)
        {
            System.IO.FileInfo iFile = null;
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                ResultBuffer rb = ((Entity)EntityID.GetObject(OpenMode.ForRead)).GetXDataForApplication(AppName);
                bool FoundData = false;

                // rb is null when the entity has no xdata for AppName, and the indexing then
                // throws before any file is touched.
                iFile = GetFileInFolder(FolderName, rb.AsArray()[1].Value.ToString());

                // Delete the file if it already exist
                if (iFile.Exists)
                    iFile.Delete();

                // OpenWrite does not truncate an existing file, which is why the file is deleted
                // first; otherwise bytes from a longer old file would remain after the new data.
                System.IO.BinaryWriter iWriter = new System.IO.BinaryWriter(iFile.OpenWrite());

                // Trace: for app name, file name, "{", chunk A, chunk B, "}", the file receives A
                // followed by B; chunks seen before "{" are skipped.
                foreach (TypedValue tv in rb)
                {
                    // Once we find the beginning of the binary appdata start writing
                    if (tv.TypeCode == (int)DxfCode.ExtendedDataControlString)
                    {
                        // Only "{" changes the flag; the "}" case does nothing, so once writing
                        // starts, every later binary chunk in the buffer is also written.
                        switch (tv.Value.ToString())
                        {
                            case "{":
                                FoundData = true;
                                break;

                            case "}":
                                break;

                            default:
                                break;
                        }
                    }

                    // Now that we have found the binary data and are in the proper
                    // section it means it is binary data, so write it.
                    if (FoundData && tv.TypeCode == (int)DxfCode.ExtendedDataBinaryChunk)
                        iWriter.Write((byte[])tv.Value);
                }

                // Close also closes the underlying FileStream opened by OpenWrite.
                iWriter.Flush();
                iWriter.Close();
            }
            return iFile;
        }

        /// <summary>
        /// Does the same export, but reads from the Xrecord stored under AppName in the entity's
        /// extension dictionary and matches the ControlString and BinaryChunk group codes instead
        /// of the xdata ones.
        /// </summary>
        public static System.IO.FileInfo WriteBinaryExtDictinoary(ObjectId EntityID, string AppName, System.IO.DirectoryInfo FolderName)
        {
            System.IO.FileInfo iFile = null;
            using (Transaction tr = EntityID.Database.TransactionManager.StartTransaction())
            {
                // Get the xrecord top level dictionary
                ObjectId ExtDict = ((Entity)EntityID.GetObject(OpenMode.ForRead)).ExtensionDictionary;
                // ExtDict is reused, first for the extension dictionary and then for the AppName
                // entry; GetAt throws if the entry is absent, and the entry must be an Xrecord for
                // the next cast.
                ExtDict = ((DBDictionary)ExtDict.GetObject(OpenMode.ForRead)).GetAt(AppName);
                ResultBuffer rb = ((Xrecord)ExtDict.GetObject(OpenMode.ForRead)).Data;
                bool FoundData = false;

                iFile = GetFileInFolder(FolderName, rb.AsArray()[1].Value.ToString());

                // Delete the file if it already exist
                if (iFile.Exists)
                    iFile.Delete();

                // As in WriteBinaryXData, the earlier delete keeps stale bytes out of the file,
                // since OpenWrite overwrites from the start without truncating.
                System.IO.BinaryWriter iWriter = new System.IO.BinaryWriter(iFile.OpenWrite());

                foreach (TypedValue tv in rb)
                {
                    // Once we find the beginning of the binary appdata start writing
                    if (tv.TypeCode == Convert.ToInt16(DxfCode.ControlString))
                    {
                        switch (tv.Value.ToString())
                        {
                            case "{":
                                FoundData = true;
                                break;

                            case "}":
                                break;

                            default:
                                break;
                        }
                    }

                    // Now that we have found the binary data and are in the proper
                    // section it means it is binary data, so write it.
                    if (FoundData && tv.TypeCode == Convert.ToInt16(DxfCode.BinaryChunk))
                        iWriter.Write((byte[])tv.Value);
                }

                iWriter.Flush();
                iWriter.Close();
            }
            return iFile;
        }
    }
}
