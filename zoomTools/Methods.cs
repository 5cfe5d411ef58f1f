using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

namespace zoomTools
{
    public class Methods
    {
        /// <summary>
        /// Zooms the current view of doc to the extents of the entity, enlarged by factor.
        /// </summary>
        public static void ZoomToObject(ObjectId entityId, Document doc, double factor)
        {
            Editor ed = doc.Editor;
            using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
            {
                Entity ent = (Entity)tr.GetObject(entityId, OpenMode.ForRead);
                Extents3d ext = ent.GeometricExtents;
                using (ViewTableRecord view = ed.GetCurrentView())
                {
                    view.CenterPoint = new Point2d((ext.MinPoint.X + ext.MaxPoint.X) / 2, (ext.MinPoint.Y + ext.MaxPoint.Y) / 2);
                    // The view keeps its aspect ratio, and shows all of the enlarged extents.
                    double ratio = view.Width / view.Height;
                    double width = (ext.MaxPoint.X - ext.MinPoint.X) * factor;
                    double height = (ext.MaxPoint.Y - ext.MinPoint.Y) * factor;
                    if (width > height * ratio)
                        height = width / ratio;
                    else
                        width = height * ratio;
                    view.Width = width;
                    view.Height = height;
                    ed.SetCurrentView(view);
                }
                tr.Commit();
            }
        }
    }
}
