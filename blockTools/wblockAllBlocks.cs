/*
 * Writes every block found in the current drawing out to its own DWG file. After changing layer
 * states through the layer helper, it takes each block name in turn. It selects all references of
 * that block, clones them into the model space of a new database, and saves that database under
 * the block's name. A failure for one name is reported on the command line, and the loop continues
 * with the next.
 */
using System;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;

using layerTools;

#pragma warning disable CA1416

namespace blockTools {
  public class wblockAllBlocks {

    public static void wblockAllBlocksMethod () {
      Document doc = Application.DocumentManager.MdiActiveDocument;
      Editor ed = doc.Editor;
      Database db = doc.Database;

      layerTools.Methods.layersAllDoIt(5, false /*frozen*/, false /*locked*/);
      layerTools.Methods.layersAllDoIt(2, true, true /*all layers on*/);
      layerTools.Methods.layersAllDoIt(0, true, true /*all layers on*/);

      string[] names = Methods.allBlocks(true);
      // Nothing is exported unless the list holds more than one name, so a single-name list is
      // skipped as well.
      if (names.Length > 1) { // don't null string it
        foreach (string name in names) {
          try {
            // Filters on the DXF block-name group code, so SelectAll returns only references that
            // insert this block.
            SelectionFilter filter = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.BlockName, name) });

            PromptSelectionResult psr = ed.SelectAll(filter);

            if (psr.Status == PromptStatus.OK) {
              ObjectId[] objectIdResult = psr.Value.GetObjectIds();
              ObjectIdCollection ids = new ObjectIdCollection();

              using (Transaction t = db.TransactionManager.StartTransaction()) {
                try {
                  foreach (ObjectId id in objectIdResult) {
                    ids.Add(id);
                    Entity ent = t.GetObject(id, OpenMode.ForWrite) as Entity;
                  }

                  t.Commit();
                }
                catch(System.Exception ex) {
                  ed.WriteMessage(ex.Message);
                }
              }

              using (Transaction tr = HostApplicationServices.WorkingDatabase.TransactionManager.StartTransaction()) {
                string fileDest = @"C:\Users\cadUser\Documents\My Dwgs\" + name + ".dwg";

                Database destDb = new Database(true, true);
                using (Transaction t = destDb.TransactionManager.StartTransaction()) {
                  BlockTable bt = (BlockTable)t.GetObject(destDb.BlockTableId, OpenMode.ForRead);
                  BlockTableRecord btr =
                    (BlockTableRecord)t.GetObject(bt[BlockTableRecord.ModelSpace], OpenMode.ForWrite);

                  IdMapping mapping = new IdMapping();
                  // Cloning across databases copies the selected references along with the block
                  // definitions, layers and other records they depend on. Replace overwrites any
                  // same-named records already present in the new database.
                  db.WblockCloneObjects(ids, btr.ObjectId, mapping, DuplicateRecordCloning.Replace, false);

                  t.Commit();
                  System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(fileDest));
                  destDb.SaveAs(fileDest, DwgVersion.AC1015);

                  destDb.Dispose();
                }
                tr.Commit();
              }
            }
          }
          catch(System.Exception ex) {
            ed.WriteMessage(ex.Message);
          }
        }
      }
    }
  }
}
