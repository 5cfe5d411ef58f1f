/*
 * Creates, freezes and thaws the layers named by ps2dLayerName and ps3dLayerName in the working
 * database, each call in its own committed transaction. Because the names are mutable statics,
 * changing one changes which layer all three helpers for that kind use.
 */
using Autodesk.AutoCAD.DatabaseServices;

namespace psAcCommon
{
    /// <summary>
    /// The layers of the 2D and 3D project symbols in the working drawing.
    /// </summary>
    public static class Layers
    {
        public static string ps2dLayerName = "PS-2D";
        public static string ps3dLayerName = "PS-3D";

        public static void createPs2dLayer() { createLayer(ps2dLayerName); }
        public static void createPs3dLayer() { createLayer(ps3dLayerName); }
        public static void thawPs2dLayer() { setFrozen(ps2dLayerName, false); }
        public static void thawPs3dLayer() { setFrozen(ps3dLayerName, false); }
        public static void freezePs2dLayer() { setFrozen(ps2dLayerName, true); }
        public static void freezePs3dLayer() { setFrozen(ps3dLayerName, true); }

        static void createLayer(string name)
        {
            Database db = HostApplicationServices.WorkingDatabase;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable lt = (LayerTable)tr.GetObject(db.LayerTableId, OpenMode.ForRead);
                // A layer is added only when the name is absent, so repeated calls add nothing.
                // The table is upgraded to write only for that add.
                if (!lt.Has(name))
                {
                    lt.UpgradeOpen();
                    LayerTableRecord ltr = new LayerTableRecord();
                    ltr.Name = name;
                    lt.Add(ltr);
                    tr.AddNewlyCreatedDBObject(ltr, true);
                }
                tr.Commit();
            }
        }

        /// <summary>
        /// The current layer is never frozen; a missing layer is left alone.
        /// </summary>
        static void setFrozen(string name, bool frozen)
        {
            Database db = HostApplicationServices.WorkingDatabase;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                LayerTable lt = (LayerTable)tr.GetObject(db.LayerTableId, OpenMode.ForRead);
                // Freezing is skipped when the layer is the current one (db.Clayer), because
                // AutoCAD does not allow the current layer to be frozen. Thawing the current layer
                // still happens.
                if (lt.Has(name) && !(frozen && lt[name] == db.Clayer))
                {
                    LayerTableRecord ltr = (LayerTableRecord)tr.GetObject(lt[name], OpenMode.ForWrite);
                    ltr.IsFrozen = frozen;
                }
                tr.Commit();
            }
        }
    }
}
