using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Windows;
using ACApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using aCommon;
using Common;
using Autodesk.AutoCAD.Colors;

namespace layerTools
{
    /// <summary>
    /// Every member is static and the class has no fields, so calls can come in any order; the
    /// drawing database is the only state they share.
    /// </summary>
    public class Methods
    {
        /// <summary>
        /// Passing null makes the overload below use the active document's database.
        /// </summary>
        public static LayerTableRecord[] getAllLayers() { return getAllLayers(null); }

        public static LayerTableRecord[] getAllLayers(Database db)
        {
            // A null database falls back to the database of the document that is active at the
            // moment of the call.
            if (db == null)
            {
                db = ACApp.DocumentManager.MdiActiveDocument.Database;
            }
            LayerTableRecord layer;
            LayerTableRecord[] layers = new LayerTableRecord[0];

            using (Transaction trans = db.TransactionManager.StartTransaction())
            {
                var layerTable = trans.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                var layerTableRec = layerTable.Id;
                foreach (var id in layerTable)
                {
                    layer = (LayerTableRecord)trans.GetObject(id, OpenMode.ForRead);
                    // The array is grown by one slot for each record and the new last slot is then
                    // filled, so a table with three layers goes through sizes 1, 2 and 3. The
                    // records are opened ForRead in a transaction that is committed before the
                    // array is returned, so a caller that wants to change a layer must reopen it
                    // by ObjectId in a new transaction, as modifyLayer does.
                    layers = (LayerTableRecord[])Common.Methods.ResizeArray(layers, layers.Count() + 1);
                    layers[layers.Count() - 1] = layer;
                }
                trans.Commit();
            }
            return layers;
        }

        /// <summary>
        /// This will get all Layer names from the current drawing and return them in a string array.
        /// </summary>
        /// <param name="sorted">boolean value.  If true it returns layer names in alphabetical order.  False returns in undetermined order.</param>
        /// <param name="db">Database object.  Use null param to specify current drawing.</param>
        /// <returns>returns string array of all layer names in current drawing</returns>
        public static string[] allLayerNames() { return allLayerNames(false, null); }

        /// <summary>
        /// Returns the names of all records in the layer table of db, or of the active drawing when
        /// db is null.
        /// </summary>
        public static string[] allLayerNames(bool sorted, Database db)
        {
            if (db == null)
            {
                db = ACApp.DocumentManager.MdiActiveDocument.Database;
            }
            LayerTableRecord layer;
            // The array starts with one slot so the first name needs no resize; on an empty table
            // that slot would stay null and a one-element array holding null would be returned.
            string[] layerNames = new string[1];

            using (Transaction trans = db.TransactionManager.StartTransaction())
            {
                var layerTable = trans.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                var layerTableRec = layerTable.Id;
                int i = 0;
                foreach (var id in layerTable)
                {
                    layer = (LayerTableRecord)trans.GetObject(id, OpenMode.ForRead);
                    // Resizing starts with the second name: for layers A, B and C the array stays
                    // at length 1 for A, then becomes 2 for B and 3 for C, always matching i + 1.
                    if (i > 0)
                    {
                        layerNames = (string[])Common.Methods.ResizeArray(layerNames, (i + 1));
                    }
                    layerNames[i] = layer.Name;
                    i++;
                }
                trans.Commit();
            }
            if (sorted)
            {
                // Array.Sort uses the default string comparison, which is culture-aware, so the
                // order is alphabetical rather than by raw character codes.
                Array.Sort(layerNames);
            }
            return layerNames;
        }

        /// <summary>
        /// This method provides an easy way to turn OFF, ON, THAW, or FREEZE (without freezing current layer) all layers in the current drawing and in all viewports and layouts.
        /// </summary>
        /// <param name="caseSwitch">0 = turn all layers on, 1 = turn all layers off, 2 = thaw all layers, 3 = freeze all layers (but current layer)</param>
        public static void layersAllDoIt(int caseSwitch, bool allVisible, bool doRegen)
        {
            // Codes 4 to 6, beyond those in the summary, freeze every xref-dependent layer, unlock
            // every layer and lock every layer except the current one; any other code leaves all
            // layers as they are. allVisible also makes every hidden entity visible, and doRegen
            // redraws the drawing before the commit.
            Document acDoc = ACApp.DocumentManager.MdiActiveDocument;
            Editor acEd = acDoc.Editor;
            Database acCurDb = acDoc.Database;

            using (Transaction acTrans = acCurDb.TransactionManager.StartTransaction())
            {
                LayerTable acLyrTbl = acTrans.GetObject(acCurDb.LayerTableId, OpenMode.ForRead) as LayerTable;
                LayerTableRecord acLyrTblRec;
                foreach (ObjectId acObjId in acLyrTbl)
                {
                    // Every record is opened ForWrite, whatever the code, because the switch below
                    // may change any of them.
                    acLyrTblRec = acTrans.GetObject(acObjId, OpenMode.ForWrite) as LayerTableRecord;
                    switch (caseSwitch)
                    {
                        case 0:
                            if (acLyrTblRec.IsOff)
                            {
                                acLyrTblRec.IsOff = false;
                            }
                            break;
                        case 1:
                            // db.Clayer holds the ObjectId of the current layer, so comparing it
                            // with the record's ObjectId keeps the current layer out of the off,
                            // freeze and lock codes.
                            if (acCurDb.Clayer != acLyrTblRec.ObjectId && acLyrTblRec.IsOff == false)
                            {
                                acLyrTblRec.IsOff = true;
                            }
                            break;
                        case 2:
                            if (acLyrTblRec.IsFrozen)
                            {
                                acLyrTblRec.IsFrozen = false;
                            }
                            break;
                        case 3:
                            if (acCurDb.Clayer != acLyrTblRec.ObjectId && !acLyrTblRec.IsFrozen)
                            {
                                acLyrTblRec.IsFrozen = true;
                            }
                            break;
                        case 4:
                            // Layer names that contain the '|' separator belong to an attached
                            // xref, so code 4 freezes only those layers and leaves the drawing's
                            // own layers untouched.
                            if (acLyrTblRec.Name.Contains('|') && !acLyrTblRec.IsFrozen)
                            {
                                acLyrTblRec.IsFrozen = true;
                            }
                            break;
                        case 5:
                            if (acLyrTblRec.IsLocked)
                            {
                                acLyrTblRec.IsLocked = false;
                            }
                            break;
                        case 6:
                            if (acCurDb.Clayer != acLyrTblRec.ObjectId && !acLyrTblRec.IsLocked)
                            {
                                acLyrTblRec.IsLocked = true;
                            }
                            break;
                    }
                }

                if (allVisible)
                {
                    // allEntitiesVisible starts its own transaction while acTrans is still open;
                    // that transaction is nested, so its changes become final only when acTrans
                    // commits below.
                    allEntitiesVisible();
                }

                if (doRegen)
                {
                    acDoc.Editor.Regen();
                }

                acTrans.Commit();
            }
        }

        /// <summary>
        /// This provides an easy way to create a new layer (if it does not already exist) and return that layer
        /// as a LayerTableRecord object
        /// </summary>
        /// <param name="layerName">string of layer name</param>
        /// <param name="layerColor">Color Object of layer color</param>
        /// <param name="layerLineType">LinetypeTableRecord object of layer linetype</param>
        /// <param name="layerDescription">String Layer Description</param>
        /// <returns>Returns LayerTableRecord object</returns>
        public static LayerTableRecord createLayer(string layerName, Color layerColor, LinetypeTableRecord layerLineType, string layerDescription)
        {
            // Any exception inside the try, such as a name that is already in the table or a null
            // linetype whose ObjectId is read, aborts the transaction and makes the method return
            // null instead of a record.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;

            LayerTableRecord layer = null;


            using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
            {

                try
                {
                    LayerTable layers = (LayerTable)tr.GetObject(db.LayerTableId, OpenMode.ForWrite);

                    layer = new LayerTableRecord();
                    layer.Name = layerName;
                    layer.Color = layerColor;
                    layer.LinetypeObjectId = layerLineType.ObjectId;

                    // Add puts the record in the layer table, and AddNewlyCreatedDBObject lets the
                    // transaction track it so that a commit keeps it and an abort drops it.
                    layers.Add(layer);
                    tr.AddNewlyCreatedDBObject(layer, true);

                    // Description is set only after Add and AddNewlyCreatedDBObject, so the record
                    // already belongs to the database when it is written.
                    layer.Description = layerDescription;

                    tr.Commit();
                }
                catch
                {
                    tr.Abort();
                    return null;
                }
            }
            return layer;
        }

        public static void createLayer(string layerName, short layerColor, string layerLineType, string layerDescription)
        {
            // The short value is an AutoCAD Color Index, for example 1 or 7, turned into a Color
            // by ByAci. This overload and the two below discard the record or null that the main
            // overload returns.
            Color color = Color.FromColorIndex(ColorMethod.ByAci, layerColor);
            LinetypeTableRecord ltr = aCommon.Linetypes.getLinetype(layerLineType);
            createLayer(layerName, color, ltr, layerDescription);
        }

        /// <summary>
        /// Overloaded method. This will create a layer with default values: Color = 7, LineType = Continuous, and blank layer description
        /// </summary>
        /// <param name="layerName">Name of layer (string)</param>
        public static void createLayer(string layerName)
        {
            // Color index 7 and the linetype named "Continuous" are the defaults here, together
            // with an empty description.
            Color color = Color.FromColorIndex(ColorMethod.ByAci, 7);
            LinetypeTableRecord ltr = aCommon.Linetypes.getLinetype("Continuous");
            createLayer(layerName, color, ltr, "");
        }
        /// <summary>
        /// Overloaded method. This will create a layer with default values Linetype = Continuous and blank layer description
        /// </summary>
        /// <param name="layerName">Name of the layer (string)</param>
        /// <param name="colorNumber">16-bit integer denoting color desired</param>
        public static void createLayer(string layerName, short colorNumber)
        {
            Color color = Color.FromColorIndex(ColorMethod.ByAci, colorNumber);
            LinetypeTableRecord ltr = aCommon.Linetypes.getLinetype("Continuous");
            createLayer(layerName, color, ltr, "");
        }

        public static LayerTableRecord modifyLayer(string layerName, Color layerColor, LinetypeTableRecord layerLineType, bool layerPlottable, string layerDescription)
        {
            // Changes an existing layer in place and returns the reopened record; a name that is
            // not found leaves layer null, reading its ObjectId throws inside the try, and the
            // method returns null.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            LayerTableRecord layer = getLayer(layerName);
            LayerTableRecord layerModified = null;


            using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
            {
                try
                {
                    // getLayer's record came from a transaction that has already ended, so the
                    // same layer is opened again here ForWrite to make the changes in this
                    // transaction.
                    layerModified = (LayerTableRecord)tr.GetObject(layer.ObjectId, OpenMode.ForWrite);
                    // A null Color, null linetype or null description means "leave this property
                    // alone"; each property is written only when a new value is given and it
                    // differs from the current one.
                    if (layerColor != null && layer.Color != layerColor)
                    {
                        layerModified.Color = layerColor;
                    }
                    if (layerLineType != null && layer.LinetypeObjectId != layerLineType.ObjectId)
                    {
                        layerModified.LinetypeObjectId = layerLineType.ObjectId;
                    }
                    // IsPlottable is a bool and cannot be null, so it is always compared; the
                    // overloads below pass the layer's own current value when they do not want to
                    // change it.
                    if (layerModified.IsPlottable != layerPlottable)
                    {
                        layerModified.IsPlottable = layerPlottable;
                    }
                    if (layerDescription != null && layer.Description != layerDescription)
                    {
                        layerModified.Description = layerDescription;
                    }
                    tr.Commit();
                }
                catch
                {
                    // Aborting drops every property change made in this transaction.
                    tr.Abort();
                }
            }
            return layerModified;
        }

        public static LayerTableRecord modifyLayer(string layerName, Color layerColor, LinetypeTableRecord layerLineType, string layerDescription)
        {
            LayerTableRecord layer = getLayer(layerName);
            // Keeps the layer's current plottable setting and forwards the other values unchanged.
            return modifyLayer(layerName, layerColor, layerLineType, layer.IsPlottable, layerDescription);
        }

        public static LayerTableRecord modifyLayer(string layerName, short colorNumber, string linetypeName)
        {
            LayerTableRecord layer = getLayer(layerName);
            // The null description keeps the existing description; only the color and linetype are
            // applied.
            return modifyLayer(layerName, Color.FromColorIndex(ColorMethod.ByAci, colorNumber), aCommon.Linetypes.getLinetype(linetypeName), layer.IsPlottable, null);
        }

        public static LayerTableRecord modifyLayer(string layerName, short colorNumber)
        {
            LayerTableRecord layer = getLayer(layerName);
            // Passing null for both the linetype and the description changes only the color.
            return modifyLayer(layerName, Color.FromColorIndex(ColorMethod.ByAci, colorNumber), null, layer.IsPlottable, null);
        }

        /// <summary>
        /// This will check existing layers in the drawing to see if the layer name that is passed exists (true) or not (false)
        /// </summary>
        /// <param name="layerName">Name of the layer (string)</param>
        /// <returns>true if the layer exists, false if it does not</returns>
        public static bool existLayer(string layerName)
        {
            // True exactly when getLayer returns a record, so a name rejected by Common.valid.str
            // also counts as missing.
            if (getLayer(layerName) != null)
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// This will execure a getLayer method from a string where the string is the name of the layer
        /// </summary>
        /// <param name="layerName">layer name(string)</param>
        /// <returns>returns a LayerTableRecord</returns>
        public static LayerTableRecord getLayer(string layerName)
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;

            LayerTableRecord layer = null;

            // The table is looked up only when Common.valid.str accepts the name; otherwise null
            // is returned without starting a transaction.
            if (Common.valid.str(layerName))
            {

                using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
                {
                    try
                    {
                        LayerTable layers = (LayerTable)tr.GetObject(db.LayerTableId, OpenMode.ForRead);

                        // The LayerTable indexer throws for a name that is not in the table; the
                        // catch below aborts and layer stays null, which is how a missing layer
                        // shows up to callers.
                        layer = (LayerTableRecord)tr.GetObject(layers[layerName], OpenMode.ForRead);

                        tr.Commit();
                    }
                    catch
                    {
                        tr.Abort();
                    }
                }
            }
            return layer;
        }

        public static void allEntitiesVisible()
        {
            // SelectAll without a filter gathers the entities of the drawing that the editor can
            // select.
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;

            using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
            {
                PromptSelectionResult psr = ed.SelectAll();

                if (psr.Status == PromptStatus.OK && psr.Value.Count > 0)
                {
                    foreach (ObjectId id in psr.Value.GetObjectIds())
                    {
                        // The last argument forces entities on locked layers to open for write, so
                        // their Visible flag can be set as well.
                        Entity e = (Entity)tr.GetObject(id, OpenMode.ForWrite, false, true);
                        if (!e.Visible)
                        {
                            e.Visible = true;
                        }
                    }
                }
                tr.Commit();
                tr.Dispose();
            }
        }
        /// <summary>
        /// The seven wrappers below pass the codes 0 to 6 to setLayerState for one named layer and
        /// never regenerate the drawing.
        /// </summary>
        public static void layerOn(string layer)
        {
            setLayerState(layer, 0, false);
        }
        public static void layerOff(string layer)
        {
            setLayerState(layer, 1, false);
        }

        public static void layerThaw(string layer)
        {
            setLayerState(layer, 2, false);
        }
        public static void layerFreeze(string layer)
        {
            setLayerState(layer, 3, false);
        }
        public static void layerFreezeXref(string layer)
        {
            setLayerState(layer, 4, false);
        }
        public static void layerUnlock(string layer)
        {
            setLayerState(layer, 5, false);
        }
        public static void layerLock(string layer)
        {
            setLayerState(layer, 6, false);
        }

        public static void setLayerState(string layer, int caseSwitch, bool doRegen)
        {
            // Applies one of the codes used by layersAllDoIt to a single named layer; a name that
            // is not in the table changes nothing, but the transaction is still committed and the
            // optional regen still runs.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                // Has is checked first so the indexer below is only reached for a name the table
                // contains.
                if (layers.Has(layer))
                {
                    // Any exception while opening or changing the record is swallowed by the empty
                    // catch, and the commit below keeps whatever was set before it was thrown.
                    try
                    {
                        LayerTableRecord ltr = (LayerTableRecord)tr.GetObject(layers[layer], OpenMode.ForWrite);
                        switch (caseSwitch)
                        {
                            case 0:
                                if (ltr.IsOff)
                                {
                                    ltr.IsOff = false;
                                }
                                break;
                            case 1:
                                // As in layersAllDoIt, the current layer is never turned off,
                                // frozen or locked by codes 1, 3 and 6.
                                if (db.Clayer != ltr.ObjectId && ltr.IsOff == false)
                                {
                                    ltr.IsOff = true;
                                }
                                break;
                            case 2:
                                if (ltr.IsFrozen)
                                {
                                    ltr.IsFrozen = false;
                                }
                                break;
                            case 3:
                                if (db.Clayer != ltr.ObjectId && !ltr.IsFrozen)
                                {
                                    ltr.IsFrozen = true;
                                }
                                break;
                            case 4:
                                if (ltr.Name.Contains('|') && !ltr.IsFrozen)
                                {
                                    ltr.IsFrozen = true;
                                }
                                break;
                            case 5:
                                if (ltr.IsLocked)
                                {
                                    ltr.IsLocked = false;
                                }
                                break;
                            case 6:
                                if (db.Clayer != ltr.ObjectId && !ltr.IsLocked)
                                {
                                    ltr.IsLocked = true;
                                }
                                break;
                        }
                    }
                    catch
                    {
                    }
                }

                if (doRegen)
                {
                    doc.Editor.Regen();
                }

                tr.Commit();
            }
        }

        /// <summary>
        /// The seven wrappers below ask isLayerState about one layer using the same codes 0 to 6.
        /// </summary>
        public static Boolean isLayerOn(string layer)
        {
            return isLayerState(layer, 0);
        }
        public static Boolean isLayerOff(string layer)
        {
            return isLayerState(layer, 1);
        }

        public static Boolean isLayerThaw(string layer)
        {
            return isLayerState(layer, 2);
        }
        public static Boolean isLayerFreeze(string layer)
        {
            return isLayerState(layer, 3);
        }
        public static Boolean isLayerFreezeXref(string layer)
        {
            return isLayerState(layer, 4);
        }
        public static Boolean isLayerUnlock(string layer)
        {
            return isLayerState(layer, 5);
        }
        public static Boolean isLayerLock(string layer)
        {
            return isLayerState(layer, 6);
        }

        public static Boolean isLayerState(string layer, int caseSwitch)
        {
            // Returns true when the named layer is in the state that the code asks about; a layer
            // that is not in the table, an unknown code or a state that is not met gives false.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                if (layers.Has(layer))
                {
                    LayerTableRecord ltr = tr.GetObject(layers[layer], OpenMode.ForRead) as LayerTableRecord;
                    switch (caseSwitch)
                    {
                        case 0:
                            if (!ltr.IsOff)
                            {
                                // Returning here leaves the using block, which disposes the
                                // read-only transaction without a commit; nothing was changed, so
                                // nothing is lost.
                                return true;
                            }
                            break;
                        case 1:
                            if (ltr.IsOff)
                            {
                                return true;
                            }
                            break;
                        case 2:
                            if (!ltr.IsFrozen)
                            {
                                return true;
                            }
                            break;
                        case 3:
                            if (ltr.IsFrozen)
                            {
                                return true;
                            }
                            break;
                        case 4:
                            // Code 4 is true only when both hold, so a frozen layer of the drawing
                            // itself, with no '|' in its name, gives false.
                            if (ltr.Name.Contains('|') && ltr.IsFrozen)
                            {
                                return true;
                            }
                            break;
                        case 5:
                            if (!ltr.IsLocked)
                            {
                                return true;
                            }
                            break;
                        case 6:
                            if (ltr.IsLocked)
                            {
                                return true;
                            }
                            break;
                    }
                }
                tr.Commit();
                tr.Dispose();
            }
            return false;
        }

        public static void turnCurrentLayerOff()
        {

            // Unlike the off code of setLayerState, this turns off the layer that db.Clayer points
            // to, without any check that it is the current layer.
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                // db.Clayer is the ObjectId of the current layer, so it can be opened directly
                // without looking up the name in the layer table.
                LayerTableRecord ltr = tr.GetObject(db.Clayer, OpenMode.ForWrite) as LayerTableRecord;
                if (ltr.IsOff == false)
                {
                    ltr.IsOff = true;
                }
                tr.Commit();
            }
        }

        public static void selectedLyrOnFrzOrLck(string commandType)
        {
            // commandType is compared with "Off", "Freeze" and "Lock". The loop asks for one
            // entity per pass and acts on its layer, and it stops when the user cancels the pick
            // or when every layer has reached the requested state.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            bool done = false;
            while (done == false)
            {
                PromptEntityResult per = ed.GetEntity("\nSelect entity on layer to turn " + commandType + ": ");
                if (per.Status == PromptStatus.OK)
                {
                    // The document lock is held around the transaction that opens layer records
                    // for write.
                    using (DocumentLock docLock = doc.LockDocument())
                    {
                        using (Transaction tr = db.TransactionManager.StartTransaction())
                        {
                            LayerTableRecord ltrLyrToTurnOff = null;
                            LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                            ObjectId id = per.ObjectId;
                            // ObjectId.GetObject uses the database's top transaction, which is tr
                            // here, so the entity is opened in the same transaction as the layers.
                            Entity e = (Entity)id.GetObject(OpenMode.ForRead);
                            string lyrBlock = e.Layer;
                            // The picked entity's own layer is opened ForWrite now; for a plain
                            // entity, or for a block whose nested entity is on the same layer,
                            // this is the layer that gets changed.
                            LayerTableRecord ltrBlock = (LayerTableRecord)tr.GetObject(layers[lyrBlock], OpenMode.ForWrite);
                            // INSERT is the DXF name of a block reference, which covers both
                            // inserted blocks and attached xrefs.
                            if (e.GetRXClass().DxfName == "INSERT")
                            {
                                //the entity is a block so we need to know if the user wants to turn off the layer
                                //of the entity on the block or the layer that the block is inserted on.  If the layers
                                //are the same they both have the same layer then there is no need to pop up the custom
                                //message box.  If the layers are not the same then pop up the custom message box to ask
                                //the user which layer they would like to turn off.
                                PromptNestedEntityOptions pneo = new PromptNestedEntityOptions("");
                                // The nested pick reuses the point of the first pick instead of
                                // asking again, so it finds the innermost entity under that same
                                // point.
                                pneo.UseNonInteractivePickPoint = true;
                                pneo.NonInteractivePickPoint = per.PickedPoint;
                                PromptNestedEntityResult pner = ed.GetNestedEntity(pneo);
                                if (pner.Status == PromptStatus.OK)
                                {
                                    string lyrInBlock = lyrBlock;
                                    LayerTableRecord ltrInBlock = ltrBlock;
                                    // lyrInBlock started as the insert's layer and is now replaced
                                    // by the layer of the entity found inside the block.
                                    lyrInBlock = ((Entity)tr.GetObject(pner.ObjectId, OpenMode.ForRead)).Layer;
                                    if (lyrBlock != lyrInBlock)
                                    {
                                        //the layer of the block and the layer of the entity in the block
                                        //are different so open a dialog box asking user to select which layer
                                        //to turn off.
                                        ltrBlock = (LayerTableRecord)tr.GetObject(layers[lyrInBlock], OpenMode.ForWrite);
                                        // From here on ltrBlock holds the nested entity's layer
                                        // and ltrInBlock holds the insert's layer, which matches
                                        // option 1 (lyr1 is lyrInBlock) and option 2 (lyr2 is
                                        // lyrBlock) in the prompt text.
                                        if (commandType == "Off")
                                        {
                                            //because the xref could be on one layer but the entity within
                                            //the xref could be on a different layer. We need to do some checks
                                            //to see if one of the layers is already off or if they both are
                                            //already off.  If one is already off then don't bother popping up a
                                            //dialog box - we'll simply turn off the layer that is on.  If neither
                                            //is off then we'll ask which one the user wants to turn off.
                                            if (ltrBlock.IsOff == false && ltrInBlock.IsOff == false)
                                            {
                                                // Answer "0" picks no layer, "1" the nested entity's
                                                // layer and "2" the insert's layer; any other answer
                                                // also leaves the choice null, so nothing is changed
                                                // on this pass.
                                                string answer = customMessageBox.customMessageBoxMethod(selectedLyrOnFrzOrLckMsg(commandType, false, lyrInBlock, lyrBlock), "Title", lyrInBlock, lyrBlock);
                                                if (answer == "0")
                                                {
                                                    ltrLyrToTurnOff = null;
                                                }
                                                else if (answer == "1")
                                                {
                                                    ltrLyrToTurnOff = ltrBlock;
                                                }
                                                else if (answer == "2")
                                                {
                                                    ltrLyrToTurnOff = ltrInBlock;
                                                }
                                            }
                                            else if (ltrBlock.IsOff == false)
                                            {
                                                ltrLyrToTurnOff = ltrBlock;
                                            }
                                            else if (ltrInBlock.IsOff == false)
                                            {
                                                ltrLyrToTurnOff = ltrInBlock;
                                            }
                                        }
                                        else if (commandType == "Freeze")
                                        {
                                            //because the xref could be on one layer but the entity within
                                            //the xref could be on a different layer. We need to do some checks
                                            //to see if one of the layers is already frozen or if they both are
                                            //already frozen.  If one is already frozen then don't bother popping up a
                                            //dialog box - we'll simply freeze the layer that is not frozen.  If neither
                                            //is frozen then we'll ask which one the user wants to freeze.
                                            if (db.Clayer != ltrBlock.ObjectId && db.Clayer != ltrInBlock.ObjectId)
                                            {
                                                if (ltrBlock.IsFrozen == false && ltrInBlock.IsFrozen == false)
                                                {
                                                    string answer = customMessageBox.customMessageBoxMethod(selectedLyrOnFrzOrLckMsg(commandType, false, lyrInBlock, lyrBlock), "Title", lyrInBlock, lyrBlock);
                                                    if (answer == "0")
                                                    {
                                                        ltrLyrToTurnOff = null;
                                                    }
                                                    else if (answer == "1")
                                                    {
                                                        ltrLyrToTurnOff = ltrBlock;
                                                    }
                                                    else if (answer == "2")
                                                    {
                                                        ltrLyrToTurnOff = ltrInBlock;
                                                    }
                                                }
                                                else if (ltrBlock.IsFrozen == false)
                                                {
                                                    ltrLyrToTurnOff = ltrBlock;
                                                }
                                                else if (ltrInBlock.IsFrozen == false)
                                                {
                                                    ltrLyrToTurnOff = ltrInBlock;
                                                }
                                            }
                                            else if (db.Clayer == ltrInBlock.ObjectId && ltrBlock.IsFrozen == false)
                                            {
                                                // When the nested entity's layer is the current one,
                                                // the insert's layer is taken without asking if it
                                                // is not yet frozen; the next branch is the mirror
                                                // case. When neither applies nothing is chosen.
                                                ltrLyrToTurnOff = ltrBlock;
                                            }
                                            else if (db.Clayer == ltrBlock.ObjectId && ltrInBlock.IsFrozen == false)
                                            {
                                                ltrLyrToTurnOff = ltrInBlock;
                                            }
                                        }
                                        else if (commandType == "Lock")
                                        {
                                            //because the xref could be on one layer but the entity within
                                            //the xref could be on a different layer. We need to do some checks
                                            //to see if one of the layers is already locked or if they both are
                                            //already locked.  If one is already locked then don't bother popping up a
                                            //dialog box - we'll simply lock the layer that is not locked.  If neither
                                            //is locked then we'll ask which one the user wants to lock.
                                            if (db.Clayer != ltrBlock.ObjectId && db.Clayer != ltrInBlock.ObjectId)
                                            {
                                                if (ltrBlock.IsLocked == false && ltrInBlock.IsLocked == false)
                                                {
                                                    string answer = customMessageBox.customMessageBoxMethod(selectedLyrOnFrzOrLckMsg(commandType, false, lyrInBlock, lyrBlock), "Title", lyrInBlock, lyrBlock);
                                                    if (answer == "0")
                                                    {
                                                        ltrLyrToTurnOff = null;
                                                    }
                                                    else if (answer == "1")
                                                    {
                                                        ltrLyrToTurnOff = ltrBlock;
                                                    }
                                                    else if (answer == "2")
                                                    {
                                                        ltrLyrToTurnOff = ltrInBlock;
                                                    }
                                                }
                                                else if (ltrBlock.IsLocked == false)
                                                {
                                                    ltrLyrToTurnOff = ltrBlock;
                                                }
                                                else if (ltrInBlock.IsLocked == false)
                                                {
                                                    ltrLyrToTurnOff = ltrInBlock;
                                                }
                                            }
                                            else if (db.Clayer == ltrInBlock.ObjectId && ltrBlock.IsLocked == false)
                                            {
                                                // The same current-layer rule as for freezing: the
                                                // other layer is locked without asking if it is not
                                                // locked yet.
                                                ltrLyrToTurnOff = ltrBlock;
                                            }
                                            else if (db.Clayer == ltrBlock.ObjectId && ltrInBlock.IsLocked == false)
                                            {
                                                ltrLyrToTurnOff = ltrInBlock;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        //the layers are the same so we will execute whatever command was triggered
                                        //from the calling method either on or off.
                                        ltrLyrToTurnOff = ltrBlock;
                                    }
                                }
                            }
                            else
                            {
                                //the entity is not a block so let's just turn off the layer of the entity
                                ltrLyrToTurnOff = ltrBlock;
                            }

                            // A null choice, from "Neither", an unknown answer or a failed nested
                            // pick, skips every change on this pass.
                            if (ltrLyrToTurnOff != null)
                            {
                                if (commandType == "Off")
                                {
                                    // Unlike freezing and locking, turning off has no
                                    // current-layer check, so the current layer can be turned off
                                    // here.
                                    if (ltrLyrToTurnOff.IsOff == false)
                                    {
                                        ltrLyrToTurnOff.IsOff = true;
                                    }
                                }
                                else if (commandType == "Freeze")
                                {
                                    // The current layer is never frozen; the user gets a message
                                    // instead, and the same rule applies to locking below.
                                    if (db.Clayer != ltrLyrToTurnOff.ObjectId)
                                    {
                                        if (ltrLyrToTurnOff.IsFrozen == false)
                                        {
                                            ltrLyrToTurnOff.IsFrozen = true;
                                        }
                                    }
                                    else
                                    {
                                        ed.WriteMessage("\nThe layer selected (" + ltrLyrToTurnOff.Name + ") is the Current layer and cannot be frozen.");
                                    }
                                }
                                else if (commandType == "Lock")
                                {
                                    if (db.Clayer != ltrLyrToTurnOff.ObjectId)
                                    {
                                        if (ltrLyrToTurnOff.IsLocked == false)
                                        {
                                            ltrLyrToTurnOff.IsLocked = true;
                                        }
                                    }
                                    else
                                    {
                                        ed.WriteMessage("\nThe layer selected (" + ltrLyrToTurnOff.Name + ") is the Current layer and cannot be locked.");
                                    }
                                }
                                // The chosen layer's name is echoed on the command line, also
                                // after a current-layer message.
                                ed.WriteMessage(" " + ltrLyrToTurnOff.Name);
                            }
                            tr.Commit();
                            tr.Dispose();
                        }
                    }

                    // Once every layer in the table has reached the requested state another pick
                    // could change nothing, so the loop ends here.
                    if ((commandType == "Off" && layersAreAllLayersOff() == true) ||
                        (commandType == "Freeze" && layersAreAllLayersFrozen() == true) ||
                        (commandType == "Lock" && layersAreAllLayersLocked() == true))
                    {
                        done = true;

                        // commandType is reworded only for the closing message, for example
                        // "Freeze" gives "All layers are now Frozen.", and this happens only once
                        // done is set, so the loop never tests the new value.
                        if (commandType == "Off")
                        {
                            commandType = "off";
                        }
                        else if (commandType == "Freeze")
                        {
                            commandType = "Frozen";
                        }
                        else if (commandType == "Lock")
                        {
                            commandType = "Locked";
                        }

                        ed.WriteMessage("\nAll layers are now " + commandType + ".");
                    }
                }
                else
                {
                    // A cancelled pick or any status other than OK ends the loop.
                    done = true;
                }
            }
        }

        public static string selectedLyrOnFrzOrLckMsg(string commandType, bool viewportMode, string lyr1, string lyr2)
        {
            // Builds the prompt text for the block or xref choice. With viewportMode false it
            // lists three lines: lyr1 as the nested entity's layer, lyr2 as the insert's layer,
            // and "Neither."
            string s = "You have selected an xref or a block.  Which layer would you like ";
            // Any command other than "Off", including "Lock", gets the "frozen" wording.
            if (commandType == "Off")
            {
                s += "turned off";
            }
            else
            {
                s += "frozen";
            }
            s += "?\n\n";
            s += "\t1) ";
            s += selectedLyrOnFrzOrLckMsgA(lyr1);
            if (viewportMode)
            { s += " (IN THIS VIEWPORT ONLY)"; }
            s += "\n";
            s += "\t2) ";
            // With viewportMode true there are four lines: lyr1 for this viewport only, lyr1 for
            // all viewports and layouts, lyr2 as the insert's layer, and "Neither."
            if (viewportMode)
            {
                s += selectedLyrOnFrzOrLckMsgA(lyr1);
            }
            else
            {
                s += selectedLyrOnFrzOrLckMsgB(lyr2);
            }
            if (viewportMode)
            { s += " (IN ALL VIEWPORTS AND LAYOUTS)"; }
            s += "\n";
            s += "\t3) ";
            if (viewportMode)
            {
                s += selectedLyrOnFrzOrLckMsgB(lyr2);
            }
            else
            {
                s += selectedLyrOnFrzOrLckMsgC();
            }
            if (viewportMode)
            {
                s += "\n";
                s += "\t4) ";
            }
            if (viewportMode)
            {
                s += selectedLyrOnFrzOrLckMsgC();
            }
            return s;
        }
        public static string selectedLyrOnFrzOrLckMsgA(string lyrName)
        {
            // Gives the line for the nested entity's layer; for layer WALL it reads "WALL = the
            // layer that the entity in the xref/block is on."
            return lyrName + " = the layer that the entity in the xref/block is on.";
        }
        public static string selectedLyrOnFrzOrLckMsgB(string lyrName)
        {
            // Gives the line for the layer the block reference or xref is inserted on.
            return lyrName + " = the layer the xref/block is inserted on.";
        }
        public static string selectedLyrOnFrzOrLckMsgC()
        {
            // Gives the text of the option that changes no layer.
            return "Neither.";
        }

        public static bool layersAreAllLayersOff()
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            // Starts true and is cleared by any layer that is on, so an empty table gives true and
            // the current layer is counted like any other layer.
            bool allLayersOff = true;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                foreach (ObjectId id in layers)
                {
                    LayerTableRecord ltr = tr.GetObject(id, OpenMode.ForRead) as LayerTableRecord;
                    if (ltr.IsOff == false)
                    {
                        //If even 1 of the layers are not off then return false.
                        allLayersOff = false;
                    }
                }

                tr.Commit();
                tr.Dispose();
            }
            return allLayersOff;
        }
        public static bool layersAreAllLayersFrozen()
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            // Same test as layersAreAllLayersOff, but for the frozen flag.
            bool allLayersFrozen = true;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                foreach (ObjectId id in layers)
                {
                    LayerTableRecord ltr = tr.GetObject(id, OpenMode.ForRead) as LayerTableRecord;
                    if (ltr.IsFrozen == false)
                    {
                        //If even 1 of the layers are not frozen then return false.
                        allLayersFrozen = false;
                    }
                }

                tr.Commit();
                tr.Dispose();
            }
            return allLayersFrozen;
        }
        public static bool layersAreAllLayersLocked()
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            // Same test as layersAreAllLayersOff, but for the locked flag.
            bool allLayersLocked = true;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                foreach (ObjectId id in layers)
                {
                    LayerTableRecord ltr = tr.GetObject(id, OpenMode.ForRead) as LayerTableRecord;
                    if (ltr.IsLocked == false)
                    {
                        //If even 1 of the layers are not locked then return false.
                        allLayersLocked = false;
                    }
                }

                tr.Commit();
                tr.Dispose();
            }
            return allLayersLocked;
        }
        public static string currentLayer()
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            ObjectId lyrID;
            LayerTableRecord ltrCur;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                // db.Clayer is the ObjectId of the current layer, and its record is opened only to
                // read its name.
                lyrID = db.Clayer;
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                ltrCur = (LayerTableRecord)tr.GetObject(lyrID, OpenMode.ForRead);
                tr.Commit();
                tr.Dispose();
            }
            return ltrCur.Name;
        }
        public static void setLayerCurrent(string layer)
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                // A name that is not in the table leaves the current layer unchanged; nothing is
                // printed, and the transaction is disposed without a commit.
                if (layers.Has(layer))
                {
                    try
                    {
                        // Setting Clayer makes the named layer current; the commit right after
                        // keeps the change.
                        db.Clayer = layers[layer];
                        tr.Commit();
                        return;
                    }
                    catch (System.Exception ex)
                    {
                        // The exception message is printed and the uncommitted transaction is
                        // ended by the using block.
                        ed.WriteMessage(ex.Message);
                        return;
                    }
                }
            }
        }

        public static void setLayerPropertiesForState(string layerName, string layerColor, string layerLinetype, Database db)
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            // A null database falls back to the active document's database.
            if (db == null)
            {
                db = doc.Database;
            }

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable layers = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;
                foreach (ObjectId id in layers)
                {
                    try
                    {
                        LayerTableRecord ltr = (LayerTableRecord)tr.GetObject(id, OpenMode.ForRead);
                        if (ltr.Name == layerName)
                        {
                            // ColorIndex is turned into its decimal string so it can be compared
                            // with the text argument; index 7 gives "7".
                            if (Convert.ToString(ltr.Color.ColorIndex) == layerColor)
                            {
                            }
                        }
                    }
                    catch (System.Exception ex)
                    {
                        ed.WriteMessage(ex.Message);
                    }
                }

                tr.Commit();
            }
        }

        /// <summary>
        /// Detects whether an array of layer names contains any XREF layers.  An XREF layer is one that includes "|".
        /// </summary>
        public static Boolean isXrefLayers(string[] layerNames)
        {
            // Stops at the first name that contains '|'; an empty array gives false.
            foreach (string thisLayer in layerNames)
            {
                if (thisLayer.Contains("|"))
                {
                    return true;
                }
            }
            return false;
        }

        public static void listEntsOnLyr(string layerSelected, string listType, bool highlight)
        {
            // Lists, counts or highlights the entities on one or more layers. layerSelected may
            // hold several names separated by commas, and listType "rdBtnList" lists each entity,
            // "rdBtnSummary" prints counts per entity type, and "rdBtnBoth" does both.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            if (layerSelected != null)
            {
                // The split keeps each piece exactly as typed, so "A, B" gives "A" and " B", and a
                // name with a leading space matches no layer.
                string[] layersString = commaStrToArray(layerSelected);
                string[] typesOfEnts = new string[1];
                int[] countOfTotalsOfTypeOfEnts = new int[1];
                int typeIndex = 0;
                foreach (string thisLayer in layersString)
                {
                    if (thisLayer != null)
                    {
                        // The filter matches the entity layer name, DXF group 8; a selection
                        // status other than OK, such as no match, skips that name.
                        SelectionFilter sf = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.LayerName, thisLayer) });
                        PromptSelectionResult psr = ed.SelectAll(sf);
                        if (psr.Status == PromptStatus.OK)
                        {
                            ObjectId[] objIDs = psr.Value.GetObjectIds();
                            ObjectIdCollection acObjIdColl = new ObjectIdCollection();
                            using (Transaction trans = db.TransactionManager.StartTransaction())
                            {
                                try
                                {
                                    foreach (ObjectId objId in objIDs)
                                    {
                                        acObjIdColl.Add(objId); //This adds only current viewport's ents when viewports are present in the drawing. In addition, this add block's ents that are not currently visible due to the lhe layer they are on is off.
                                        Entity ent = (Entity)trans.GetObject(objId, OpenMode.ForRead);
                                        string dxfName = ent.GetRXClass().DxfName;
                                        // The single | is the non-short-circuit OR; on these bool
                                        // operands it gives the same result as ||.
                                        if (listType == "rdBtnList" | listType == "rdBtnBoth")
                                        {
                                            // List writes the entity's details to the command
                                            // line, as the LIST command does.
                                            ent.List();
                                        }

                                        if (listType == "rdBtnSummary" | listType == "rdBtnBoth")
                                        {
                                            // The type and count arrays live outside the layer
                                            // loop, so counts add up over all the listed layers.
                                            // For LINE, LINE, CIRCLE the arrays end as ["LINE",
                                            // "CIRCLE"] and [2, 1], and the CIRCLE step is the one
                                            // that grows both arrays from length 1 to 2.
                                            int found = findStringInStringArray(typesOfEnts, dxfName);
                                            if (found == -1)
                                            {
                                                // Both arrays start with one slot and grow by one
                                                // only when full. They stay the same length, so
                                                // index typeIndex lines up a type with its count.
                                                if (typesOfEnts.Length == typeIndex)
                                                {
                                                    typesOfEnts = (string[])Common.Methods.ResizeArray(typesOfEnts, (typesOfEnts.Length + 1));
                                                    countOfTotalsOfTypeOfEnts = (int[])Common.Methods.ResizeArray(countOfTotalsOfTypeOfEnts, (countOfTotalsOfTypeOfEnts.Length + 1));
                                                }
                                                typesOfEnts[typeIndex] = dxfName;
                                                countOfTotalsOfTypeOfEnts[typeIndex] = 1;
                                                typeIndex++;
                                            }
                                            else
                                            {
                                                countOfTotalsOfTypeOfEnts[found] = countOfTotalsOfTypeOfEnts[found] + 1;
                                            }
                                        }
                                        if (highlight == true)
                                        {
                                            // Highlighting is only an on-screen effect and changes
                                            // nothing in the database.
                                            ent.Highlight();
                                        }
                                    }
                                    trans.Commit();
                                }
                                catch (System.Exception ex)
                                {
                                    ed.WriteMessage(ex.Message);
                                }
                                finally
                                {
                                    trans.Dispose();
                                }
                            }
                        }
                    }
                }
                // The summary is printed once, after every layer has been processed.
                if (listType == "rdBtnSummary" || listType == "rdBtnBoth") { 
                    typeIndex = 0;
                    foreach (string s in typesOfEnts)
                    {
                        // The only null slot possible is the first one when no entity was found,
                        // so the print loop writes nothing in that case.
                        if (s != null)
                        {
                            ed.WriteMessage("\n" + s + ": " + countOfTotalsOfTypeOfEnts[typeIndex].ToString());
                            typeIndex++;
                        }
                    }
                }
            }
        }

        public static string[] commaStrToArray(string layersString)
        {
            // Splits at each comma. "A,B,C" gives ["A","B","C"] and "A,,B" keeps the empty piece
            // as ["A","","B"]; a string without commas gives a one-element array, and null gives a
            // single null slot.
            string[] arr = new string[1];
            int idx = 0;
            if (layersString != null)
            {
                if (layersString.Contains(","))
                {
                    string str = layersString;
                    do
                    {
                        if (idx > 0)
                        {
                            arr = (string[])Common.Methods.ResizeArray(arr, (arr.Length + 1));
                        }
                        // Takes the text before the next comma and keeps only the rest of the
                        // string; for "A,B,C" the first pass gives arr[0] = "A" and str = "B,C".
                        arr[idx] = str.Substring(0, str.IndexOf(","));
                        str = str.Substring(str.IndexOf(",") + 1);
                        idx++;
                    } while (str.Contains(","));
                    // The piece after the last comma.
                    arr = (string[])Common.Methods.ResizeArray(arr, (arr.Length + 1));
                    arr[idx] = str;
                }
                else
                {
                    arr[idx] = layersString;
                }
            }
            return arr;
        }

        public static int howManyEntsOnLyr(string layerSelected)
        {

            // Selection filter strings work as wildcard patterns, so characters such as * or # in
            // layerSelected widen the match beyond one exact name.
            SelectionFilter sf = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.LayerName, layerSelected) });

            PromptSelectionResult psr = ACApp.DocumentManager.MdiActiveDocument.Editor.SelectAll(sf);
            // A status other than OK, for example when no entity is on the layer, gives a count of
            // 0.
            if (psr.Status == PromptStatus.OK)
            {
                ObjectId[] objIDs = psr.Value.GetObjectIds();
                return objIDs.Length;
            }
            else
            {
                return 0;
            }
        }

        public static int findStringInStringArray(string[] strArray, string strToFind)
        {
            // Linear search that returns the index of the first element equal to strToFind, using
            // ordinal, case-sensitive ==, or -1 when there is none; a null strToFind would match
            // the first null slot.
            int typeIndex = 0;
            foreach (string s in strArray)
            {
                if (strToFind == s)
                {
                    return typeIndex;
                }
                else
                {
                    typeIndex++;
                }
            }
            return -1;
        }

        public static string[] listBlocksWithThisLayer(string layer)
        {
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            // Starts with one slot that is filled first and grown from the second match on; when
            // no block uses the layer, the result is a one-element array holding null, which
            // namesPlusCounts checks for.
            string[] blockNames = new string[1];

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                int idx = 0;
                BlockTable bt = tr.GetObject(db.BlockTableId, OpenMode.ForRead) as BlockTable;
                // Model space and the paper space layouts are block table records too, so a layer
                // that is used only in model space still yields that record's name.
                foreach (ObjectId btrId in bt)
                {
                    BlockTableRecord btr = tr.GetObject(btrId, OpenMode.ForRead) as BlockTableRecord;
                    foreach (ObjectId id in btr)
                    {
                        Entity e = (Entity)tr.GetObject(id, OpenMode.ForRead);
                        if (e.Layer == layer)
                        {
                            if (idx > 0)
                            {
                                blockNames = (string[])Common.Methods.ResizeArray(blockNames, (idx + 1));
                            }
                            blockNames[idx] = btr.Name;
                            idx++;
                            // break moves on to the next block once one entity matches, so each
                            // block name appears at most once.
                            break;
                        }
                    }
                }

                tr.Commit();
                tr.Dispose();
            }
            // Array.Sort places a null element first, which only happens here when no block was
            // found and the null is the only element.
            Array.Sort(blockNames);
            return blockNames;
        }

        public static void changeBlocksEntityLayerTo(string layerToBeMerged, string layerToMergeTo)
        {
            // Moves every entity on layerToBeMerged to layerToMergeTo, in every block definition
            // and layout, using an exact, case-sensitive name match. If the target layer does not
            // exist, assigning it throws, the exception leaves the method, and the uncommitted
            // transaction keeps nothing.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            string[] blockNames = new string[1];

            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTable bt = tr.GetObject(db.BlockTableId, OpenMode.ForWrite) as BlockTable;
                foreach (ObjectId btrId in bt)
                {
                    BlockTableRecord btr = tr.GetObject(btrId, OpenMode.ForWrite) as BlockTableRecord;
                    foreach (ObjectId id in btr)
                    {
                        // forceOpenOnLockedLayer is true so that entities on locked layers can
                        // also be opened for write and moved.
                        Entity e = (Entity)tr.GetObject(id, OpenMode.ForWrite, false, true);
                        if (e.Layer == layerToBeMerged)
                        {
                            e.Layer = layerToMergeTo;
                        }
                    }
                }

                tr.Commit();
            }
            Array.Sort(blockNames);
        }

        public static void blockAllLayers()
        {
            // Writes the entities of each layer into a new DWG named after the layer. Before that
            // it unlocks, thaws and turns on all layers so every entity can be selected and
            // opened.
            Document doc = ACApp.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            // The order matters: unlock first (code 5), then thaw with entities made visible and a
            // regen (code 2), then turn on (code 0), so the selections below can reach every
            // entity.
            layersAllDoIt(5, false, false);
            layersAllDoIt(2, true, true);
            layersAllDoIt(0, true, true);
            string[] layerNames = allLayerNames(true, db);
            // With only one layer name in the table, no files are written.
            if (layerNames.Length > 1)
            {
                foreach (string layerName in layerNames)
                {
                    try
                    {
                        // Each layer is handled inside its own try, so a failure on one layer
                        // prints its message and the loop goes on to the next layer.
                        SelectionFilter sf = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.LayerName, layerName) });
                        PromptSelectionResult psr = ed.SelectAll(sf);
                        if (psr.Status == PromptStatus.OK)
                        {
                            ObjectId[] objIDs = psr.Value.GetObjectIds();
                            ObjectIdCollection acObjIdColl = new ObjectIdCollection();
                            using (Transaction trans = db.TransactionManager.StartTransaction())
                            {
                                try
                                {
                                    foreach (ObjectId objId in objIDs)
                                    {
                                        acObjIdColl.Add(objId); //This adds only current viewport's ents when viewports are present in the drawing. In addition, this add block's ents that are not currently visible due to the lhe layer they are on is off.
                                        // Each selected entity is opened ForWrite once, which
                                        // throws and stops this layer if any entity cannot be
                                        // opened that way.
                                        Entity ent = (Entity)trans.GetObject(objId, OpenMode.ForWrite);
                                    }
                                    trans.Commit();
                                }
                                catch (System.Exception ex)
                                {
                                    ed.WriteMessage(ex.Message);
                                }
                                finally
                                {
                                    trans.Dispose();
                                }
                            }


                            using (Transaction acTrans = HostApplicationServices.WorkingDatabase.TransactionManager.StartTransaction())
                            {
                                string blockPath = @"C:\Users\lorderio\Documents\My Dwgs\" + layerName + ".dwg";

                                // The new database is built with default contents, so it has its
                                // own model space for the clones to go into.
                                using (Database newDb = new Database(true, true))
                                {
                                    using (Transaction trans = newDb.TransactionManager.StartTransaction())
                                    {
                                        BlockTable bt = (BlockTable)trans.GetObject(newDb.BlockTableId, OpenMode.ForRead);
                                        BlockTableRecord btr = (BlockTableRecord)trans.GetObject(bt[BlockTableRecord.ModelSpace], OpenMode.ForWrite);
                                        IdMapping iMap = new IdMapping();
                                        // WblockCloneObjects copies the selected entities and the
                                        // records they depend on into the new model space; Replace
                                        // lets records from the source overwrite records of the
                                        // same name already in the new database.
                                        db.WblockCloneObjects(acObjIdColl, btr.ObjectId, iMap, DuplicateRecordCloning.Replace, false);
                                        trans.Commit();
                                        // CreateDirectory does nothing when the folder already
                                        // exists, so the folder is created only on the first save.
                                        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(blockPath));
                                        // The file is saved in the AC1015 DWG format. A layer name
                                        // with characters that Windows does not allow in file
                                        // names, such as the '|' of xref layers, makes the path
                                        // handling or the save throw, and the outer catch reports
                                        // it.
                                        newDb.SaveAs(blockPath, DwgVersion.AC1015);
                                        newDb.Dispose();
                                    }
                                }
                            }
                        }
                    }
                    catch (System.Exception ex)
                    {
                        ed.WriteMessage(ex.Message);
                    }
                }
            }
        }

        /// <summary>
        /// This method takes an array of layer names and returns the the layer names 
        /// with counts of the number of entities and blocks on the layer in the form of a string.
        /// </summary>
        /// <param name="layerNames">Array of string layer names.</param>
        /// <param name="includeXrefLayers">true if you want to include xref layers and false if you don't</param>
        /// <returns>Returns a string array of layer names with counts.  
        /// If less than 10 layer names are passed in then no status bar is displayed.  
        /// If more than 10 layer names are passed in the status bar will be displayed when processing.</returns>
        public static string[] namesPlusCounts(string[] layerNames, bool includeXrefLayers)
        {
            // The result is sized for every name, but only names that pass the xref rule below are
            // filled in, and a shorter copy is returned when some were left out.
            Autodesk.AutoCAD.Runtime.ProgressMeter pm = new Autodesk.AutoCAD.Runtime.ProgressMeter();
            string[] layers = new string[layerNames.Length];
            int i = 0;
            // The progress meter is used only for more than ten names, so exactly ten names run
            // without it.
            if (layerNames.Length > 10)
            {
                pm.Start("Reading Layers");
                pm.SetLimit(layerNames.Length);
            }
            foreach (string thisLayer in layerNames)
            {
                if (thisLayer == "MHIDUCT")
                {
                    ACApp.DocumentManager.MdiActiveDocument.Editor.WriteMessage("MHIDUCT");
                }
                // A name without '|' is always counted; an xref layer is counted only when
                // includeXrefLayers is true. The single & has the same result as && on these
                // bools.
                if (!thisLayer.Contains('|') || (thisLayer.Contains('|') & includeXrefLayers))
                {
                    string[] blocksForThisLayer = listBlocksWithThisLayer(thisLayer);
                    int entityCount = howManyEntsOnLyr(thisLayer);
                    int intBlockCount;
                    // listBlocksWithThisLayer gives [null] when no block uses the layer, so that
                    // case counts as 0 blocks instead of 1.
                    if (blocksForThisLayer[0] == null)
                    {
                        intBlockCount = 0;
                    }
                    else
                    {
                        intBlockCount = blocksForThisLayer.Length;
                    }
                    // For layer WALL with 12 entities in 3 blocks this gives "WALL  (Entities: 12,
                    // Blocks: 3)", with two spaces before the parenthesis.
                    layers[i] = thisLayer + "  (Entities: " + entityCount.ToString() + ", Blocks: " + intBlockCount.ToString() + ")";
                    i++;
                }
                if (layerNames.Length > 10)
                {
                    // The short sleep and DoEvents give the window time to process messages and
                    // redraw the meter after each step.
                    System.Threading.Thread.Sleep(5);
                    pm.MeterProgress();
                    System.Windows.Forms.Application.DoEvents();
                }
            }
            if (layerNames.Length > 10)
            {
                pm.Stop();
            }
            // When names were skipped, only the first i filled slots are copied; four names with
            // one xref layer and includeXrefLayers false give i = 3 and a result of three entries.
            if (layers.Length > i)
            {
                string[] acStrArr = new string[i];
                int ii = 0;

                foreach (string s in layers)
                {
                    if (ii < i)
                    {
                        acStrArr[ii] = layers[ii];
                    }
                    ii++;
                }
                return acStrArr;
            }
            else
            {
                return layers;
            }
        }
    }
}
