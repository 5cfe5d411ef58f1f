/*
 * Static helpers that read and change AutoCAD block definitions, block references and their
 * attributes. Most of them work on a database the caller passes in, or on the active document's
 * database when that argument is null. Most methods open their own transaction, open records for
 * read, copy out names, ids, strings or coordinates, and commit. Some of those transactions run
 * nested inside another method's, so records handed back stay usable only while an outer
 * transaction is open. Name lookups go through getBlockTableRecordId or getNonErasedTableRecordId,
 * and insertBlockTable uses the latter to decide whether a block must be loaded from a drawing
 * file. The TYPE attribute methods pair each attribute reference with its definition's prompt
 * through GetAttributePrompt and only touch attributes whose prompt is "TYPE Path".
 */
using System;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Windows;

namespace blockTools
{
    public partial class Methods
    {
        /// <summary>
        /// Method <c>Methods.allBlocks</c> returns all block names from current document.
        /// </summary>
        public static string[] allBlocks(bool sorted)
        {
            // Names are collected for every block table record, layouts included, so model space
            // and paper space names appear in the result.
            string[] results;

            // The records stay open only while this transaction holds them.
            using (Transaction Transaction = Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction())
            {
                // Runs a nested transaction inside the one above; the returned records are read
                // while this outer transaction is still open.
                BlockTableRecord[] allTableRecords = Methods.allBlockTableRecords();

                results = new string[allTableRecords.Length];

                for (int i = 0; i < allTableRecords.Length; i++) results[i] = allTableRecords[i].Name;

                Transaction.Commit();
            }

            // Sorting happens after the transaction ends because only the copied name strings are
            // needed.
            if (sorted) Array.Sort(results);

            return results;
        }

        /// <summary>
        /// Passes a null database, which makes the three-argument overload use the active
        /// document's database.
        /// </summary>
        public static string[] allBlocks(bool sorted, bool removeMSL) { return allBlocks(sorted, removeMSL, null); }

        public static string[] allBlocks(bool sorted, bool removeMSL, Database db)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            // Starts empty so a database with no qualifying blocks yields a zero-length array, not
            // null.
            string[] results = new string[0];

            // The records stay open only while this transaction holds them.
            using (Transaction Transaction = Database.TransactionManager.StartTransaction())
            {
                BlockTableRecord[] allTableRecords = allBlockTableRecords(Database);

                for (int i = 0; i < allTableRecords.Length; i++)
                {
                    // Layout records (model space and every paper space) and any record named
                    // exactly "*ModelSpace*" are left out, so only ordinary block definitions
                    // remain.
                    if (allTableRecords[i].IsLayout == false && allTableRecords[i].Name != "*ModelSpace*")
                    {
                        // The array grows by one element per kept name, so its length always
                        // equals the number of names found so far.
                        results = (string[])Common.Methods.ResizeArray(results, results.Length + 1);
                        results[results.Length - 1] = allTableRecords[i].Name;
                    }
                }

                Transaction.Commit();
            }

            if (sorted) Array.Sort(results);

            return results;
        }

        /// <summary>
        /// Method <c>Methods.allBlockTableRecords</c> returns all blocks in current document.
        /// </summary>
        public static BlockTableRecord[] allBlockTableRecords() { return allBlockTableRecords(null); }

        /// <summary>
        /// A null db means the active document's database. Each record is opened for read inside a
        /// transaction that is committed before the array is returned, so the records stay open
        /// only while a transaction the caller started around the call is open.
        /// </summary>
        public static BlockTableRecord[] allBlockTableRecords(Database db)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            // Starts empty; it grows in step with i, so i always equals its length and each record
            // goes into the last slot.
            BlockTableRecord[] results = new BlockTableRecord[0];

            using (Transaction Transaction = Database.TransactionManager.StartTransaction())
            {
                // GetObject on the id uses the transaction just started as the top transaction.
                var blockTable = Database.BlockTableId.GetObject(OpenMode.ForRead) as BlockTable;
                int i = 0;
                foreach (ObjectId btrId in blockTable)
                {
                    // Block table order is kept; nothing is sorted or filtered here.
                    var blockTableRecord = Transaction.GetObject(btrId, OpenMode.ForRead) as BlockTableRecord;
                    results = (BlockTableRecord[])Common.Methods.ResizeArray(results, i + 1);
                    results[results.Length - 1] = blockTableRecord;
                    i += 1;
                }
                Transaction.Commit();
            }
            return results;
        }

        public static bool existBlock(string blockName)
        {
            // Searches only the active document's database; a failed lookup leaves ObjectId.Null,
            // which maps to false.
            return getBlockTableRecordId(blockName, null).Equals(ObjectId.Null) ? false : true;
        }

        /// <summary>
        /// Method <c>Methods.getBlockTableRecordId</c> returns BlockTable Records Id of the given block name. Default database is Application.DocumentManager.MdiActiveDocument.Database.
        /// </summary>
        /// <param name="blockName">block name to be found</param>
        /// <param name="db">block named Database.</param>
        public static ObjectId getBlockTableRecordId(string blockName, Database db)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            // The default ObjectId is the null id, which is what callers get back when the name is
            // missing.
            ObjectId result = new ObjectId();

            using (Transaction Transaction = Database.TransactionManager.StartTransaction())
                try
                {
                    BlockTable blockTable = (Autodesk.AutoCAD.DatabaseServices.BlockTable)Transaction.GetObject(Database.BlockTableId, OpenMode.ForRead);
                    // The indexer throws when no record has this name; the catch then aborts and
                    // the null id is returned.
                    BlockTableRecord blockTableRecord = Transaction.GetObject(blockTable[blockName], OpenMode.ForRead) as BlockTableRecord;
                    if (blockTableRecord != null) result = blockTableRecord.ObjectId;
                    Transaction.Commit();
                }
                catch
                {
                    Transaction.Abort();
                }

            return result;
        }

        public static string[] getAllBlockReferenceNames(Database db, bool onlyMS, bool onlyWithAttributes, string blockName)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            // Always passes null as the block name filter, then opens each returned id as a
            // BlockReference.
            ObjectIdCollection objIdCollection = Methods.getAllBlockReferences(Database, onlyMS, onlyWithAttributes, null);

            string[] results = new string[0];

            if (objIdCollection != null)
            {
                using (Transaction Transaction = Database.TransactionManager.StartTransaction())
                {
                    foreach (ObjectId objId in objIdCollection)
                    {
                        BlockReference br = (BlockReference)Transaction.GetObject(objId, OpenMode.ForRead);

                        // Each name is kept once, in the order first seen; Contains makes this a
                        // linear search per reference.
                        if (br != null && !results.Contains(br.Name))
                        {
                            results = (string[])Common.Methods.ResizeArray(results, results.Length + 1);
                            results[results.Length - 1] = br.Name;
                        }
                    }
                    Transaction.Commit();
                }
            }
            // Returns an empty array when the collection is null or holds no references.
            return results;
        }

        public static string[,] getAllAttributeTagsAndValues(BlockReference br, Database db)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            if (br != null)
            {
                using (Transaction Transaction = Database.TransactionManager.StartTransaction())
                {
                    // The row counter starts at the attribute count and is decremented before each
                    // write, so rows fill from the end: with three attributes, the first goes to
                    // row 2 and the last to row 0.
                    int count = br.AttributeCollection.Count;
                    string[,] results = new string[count, 2];
                    foreach (ObjectId objId in br.AttributeCollection)
                    {
                        AttributeReference attRef = (AttributeReference)Transaction.GetObject(objId, OpenMode.ForRead);
                        count -= 1;

                        if (attRef != null)
                        {
                            // Column 0 holds the tag and column 1 the text; a row whose object is
                            // not an AttributeReference stays null in both columns.
                            results[count, 0] = attRef.Tag;
                            results[count, 1] = attRef.TextString;
                        }
                    }
                    Transaction.Commit();
                    return results;
                }
            }
            else
            {
                // A null reference yields null rather than an empty array.
                return null;
            }
        }

        public static string[,] getAllAttributeTagsAndValues(ObjectId id, Database db)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            // A null id skips the lookup and returns null.
            if (id.IsNull == false)
            {
                using (Transaction Transaction = Database.TransactionManager.StartTransaction())
                {
                    BlockReference br = (BlockReference)Transaction.GetObject(id, OpenMode.ForRead);

                    if (br != null)
                    {
                        // Same reverse fill as the BlockReference overload: the first attribute
                        // lands in the last row.
                        int count = br.AttributeCollection.Count;
                        string[,] results = new string[count, 2];
                        foreach (ObjectId objId in br.AttributeCollection)
                        {
                            AttributeReference attRef = (AttributeReference)Transaction.GetObject(objId, OpenMode.ForRead);
                            count -= 1;

                            if (attRef != null)
                            {
                                results[count, 0] = attRef.Tag;
                                results[count, 1] = attRef.TextString;
                            }
                        }
                        Transaction.Commit();
                        return results;
                    }
                    // Reached only when the object is not a BlockReference; the method then
                    // returns null.
                    Transaction.Commit();
                }
            }
            return null;
        }

        public static int getBlockEntityCount(string blockName)
        {
            // Stays zero when no non-layout block has this exact name; the name comparison is
            // case-sensitive.
            int entityCount = 0;

            // The records stay open only while this transaction holds them.
            using (Transaction Transaction = Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction())
            {
                // get all Blocks in a BlockTableRecords
                BlockTableRecord[] allBtr = allBlockTableRecords(Application.DocumentManager.MdiActiveDocument.Database);

                // The records come from a nested transaction inside the one above, which keeps
                // them open while they are enumerated.
                for (int i = 0; i < allBtr.Length; i++)
                {
                    if (allBtr[i].IsLayout == false && allBtr[i].Name == blockName)
                    {
                        // Every entity id in the definition counts, whatever its type.
                        foreach (ObjectId entId in allBtr[i])
                        {
                            entityCount += 1;
                        }
                    }
                }

                Transaction.Commit();
            }

            return entityCount;
        }

        public static Point3d[] getBlockReferenceNodePoints(BlockTableRecord btr, Transaction acTrans, Point3d firstPoint)
        {
            // Index 0 always holds firstPoint, so the result has at least one element even when
            // the definition has no points.
            Point3d[] points = new Point3d[0];
            points = (Point3d[])Common.Methods.ResizeArray(points, points.Length + 1);
            points[0] = firstPoint;
            foreach (ObjectId entId in btr)
            {
                // Entities are opened through the caller's transaction, which must stay open for
                // the whole loop.
                Entity ent = (Entity)acTrans.GetObject(entId, OpenMode.ForRead);
                String objtype = ent.GetRXClass().DxfName;

                // Only entities whose DXF class name is POINT count; their positions are in the
                // block definition's own coordinates.
                if (objtype == "POINT")
                {
                    DBPoint dbP = ent as DBPoint;
                    // A position equal to one already held, firstPoint included, is not added
                    // again: firstPoint (0,0,0) with points at (0,0,0) and (5,0,0) gives
                    // [(0,0,0),(5,0,0)].
                    if (dbP != null && dbP != null && points.Contains(dbP.Position) == false)
                    {
                        points = (Point3d[])Common.Methods.ResizeArray(points, points.Length + 1);
                        points[points.Count() - 1] = dbP.Position;
                    }
                }
            }
            return points;
        }

        public static Vector3d[] getBlockReferenceNodeVectors(BlockTableRecord btr, Transaction acTrans, Vector3d firstVector)
        {
            Vector3d[] vectors = new Vector3d[0];
            vectors = (Vector3d[])Common.Methods.ResizeArray(vectors, vectors.Length + 1);
            // firstVector is stored as given, not negated.
            vectors[0] = firstVector;
            foreach (ObjectId entId in btr)
            {
                Entity ent = (Entity)acTrans.GetObject(entId, OpenMode.ForRead);
                String objtype = ent.GetRXClass().DxfName;

                if (objtype == "POINT")
                {
                    DBPoint dbP = ent as DBPoint;
                    if (dbP != null && dbP != null)
                    {
                        // Each point position is negated, so a point at (2,3,0) becomes the vector
                        // (-2,-3,0), which points from that point back to the block origin.
                        Vector3d vector = new Vector3d(-dbP.Position.X, -dbP.Position.Y, -dbP.Position.Z);
                        // Vectors already held, firstVector included, are skipped.
                        if (vectors.Contains(vector) == false)
                        {
                            vectors = (Vector3d[])Common.Methods.ResizeArray(vectors, vectors.Length + 1);
                            vectors[vectors.Count() - 1] = vector;
                        }
                    }
                }
            }
            return vectors;
        }

        public static ObjectId getNonErasedTableRecordId(ObjectId TableId, string Name)
        {
            ObjectId Id = ObjectId.Null;
            using (Transaction Transaction = TableId.Database.TransactionManager.StartTransaction())
            {
                SymbolTable tab = (SymbolTable)(Transaction.GetObject(TableId, OpenMode.ForRead));
                // When the table has no entry by this name, the method returns ObjectId.Null.
                if (tab.Has(Name))
                {
                    Id = (ObjectId)tab[Name];
                    // Returning here leaves the using block without Commit, so the transaction is
                    // disposed; nothing was opened for write.
                    if (!Id.IsErased)
                        return Id;
                    // When the indexed entry is erased, every non-erased entry is checked with a
                    // case-insensitive name compare and the first match is returned.
                    foreach (ObjectId entryId in tab)
                    {
                        if (!entryId.IsErased)
                        {
                            SymbolTableRecord symRec = (SymbolTableRecord)Transaction.GetObject(entryId, OpenMode.ForRead);
                            if (string.Compare(symRec.Name, Name, true) == 0)
                                return entryId;
                        }
                    }
                }
                Transaction.Commit();
            }
            // If every entry with this name is erased, Id still holds the erased id from the
            // indexer, so the result is not null in that case.
            return Id;
        }

        public static string[] getTypeAttributePaths()
        {
            string[] result = new string[0];

            // Passes null for the database and true for onlyMS, then reads every returned
            // reference in the active document.
            ObjectIdCollection objIdCollection = Methods.getAllBlockReferences(null, true, false, null);
            Database acCurDb = Application.DocumentManager.MdiActiveDocument.Database;
            Transaction acTrans = acCurDb.TransactionManager.StartTransaction();

            using (acTrans)
            {
                if (objIdCollection != null)
                {
                    foreach (ObjectId objId in objIdCollection)
                    {
                        BlockReference br = (BlockReference)acTrans.GetObject(objId, OpenMode.ForRead);

                        if (br != null)
                        {
                            if (br.AttributeCollection.Count > 0)
                            {
                                foreach (ObjectId attId in br.AttributeCollection)
                                {
                                    AttributeReference attRef =
                                    acTrans.GetObject(attId, OpenMode.ForRead, false) as AttributeReference;
                                    if (attRef != null)
                                    {
                                        // Only attributes tagged exactly TYPE whose definition
                                        // prompt is "TYPE Path" count; the prompt lookup opens
                                        // further objects through this same transaction.
                                        if (attRef.Tag.ToString() == "TYPE" &&
                                        GetAttributePrompt(ref attRef, acCurDb, acTrans) == "TYPE Path")
                                        {
                                            string OldTypePath = attRef.TextString.ToString();
                                            // Each distinct text is kept once, in the order first
                                            // met.
                                            if (!result.Contains(OldTypePath))
                                            {
                                                result = (string[])Common.Methods.ResizeArray(result, result.Length + 1);
                                                result[result.Length - 1] = OldTypePath;
                                            }
                                        }
                                    }

                                }
                            }

                        }
                    }

                }
                acTrans.Commit();
            }

            return result;
        }

        /// <summary>
        /// Finds the prompt of the attribute definition behind Att by matching the tag and Att's
        /// position among the attributes that share that tag, so blocks with repeated tags still
        /// pair correctly; returns an empty string when Att is null or no definition matches.
        /// </summary>
        public static string GetAttributePrompt(ref AttributeReference Att, Database DB, Transaction Trans)
        {
            if (Att != null)
            {
                BlockReference BR = (BlockReference)Trans.GetObject(Att.OwnerId, OpenMode.ForRead);
                int I = 0;

                foreach (ObjectId ID in BR.AttributeCollection)
                {
                    // ID.GetObject relies on Trans, or another open transaction, being the top
                    // transaction.
                    if (((AttributeReference)ID.GetObject(OpenMode.ForRead)).Tag == Att.Tag)
                    {
                        if (ID == Att.ObjectId)
                        {
                            break;
                        }
                        I++;
                    }
                }

                BlockTable BT;
                int J = 0;

                BT = (BlockTable)Trans.GetObject(DB.BlockTableId, OpenMode.ForRead);
                // The definition is found by the reference's Name, then its entities are walked in
                // order.
                BlockTableRecord BTR = (BlockTableRecord)Trans.GetObject(BT[BR.Name], OpenMode.ForRead);

                J = 0;
                foreach (ObjectId ID in BTR)
                {
                    // Only attribute definitions are checked, found by their runtime class name,
                    // so other entities are skipped without being opened.
                    if ((ID.ObjectClass.Name == "AcDbAttributeDefinition"))
                    {
                        AttributeDefinition O;
                        O = (AttributeDefinition)ID.GetObject(OpenMode.ForRead);
                        if (O.Tag == Att.Tag)
                        {
                            // J counts definitions with the same tag, so the I-th such definition,
                            // counted from zero, supplies the prompt.
                            if (J == I)
                            {
                                return O.Prompt;
                            }
                            J++;
                        }
                    }
                }

            }
            return "";
        }

        public static ObjectId insertBlockTable(Database db, string filePath, string blockName)
        {
            Database Database;
            if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

            ObjectId blockTableRecordId = ObjectId.Null;

            using (Transaction Transaction = Database.TransactionManager.StartTransaction())
            {
                BlockTable blockTable = Database.BlockTableId.GetObject(OpenMode.ForRead) as BlockTable;

                // An existing non-erased record of this name is returned as is, and nothing is
                // loaded.
                blockTableRecordId = Methods.getNonErasedTableRecordId(blockTable.Id, blockName);

                if (blockTableRecordId.IsNull)
                {
                    // filePath and blockName are joined with no separator added, so for a folder
                    // filePath must end in one: "lib\" and "Door" give "lib\Door.dwg".
                    System.IO.FileInfo fileInfo = new System.IO.FileInfo(String.Format("{0}{1}.dwg", filePath, blockName));

                    if (fileInfo.Exists)
                    {
                        // The table is opened for write before Insert adds a record to it.
                        blockTable.UpgradeOpen();

                        // An empty database with no default drawing and no document is used only
                        // to read the source file.
                        using (Database blkDb = new Database(false, true))
                        {
                            blkDb.ReadDwgFile(fileInfo.FullName, FileOpenMode.OpenForReadAndAllShare, false, null);

                            try
                            {
                                // use this to insert blocktables from both the current document,
                                // and from the block file
                                if (Database != Application.DocumentManager.MdiActiveDocument.Database)
                                    Application.DocumentManager.MdiActiveDocument.Database.Insert(blockName, blkDb, false);

                                // Insert copies the whole file drawing into Database as a block
                                // definition named blockName.
                                Database.Insert(blockName, blkDb, false);
                            }
                            catch (Exception exc)
                            {
                                // Any Insert failure shows the message and inner message in an
                                // alert and returns ObjectId.Null; the outer transaction is then
                                // disposed without Commit.
                                Application.ShowAlertDialog(exc.Message + Environment.NewLine + (exc.InnerException != null ? exc.InnerException.Message : ""));
                                return ObjectId.Null;
                            }

                            blkDb.Dispose();

                        }
                        // The lookup is repeated to get the id of the block just inserted.
                        blockTableRecordId = Methods.getNonErasedTableRecordId(blockTable.Id, blockName);
                    }
                    // Second attempt: filePath itself is read as a drawing that holds a block
                    // named blockName among its definitions.
                    if (blockTableRecordId.IsNull)
                    {
                        fileInfo = new System.IO.FileInfo(filePath);

                        if (fileInfo.Exists)
                        {
                            using (Database blkDb = new Database(false, true))
                            {
                                blkDb.ReadDwgFile(filePath, FileOpenMode.OpenForReadAndAllShare, true, "");
                                using (Transaction tmpTransaction = blkDb.TransactionManager.StartTransaction())
                                {
                                    BlockTable blkBlockTable = (BlockTable)blkDb.BlockTableId.GetObject(OpenMode.ForRead);
                                    // The indexer throws if the source drawing has no block of
                                    // that name, and nothing here catches it.
                                    BlockTableRecord blkBlockTableRecord = (BlockTableRecord)tmpTransaction.GetObject(blkBlockTable[blockName], OpenMode.ForRead);
                                    IdMapping tmpIdMap = new IdMapping();
                                    ObjectIdCollection tmpObjIdCol = new ObjectIdCollection();

                                    tmpObjIdCol.Add(blkBlockTableRecord.ObjectId);

                                    // The single record is cloned into the target block table;
                                    // DuplicateRecordCloning.Replace overwrites a same-named
                                    // record already there.
                                    blkDb.WblockCloneObjects(tmpObjIdCol, blockTable.ObjectId, tmpIdMap, DuplicateRecordCloning.Replace, false);

                                    // The id map pairs the source record id with the id of its
                                    // clone in the target database.
                                    IdPair idPair = tmpIdMap[blkBlockTableRecord.ObjectId];

                                    BlockTableRecord newBlockTableRecord = (BlockTableRecord)idPair.Value.GetObject(OpenMode.ForRead);

                                    tmpTransaction.Commit();
                                }

                                blkDb.Dispose();
                            }
                        }
                        // The id stays null when neither file existed or neither yielded the
                        // block.
                        blockTableRecordId = Methods.getNonErasedTableRecordId(blockTable.Id, blockName);
                    }
                }
                Transaction.Commit();
            }
            // Returns the null id if loading failed.
            return blockTableRecordId;
        }

        public static void renameBlockTableRecord(string blockName, string newBlockName, Database db)
        {
            // The existence check and the search for a free name below both look in the active
            // document's database, while the rename itself uses db.
            if (existBlock(blockName))
            {
                string newBlockNameToUse = null;

                // When Common.valid.str accepts newBlockName, it is used as given.
                if (Common.valid.str(newBlockName))
                {
                    newBlockNameToUse = newBlockName;
                }
                else
                {
                    // Otherwise a suffix counter starting at 0 yields names like
                    // "Door-ToBeDeleted0", then "Door-ToBeDeleted1", until one is free.
                    int k = 0;
                    do
                    {
                        newBlockNameToUse = string.Format("{0}-ToBeDeleted{1}", blockName, k.ToString());
                        k++;
                    }
                    while (existBlock(newBlockNameToUse));
                }

                Database Database;
                if (db != null) { Database = db; } else { Database = Application.DocumentManager.MdiActiveDocument.Database; }

                using (Transaction Transaction = Database.TransactionManager.StartTransaction())
                    try
                    {
                        BlockTable blockTable = (BlockTable)Transaction.GetObject(Database.BlockTableId, OpenMode.ForRead);
                        // Opened for write so its Name can change; a missing name makes the
                        // indexer throw, and the catch aborts, leaving the name unchanged with no
                        // error to the caller.
                        BlockTableRecord blockTableRecord = Transaction.GetObject(blockTable[blockName], OpenMode.ForWrite) as BlockTableRecord;

                        if (blockTableRecord != null)
                        {
                            blockTableRecord.Name = newBlockNameToUse;
                        }

                        Transaction.Commit();
                    }
                    catch
                    {
                        Transaction.Abort();
                    }
            }
        }

        public static void setTypeAttributePaths(string[,] oldNewPaths)
        {
            Database acCurDb = Application.DocumentManager.MdiActiveDocument.Database;

            // Only references returned with onlyMS true are scanned.
            ObjectIdCollection objIdCollection = Methods.getAllBlockReferences(acCurDb, true, false, null);
            // Each row of oldNewPaths is one pair, column 0 the old path and column 1 its new
            // value; both arrays get one entry per row.
            string[] oldTypePaths = new string[oldNewPaths.GetUpperBound(0) + 1];
            string[] newTypePaths = new string[oldNewPaths.GetUpperBound(0) + 1];

            for (int i = 0; i < oldNewPaths.GetUpperBound(0) + 1; i++)
            {
                oldTypePaths[i] = oldNewPaths[i, 0];
                newTypePaths[i] = oldNewPaths[i, 1];
            }

            using (Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
            {
                if (objIdCollection != null && objIdCollection.Count > 0)
                {
                    // The database of the first id is checked before any reference is opened.
                    if (objIdCollection[0].Database != null)
                    {
                        foreach (ObjectId objId in objIdCollection)
                        {
                            BlockReference br = acTrans.GetObject(objId, OpenMode.ForRead) as BlockReference;

                            if (br != null)
                            {
                                if (br.AttributeCollection.Count > 0)
                                {
                                    foreach (ObjectId attId in br.AttributeCollection)
                                    {
                                        AttributeReference attRef =
                                            acTrans.GetObject(attId, OpenMode.ForRead, false) as AttributeReference;

                                        if (attRef != null)
                                        {
                                            // An attribute qualifies when its tag is exactly TYPE,
                                            // its definition prompt is "TYPE Path", and its text
                                            // is non-empty and equals an old path exactly, case
                                            // included.
                                            if (attRef.Tag == "TYPE" && GetAttributePrompt(ref attRef, acCurDb, acTrans) == "TYPE Path" &&
                                                attRef.TextString.Length > 0 && oldTypePaths.Contains(attRef.TextString))
                                            {
                                                // The extension check on the last four characters
                                                // ignores case, so ".typ" and ".SIF" both pass.
                                                if (attRef.TextString.Substring(attRef.TextString.Length - 4).ToUpper() == ".TYP" ||
                                                    attRef.TextString.Substring(attRef.TextString.Length - 4).ToUpper() == ".SIF")
                                                {
                                                    // Opened for write only after every check passed, so
                                                    // other attributes stay read-only.
                                                    attRef.UpgradeOpen();

                                                    // IndexOf returns the first row whose old path
                                                    // matches, so a repeated old path takes the first
                                                    // row's new value.
                                                    int i = Array.IndexOf(oldTypePaths, attRef.TextString.ToString());
                                                    string newTypePath = newTypePaths[i];
                                                    string s = attRef.TextString.ToString();
                                                    // The text before the last backslash is taken as the
                                                    // folder, and every occurrence of it in the value is
                                                    // replaced with the new path: "old\x.typ" with new
                                                    // path "new" becomes "new\x.typ", so the new entry
                                                    // acts as a folder, not a full file path.
                                                    int n = s.LastIndexOf("\\");
                                                    string a = s.Substring(0, n);
                                                    string newTypePath2 = s.Replace(a, newTypePath);
                                                    attRef.TextString = newTypePath2;

                                                }

                                            }
                                        }
                                    }
                                }

                            }
                        }
                    }
                }

                // Changes to attribute text are saved only by this Commit.
                acTrans.Commit();
            }
        }
    }
}
