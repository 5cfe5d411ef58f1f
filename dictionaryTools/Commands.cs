/*
 * Registers AutoCAD commands that test three places for storing custom data: Xrecords in the
 * drawing's named objects dictionary, XData attached to a picked entity, and extension
 * dictionaries on an entity or on the named objects dictionary. The static commands read and
 * replace a single Xrecord under the key "test". The instance commands build ResultBuffers and
 * pass them to the helper Methods class, which writes them, reads them back and prints them. Files
 * are stored as 127-byte binary chunks inside "{" and "}" control strings, either as XData or in
 * an extension dictionary, and can be written back out to a folder and opened. Parent and child
 * entities are linked by storing the child's handle in the parent's XData under "child".
 */
using System;
using System.Collections.Generic;
using System.Text;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using System.Windows.Forms;
using System.IO;
using System.Diagnostics;
using aCommon;
using zoomTools;

[assembly: CommandClass(typeof(dictionaryTools.Commands))]

namespace dictionaryTools
{
    public class Commands
    {
        /// <summary>
        /// Despite its method name, this only lists the named objects dictionary: each entry key is
        /// printed on its own line. It makes no changes, so the commit simply closes the
        /// transaction.
        /// </summary>
        [CommandMethod("listDictionaries")]
        public static void SetDictionary()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            using (Transaction currTrans = db.TransactionManager.StartTransaction())
            {
                // Opening for read is enough because the loop only enumerates the entries.
                DBDictionary nod = (DBDictionary)currTrans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead);
                foreach (DBDictionaryEntry entry in nod)
                {
                    ed.WriteMessage(entry.Key + "\n");
                }
                currTrans.Commit();
            }

        }
        /// <summary>
        /// Prints the first value of the Xrecord stored under "test" in the named objects
        /// dictionary. It reads whatever SetXrecordStringTest or SetXrecordIntegerTest last stored
        /// there.
        /// </summary>
        [CommandMethod("getXrecordStringTest")]
        public static void GetXrecordStringTest()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            using (Transaction currTrans = db.TransactionManager.StartTransaction())
            {
                Xrecord xRec;
                try
                {
                    string xrecName = "test";
                    DBDictionary nod = (DBDictionary)currTrans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForWrite);
                    //check for "test" xRecord
                    if (nod.Contains(xrecName))
                    {
                        // GetAt turns the dictionary key into the ObjectId of the stored Xrecord.
                        xRec = (Xrecord)currTrans.GetObject(nod.GetAt(xrecName), OpenMode.ForRead);
                        ResultBuffer data = xRec.Data;
                        if (data != null)
                        {
                            // Only element 0 is printed, because both setters store exactly one
                            // TypedValue. If the buffer is empty, indexing it throws and control
                            // goes to the catch block.
                            TypedValue[] vals = data.AsArray();
                            ed.WriteMessage(vals[0].Value.ToString());
                        }
                        else ed.WriteMessage("\nxRecord value invalid.");
                    }
                    else {
                        ed.WriteMessage("\nxRecord " + xrecName + " not found.");
                    }

                }
                catch (System.Exception)
                {
                    currTrans.Abort();
                }
                currTrans.Commit();
            }
        }
        /// <summary>
        /// Asks for a string and stores it as the only value of the "test" Xrecord in the named
        /// objects dictionary, replacing any earlier record under that key.
        /// </summary>
        [CommandMethod("setXrecordStringTest")]
        public static void SetXrecordStringTest()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            using (Transaction currTrans = db.TransactionManager.StartTransaction())
            {
                try
                {
                    string xrecName = "test";
                    //test get value
                    PromptStringOptions promptSelect = new PromptStringOptions("Enter xRecord value: ");
                    // Without AllowSpaces, pressing the space bar would end the input, so the
                    // stored value could not contain spaces.
                    promptSelect.AllowSpaces = true;
                    PromptResult resSelect = ed.GetString(promptSelect);
                    // If the prompt is cancelled or returns no value, the transaction is committed
                    // with no changes and the command ends before the dictionary is opened.
                    if (resSelect.Status != PromptStatus.OK)
                    {
                        currTrans.Commit();
                        return;
                    }
                    else
                    {
                        string xrecValue = resSelect.StringResult;

                        DBDictionary nod = (DBDictionary)currTrans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForWrite);
                        //check for "test" xRecord and erase
                        if (nod.Contains(xrecName))
                        {
                            Xrecord oldXrecord = (Xrecord)currTrans.GetObject(nod.GetAt(xrecName), OpenMode.ForWrite);
                            oldXrecord.Erase();
                        }
                        ResultBuffer data = new ResultBuffer();
                        Xrecord newXrecord = new Xrecord();
                        // DxfCode.Text is group code 1, so the getter prints the value back as
                        // plain text.
                        data.Add(new TypedValue((int)DxfCode.Text, xrecValue));
                        newXrecord.Data = data;
                        // SetAt gives the new Xrecord an owner and an ObjectId in the database. It
                        // comes before AddNewlyCreatedDBObject, which registers that new object
                        // with the transaction.
                        nod.SetAt(xrecName, newXrecord);
                        currTrans.AddNewlyCreatedDBObject(newXrecord, true);
                    }

                }
                catch (System.Exception)
                {
                    // Any exception rolls back the whole change, including the erase of the old
                    // record, so the previous value survives.
                    currTrans.Abort();
                    return;
                }
                currTrans.Commit();
            }
        }
        /// <summary>
        /// Works the same way as GetXrecordStringTest. It prints the first value whatever its type,
        /// so a string stored by the string setter is also shown here.
        /// </summary>
        [CommandMethod("getXrecordIntegerTest")]
        public static void GetXrecordIntegerTest()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            using (Transaction currTrans = db.TransactionManager.StartTransaction())
            {
                Xrecord xRec;
                try
                {
                    string xrecName = "test";
                    DBDictionary nod = (DBDictionary)currTrans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForWrite);
                    //check for "test" xRecord
                    if (nod.Contains(xrecName))
                    {
                        xRec = (Xrecord)currTrans.GetObject(nod.GetAt(xrecName), OpenMode.ForRead);
                        ResultBuffer data = xRec.Data;
                        if (data != null)
                        {
                            TypedValue[] vals = data.AsArray();
                            ed.WriteMessage(vals[0].Value.ToString());
                        }
                        else ed.WriteMessage("\nxRecord value invalid.");
                    }
                    else
                    {
                        ed.WriteMessage("\nxRecord " + xrecName + " not found.");
                    }

                }
                catch (System.Exception)
                {
                    currTrans.Abort();
                }
                currTrans.Commit();
            }
        }
        [CommandMethod("setXrecordIntegerTest")]
        public static void SetXrecordIntegerTest()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            using (Transaction currTrans = db.TransactionManager.StartTransaction())
            {
                try
                {
                    string xrecName = "test";
                    //test get value
                    PromptIntegerOptions promptSelect = new PromptIntegerOptions("Enter xRecord value: ");
                    // The integer prompt only returns OK with a whole number. The status check
                    // below handles cancel and empty input.
                    PromptIntegerResult resSelect = ed.GetInteger(promptSelect);
                    if (resSelect.Status != PromptStatus.OK)
                    {
                        currTrans.Commit();
                        return;
                    }
                    else
                    {
                        int xrecValue = resSelect.Value;

                        DBDictionary nod = (DBDictionary)currTrans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForWrite);
                        //check for "test" xRecord and erase
                        if (nod.Contains(xrecName))
                        {
                            Xrecord oldXrecord = (Xrecord)currTrans.GetObject(nod.GetAt(xrecName), OpenMode.ForWrite);
                            oldXrecord.Erase();
                        }
                        ResultBuffer data = new ResultBuffer();
                        Xrecord newXrecord = new Xrecord();
                        // DxfCode.Int32 stores the value as a 32-bit integer (group code 90), not
                        // as text.
                        data.Add(new TypedValue((int)DxfCode.Int32 , xrecValue));
                        newXrecord.Data = data;
                        nod.SetAt(xrecName, newXrecord);
                        currTrans.AddNewlyCreatedDBObject(newXrecord, true);
                    }

                }
                catch (System.Exception)
                {
                    currTrans.Abort();
                    return;
                }
                currTrans.Commit();
            }
        }
    /// <summary>
    /// Builds one XData buffer that uses each kind of XData group code once, under the application
    /// name "AppName", and attaches it to a picked entity. The two 16-bit and two 32-bit entries
    /// hold the minimum and maximum of each signed range (for example -32768 and 32767), which
    /// tests the limits.
    /// </summary>
    [CommandMethod("AddSelXData")]
        public void AddSelXData()
        {
            ResultBuffer rb = new ResultBuffer();
            //testcases all xdata types
            //app name
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, "AppName"));
            //string
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, "Text"));
            //layer name
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataLayerName, "Roads"));
            //hex
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataBinaryChunk, new byte[5] { 1, 2, 3, 4, 5}));
            //database handle
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataHandle, "188"));
            //position x2
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataXCoordinate, new Point3d(0, 0, 0)));
            //world x2
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataWorldXCoordinate, new Point3d(0, 0, 0)));
            //3d displacement x2
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataWorldXDisp, new Point3d(1, 1, 0)));
            //3d direction x2
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataWorldXDir, new Point3d(-3,-3,0)));
            //real
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataReal, Math.PI));
            //Distance
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataDist, 2));
            //Scale factor
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataScale, 4));
            //signed 16bit min
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataInteger16, -32768));
            //signed 16bit max
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataInteger16, 32767));
            //long 4byte signed min
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataInteger32, -2147483648L));
            //long 4byte signed max
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataInteger32, 2147483647));


            // The picked entity's id and the finished buffer go to Methods.AddXData. The buffer's
            // first entry is the application name, which is the name GetSelXData and
            // AppendSelXData later look up.
            Methods.AddXData(Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId, rb);

        }
        /// <summary>
        /// Stores a whole file in a picked entity's XData under the application name "file". The
        /// buffer holds the file name, followed by the file's bytes in 127-byte binary chunks
        /// between "{" and "}" control strings.
        /// </summary>
        [CommandMethod("AddFileToSelected")]
        public void AddFileToSelected()
        {
            OpenFileDialog dialog = new OpenFileDialog();
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                FileInfo file = new FileInfo(dialog.FileName);
                // A file of exactly 16000 bytes is still accepted. The name, control strings and
                // chunk overhead are added on top of the file data.
                if (file.Length > 16000) // must be less than 16k
                {
                    MessageBox.Show("The selected file is too large for XData.");
                }
                else
                {
                    ResultBuffer rb = new ResultBuffer();
                    rb.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, "file")); //registered app needed first
                    //string
                    rb.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, file.Name));
                    //begin list
                    rb.Add(new TypedValue((int)DxfCode.ExtendedDataControlString, "{"));

                    //break file into strings in byte
                    BinaryReader objBinReader = new BinaryReader(file.Open(FileMode.Open, FileAccess.Read, FileShare.ReadWrite));
                    byte[] data = null;
                    // 127 bytes is the largest chunk a single XData binary entry can hold. For a
                    // 300-byte file the reads return 127, 127 and 46 bytes. The fourth read
                    // returns an empty array, which ends the loop.
                    data = objBinReader.ReadBytes(127);
                    while (data.Length != 0)
                    {
                        //hex
                        rb.Add(new TypedValue((int)DxfCode.ExtendedDataBinaryChunk, data));
                        data = objBinReader.ReadBytes(127);
                    }
                    //end list
                    rb.Add(new TypedValue((int)DxfCode.ExtendedDataControlString, "}"));
                    // Closing the reader releases the file handle before the user is asked to pick
                    // an entity.
                    objBinReader.Close();
                    Methods.AddXData(Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId, rb);

                }
            }
        }
        /// <summary>
        /// The entity is picked first and the folder second. The "file" name passed here must match
        /// the application name written by AddFileToSelected.
        /// </summary>
        [CommandMethod("SaveFileFromSelected")]
        public void SaveFileFromSelected()
        {
            ObjectId id = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId;
            FolderBrowserDialog dialog = new FolderBrowserDialog();
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                Methods.WriteBinaryXData(id, "file", new DirectoryInfo(dialog.SelectedPath));
            }
        }
        /// <summary>The internet cache folder; Mono has none (empty path), and the temp folder stands in for it.</summary>
        static DirectoryInfo InternetCache()
        {
            // GetFolderPath returns an empty string when the platform has no such folder, which is
            // the case this method checks for.
            string cache = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache);
            return new DirectoryInfo(cache != "" ? cache : Path.GetTempPath());
        }
        /// <summary>Opens the file with its program; Mono on Linux cannot hand a file to the shell, xdg-open opens it there.</summary>
        static void Open(FileInfo file)
        {
            // The path is wrapped in quotes so that a file name containing spaces reaches xdg-open
            // as one argument.
            if (Environment.OSVersion.Platform == PlatformID.Unix) Process.Start("xdg-open", "\"" + file.FullName + "\""); else Process.Start(file.FullName);
        }
        /// <summary>
        /// Writes the stored file into the cache folder and opens it straight away. The FileInfo
        /// returned by WriteBinaryXData tells Open which file was written.
        /// </summary>
        [CommandMethod("ShowFileFromSelected")]
        public void ShowFileFromSelected()
        {
            ObjectId id = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId;
            DirectoryInfo TempDI = InternetCache();
            Open(Methods.WriteBinaryXData(id, "file", TempDI));
        }
        [CommandMethod("GetSelXData")]
        public void GetSelXData()
        {
            // If GetXData returns null, nothing is printed. Otherwise each entry is printed on its
            // own line as "type code: value".
            ResultBuffer rb = Methods.GetXData(Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId, "AppName");

            if (rb != null)
            {
                ResultBufferEnumerator Xrbs = rb.GetEnumerator();
                while (Xrbs.MoveNext())
                {
                    TypedValue value = Xrbs.Current;
                    Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n{0}: {1}", value.TypeCode, value.Value);
                }
            }
        }
        [CommandMethod("GetSelAllXData")]
        public void GetSelAllXData()
        {
            // GetAllXData returns an array of buffers. Null entries are skipped and every entry of
            // the others is printed.
            ResultBuffer[] rbs = Methods.GetAllXData(Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId);

            foreach (ResultBuffer rb in rbs)
            {
                if (rb != null)
                {
                    ResultBufferEnumerator Xrbs = rb.GetEnumerator();
                    while (Xrbs.MoveNext())
                    {
                        TypedValue value = Xrbs.Current;
                        var testType = value.TypeCode;
                        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n{0}: {1}", value.TypeCode, value.Value);
                    }
                }
            }
        }
        /// <summary>
        /// The child's handle is stored rather than its ObjectId, because handles are saved with
        /// the drawing while ObjectIds are only valid for the current session.
        /// </summary>
        [CommandMethod("LinkParentChild")]
        public void LinkParentChild()
        {
            ObjectId sel1 = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select Parent:").ObjectId;
            ObjectId sel2 = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select Child:").ObjectId;

            string sel2Handle = aCommon.Methods.HandleFromObjectID(HostApplicationServices.WorkingDatabase, sel2);

            //if no child association, create it
            if (Methods.GetXData(sel1, "child") == null)
            {
                ResultBuffer rb = new ResultBuffer();
                rb.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, "child")); //registered app needed first
                //handle
                rb.Add(new TypedValue((int)DxfCode.ExtendedDataHandle, sel2Handle));
                Methods.AddXData(sel1, rb);
            }
            else
            {
                Methods.AppendXData(sel1, "child", new TypedValue((int)DxfCode.ExtendedDataHandle, sel2Handle));
            }
        }

        [CommandMethod("ShowChildOfSelected")]
        public void ShowChildOfSelected()
        {
            ObjectId sel1 = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select Parent:").ObjectId;

            ResultBuffer child = Methods.GetXData(sel1, "child");
            if (child != null)
            {
                // Index 1 is read. In the layout LinkParentChild writes (application name, then
                // handles), this is the first linked child. For example, if a parent is linked to
                // A and then B, the list is child, A, B, and only A is zoomed to.
                string childHandle = child.AsArray()[1].Value.ToString();
                // The stored handle is turned back into an ObjectId in the parent's own database
                // before zooming. The zoom factor passed is 1.5.
                zoomTools.Methods.ZoomToObject(aCommon.Methods.objectIDFromHandle(sel1.Database, childHandle), Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument, 1.5);
            }
        }
        [CommandMethod("AppendSelXData")]
        public void AppendSelXData()
        {
            // Adds one more ASCII string under "AppName", after the data written by AddSelXData.
            Methods.AppendXData(Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId, "AppName", new TypedValue((int)DxfCode.ExtendedDataAsciiString, "Text2"));
        }
    [CommandMethod("AddExtDictionaryToSel")]
        public void AddExtDictionaryToSel()
        {
            ObjectId id = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId;
            // Extension dictionary entries are Xrecords, so they use ordinary DXF codes such as
            // Text rather than the 1000-range codes used for XData.
            ResultBuffer rb = new ResultBuffer(new TypedValue(Convert.ToInt16(DxfCode.Text), "testing"));
            rb.Add(new TypedValue(Convert.ToInt16(DxfCode.Text), "testing2"));
            Methods.AddToExtDictionary(id, "AU2009_Store", rb);
        }
        /// <summary>
        /// Does the same chunking as AddFileToSelected but stores the result in the entity's
        /// extension dictionary under "file". Here the group codes are Text, ControlString and
        /// BinaryChunk instead of the XData codes.
        /// </summary>
        [CommandMethod("AddExtDictionaryBinaryToSel")]
        public void AddExtDictionaryBinaryToSel()
        {
            OpenFileDialog dialog = new OpenFileDialog();
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                FileInfo file = new FileInfo(dialog.FileName);
                ObjectId id = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId;
                //add xrecord with just a string for the file name, to be used below
                ResultBuffer rb = new ResultBuffer(new TypedValue(Convert.ToInt16(DxfCode.Text), "file"));
                //string
                rb.Add(new TypedValue(Convert.ToInt16(DxfCode.Text), file.Name));
                //begin list
                rb.Add(new TypedValue(Convert.ToInt16(DxfCode.ControlString), "{"));

                //break file into strings in byte
                BinaryReader objBinReader = new BinaryReader(file.Open(FileMode.Open, FileAccess.Read, FileShare.ReadWrite));

                byte[] data = null;
                data = objBinReader.ReadBytes(127);
                while (data.Length != 0)
                {
                    //binary CHUNK. not hex. fast track to winning
                    rb.Add(new TypedValue(Convert.ToInt16(DxfCode.BinaryChunk), data));
                    data = objBinReader.ReadBytes(127);
                }
                objBinReader.Close();
                //end list
                rb.Add(new TypedValue(Convert.ToInt16(DxfCode.ControlString), "}"));
                Methods.AddToExtDictionary(id, "file", rb);
            }
        }
        [CommandMethod("ShowExtDictionaryFileSel")]
        public void ShowExtDictionaryFileSel()
        {
            ObjectId id = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId;
            DirectoryInfo TempDI = InternetCache();
            // This reads back what AddExtDictionaryBinaryToSel stored under "file". The file is
            // written to the cache folder and then opened.
            FileInfo writtenFile = Methods.WriteBinaryExtDictinoary(id, "file", TempDI);
            Open(writtenFile);
        }
        [CommandMethod("AddDictionaryToSel")]
        public void AddDictionaryToSel()
        {
            ObjectId id = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetEntity("Select:").ObjectId;

            // Uses the overload that takes two names: the dictionary "AU2009_Store" and, inside
            // it, the Xrecord "AU2009_XRecord".
            Methods.AddToExtDictionary(id, "AU2009_Store", "AU2009_XRecord", new ResultBuffer(new TypedValue(Convert.ToInt16(DxfCode.Text), "cool"), new TypedValue(Convert.ToInt16(DxfCode.Text), "cool2")));
        }
        [CommandMethod("AddExtDictionaryToNOD")]
        public void AddExtDictionaryToNOD()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            ResultBuffer rb = new ResultBuffer(new TypedValue(Convert.ToInt16(DxfCode.Text), "testing5"));
            // The target is the named objects dictionary itself, so the data ends up in that
            // dictionary's own extension dictionary. GetExtDictionaryNOD prints it.
            Methods.AddToExtDictionary(doc.Database.NamedObjectsDictionaryId, "AU2009_Store", rb);
        }
        [CommandMethod("GetExtDictionarySel")]
        public void GetExtDictionarySel()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            using (Transaction currTrans = doc.TransactionManager.StartTransaction())
            {
                // ObjectId.GetObject opens the object through the transaction started just above,
                // so it is closed when that transaction ends.
                Entity ent = (Entity)doc.Editor.GetEntity("Select:").ObjectId.GetObject(OpenMode.ForRead);
                ObjectId extDictId = ent.ExtensionDictionary;
                // A null id means the entity has no extension dictionary, and nothing is printed.
                // The transaction is never committed, which loses nothing because everything is
                // opened only for reading.
                if (!extDictId.IsNull)
                {
                    DBDictionary extDict = (DBDictionary)extDictId.GetObject(OpenMode.ForRead);
                    Methods.DebugDictionary(extDict, 0);
                }
            }
        }
        [CommandMethod("GetExtDictionaryNOD")]
        public void GetExtDictionaryNOD()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            using (Transaction currTrans = doc.TransactionManager.StartTransaction())
            {
                // Follows the same steps as GetExtDictionarySel, but starts from the named objects
                // dictionary instead of a picked entity.
                DBDictionary nodDict = (DBDictionary)doc.Database.NamedObjectsDictionaryId.GetObject(OpenMode.ForRead);
                ObjectId extDictId = nodDict.ExtensionDictionary;
                if (!extDictId.IsNull)
                {
                    DBDictionary extDict = (DBDictionary)extDictId.GetObject(OpenMode.ForRead);
                    Methods.DebugDictionary(extDict, 0);
                }
            }
        }
    }
}
