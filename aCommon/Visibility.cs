/*
 * Hides or shows a set of AutoCAD entities in the active document, doing all the changes in one
 * transaction that is committed only after every id has been processed. Both methods return true
 * whenever they do not throw, and an empty array just commits an empty transaction.
 */
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.GraphicsInterface;

namespace aCommon
{
    public class Visibility
    {
        public static bool turnOffVisiblity(ObjectId[] ids)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc = Application.DocumentManager.MdiActiveDocument;
            Autodesk.AutoCAD.DatabaseServices.Database db = doc.Database;

            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                for (int idx = 0; idx < ids.Length; idx++)
                {
                    // Opening for read and upgrading only when the flag must change means entities
                    // already in the wanted state are never opened for write.
                    Entity ent = (Entity)tr.GetObject(ids[idx], OpenMode.ForRead);

                    if (ent != null && ent.Visible) // modify only visible entities
                    {
                        ent.UpgradeOpen();
                        ent.Visible = false;
                    }
                }

                tr.Commit();
            }

            return true;
        }

        public static bool turnOnVisiblity(ObjectId[] ids)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc = Application.DocumentManager.MdiActiveDocument;
            Autodesk.AutoCAD.DatabaseServices.Database db = doc.Database;

            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                for (int idx = 0; idx < ids.Length; idx++)
                {
                    // Same read-then-upgrade pattern as turnOffVisiblity, with the visibility test
                    // reversed.
                    Entity ent = (Entity)tr.GetObject(ids[idx], OpenMode.ForRead);

                    if (ent != null && ent.Visible == false) // modify only invisible entities
                    {
                        ent.UpgradeOpen();
                        ent.Visible = true;
                    }
                }

                tr.Commit();
            }

            return true;
        }
    }
}
