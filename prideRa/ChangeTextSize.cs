/*
 * Asks for a new text height and applies it to every single-line and multiline text owned directly
 * by model space, all in one transaction, then reports the count.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    /// <summary>PSCHGTXT: gives every text and multiline text of the model space one height.</summary>
    public static class ChangeTextSize
    {
        public static void All()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            PromptDoubleOptions pdo = new PromptDoubleOptions("\nNew text height: ");
            // Zero and negative entries are refused by the prompt, so every height set is
            // positive.
            pdo.AllowNegative = false;
            pdo.AllowZero = false;
            PromptDoubleResult pdr = ed.GetDouble(pdo);
            if (pdr.Status != PromptStatus.OK)
                return;
            int count = 0;
            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                BlockTableRecord ms = (BlockTableRecord)tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(doc.Database), OpenMode.ForRead);
                // Text inside block definitions or on layouts is not reached by this loop.
                foreach (ObjectId id in ms)
                {
                    Entity ent = (Entity)tr.GetObject(id, OpenMode.ForRead);
                    if (ent is DBText)
                    {
                        // Only text entities are upgraded to write; others stay read-only.
                        ent.UpgradeOpen();
                        ((DBText)ent).Height = pdr.Value;
                        count++;
                    }
                    else if (ent is MText)
                    {
                        ent.UpgradeOpen();
                        ((MText)ent).TextHeight = pdr.Value;
                        count++;
                    }
                }
                // An exception before the commit disposes the transaction uncommitted, so no
                // height changes.
                tr.Commit();
            }
            ed.WriteMessage("\n{0} texts changed.", count);
        }
    }
}
