/*
 * Opens a DWG file from disk into a separate in-memory Database that is not attached to a
 * document. It returns block names gathered by helper methods on that database. Both methods
 * return null when the file does not exist.
 */
using System.IO;

using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;

#pragma warning disable CA1416

namespace blockTools
{
  public class readDwg {
    public static string[] getBlockNames(string dwgPathAndFilename) {
      string[] blockNames = null;
      FileInfo fi = new FileInfo(dwgPathAndFilename);
      if (fi.Exists) {
        // The constructor flags build an empty database with no document. ReadDwgFile then fills
        // it, opening the file with read sharing.
        using (Database db = new Database(false, true)) {
          db.ReadDwgFile(fi.FullName, FileShare.Read, true, null);
          blockNames = blockTools.Methods.allBlocks(true, true, db);
          db.Dispose();
        }
      }

      return blockNames;
    }

    public static string[] getBlockReferenceNames(string dwgPathAndFilename) {
      string[] blockNames = null;
      FileInfo fi = new FileInfo(dwgPathAndFilename);
      if (fi.Exists) {
        using (Database db = new Database(false, true)) {
          db.ReadDwgFile(fi.FullName, FileShare.Read, true, null);
          blockNames = blockTools.Methods.getAllBlockReferenceNames(db, true, false, null);
          db.Dispose();
        }
      }

      return blockNames;
    }
  }
}
