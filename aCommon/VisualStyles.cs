/*
 * Switches or reads the visual style of the active viewport in the active AutoCAD document. The
 * named helpers only pass a fixed name to setVisualStyle. setVisualStyle searches the database's
 * visual style dictionary for an entry whose description equals that name, ignoring case, and
 * assigns that entry to the viewport. getVisualStyle reads the description of the style currently
 * set on the viewport.
 */
using System;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.GraphicsInterface;

namespace aCommon
{
    public class VisualStyles
    {
        public static void setVisualStyleTo2dWireframe()
        {
            setVisualStyle("2dWireframe");
        }

        public static void setVisualStyleTo3dHidden()
        {
            setVisualStyle("3d Hidden");
        }

        public static void setVisualStyleTo3dWireframe()
        {
            setVisualStyle("3dWireframe");
        }

        public static void setVisualStyleToConceptual()
        {
            setVisualStyle("Conceptual");
        }

        public static void setVisualStyleToRealistic()
        {
            setVisualStyle("Realistic");
        }

        public static void setVisualStyle(string visualStyle)
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;

            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                ViewportTableRecord vptr =
                (ViewportTableRecord)tr.GetObject
                (doc.Editor.ActiveViewportId,
                 OpenMode.ForWrite, true);

                if (ed.Document.Database.VisualStyleDictionaryId.IsNull == false)
                {
                    DbDictionaryEnumerator dbe = ((DBDictionary)tr.GetObject
                       (ed.Document.Database.VisualStyleDictionaryId, OpenMode.ForRead)).GetEnumerator();

                    DBVisualStyle rs = null;
                    // The loop leaves rs on the matching style or, if none matches, on the last
                    // entry enumerated, which is why the match is tested again below; with an
                    // empty dictionary rs stays null.
                    while (dbe.MoveNext())
                    {
                        rs = (DBVisualStyle)tr.GetObject(dbe.Value, OpenMode.ForWrite, false, false);
                        if (visualStyle.ToUpper() == rs.Description.ToUpper())
                        {
                            break;
                        }
                    }

                    // If no description matches, nothing is applied or committed and the viewport
                    // keeps its current style.
                    if (rs != null && visualStyle.ToUpper() == rs.Description.ToUpper())
                    {
                        vptr.VisualStyleId = rs.Id;

                        // Pushes the changed viewport record to the tiled viewports shown on
                        // screen.
                        Application.DocumentManager.MdiActiveDocument.Editor.UpdateTiledViewportsFromDatabase();
                        tr.Commit();
                    }
                }
            }
        }

        public static string getVisualStyle()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;

            // Returned unchanged when the database has no visual style dictionary; the transaction
            // is then disposed without a commit.
            string visualStyle = "2dWireframe";

            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                ViewportTableRecord vptr =
                (ViewportTableRecord)tr.GetObject
                (doc.Editor.ActiveViewportId,
                 OpenMode.ForWrite, true);

                if (ed.Document.Database.VisualStyleDictionaryId.IsNull == false)
                {
                    // Because setVisualStyle also matches on description, the string returned here
                    // can be passed back to it to restore this style while the style still exists.
                    visualStyle = ((DBVisualStyle)tr.GetObject(vptr.VisualStyleId, OpenMode.ForWrite, false, false)).Description;

                    tr.Commit();
                }
            }

            return visualStyle;
        }
    }
}
