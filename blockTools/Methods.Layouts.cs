using System.Collections.Generic;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace blockTools
{
    public partial class Methods
    {
        /// <summary>
        /// The layout of the space block record named blockTableRecordName ("*Model_Space",
        /// "*Paper_Space", ...), or the null id when no such record or layout exists. A null db
        /// means the active document's database.
        /// </summary>
        public static ObjectId getLayout(Database db, string blockTableRecordName)
        {
            if (db == null) { db = Application.DocumentManager.MdiActiveDocument.Database; }
            ObjectId layoutId = ObjectId.Null;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                if (bt.Has(blockTableRecordName))
                {
                    BlockTableRecord btr = (BlockTableRecord)tr.GetObject(bt[blockTableRecordName], OpenMode.ForRead);
                    if (btr.IsLayout)
                        layoutId = btr.LayoutId;
                }
                tr.Commit();
            }
            return layoutId;
        }

        /// <summary>
        /// The names of the layouts, Model first, in tab order. A null db means the active
        /// document's database.
        /// </summary>
        public static string[] getLayoutNames(Database db)
        {
            if (db == null) { db = Application.DocumentManager.MdiActiveDocument.Database; }
            List<Layout> layouts = new List<Layout>();
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                DBDictionary layoutDict = (DBDictionary)tr.GetObject(db.LayoutDictionaryId, OpenMode.ForRead);
                foreach (DBDictionaryEntry entry in layoutDict)
                    layouts.Add((Layout)tr.GetObject(entry.Value, OpenMode.ForRead));
                tr.Commit();
            }
            return layouts.OrderBy(l => l.TabOrder).Select(l => l.LayoutName).ToArray();
        }

        /// <summary>
        /// The block references in model space, or in every layout when onlyMS is false; only
        /// those with attributes when onlyWithAttributes is true, and only those of blockName
        /// when it is given. A null db means the active document's database.
        /// </summary>
        public static ObjectIdCollection getAllBlockReferences(Database db, bool onlyMS, bool onlyWithAttributes, string blockName)
        {
            if (db == null) { db = Application.DocumentManager.MdiActiveDocument.Database; }
            ObjectIdCollection ids = new ObjectIdCollection();
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                foreach (ObjectId btrId in bt)
                {
                    BlockTableRecord btr = (BlockTableRecord)tr.GetObject(btrId, OpenMode.ForRead);
                    if (!btr.IsLayout || (onlyMS && btrId != bt[BlockTableRecord.ModelSpace]))
                        continue;
                    foreach (ObjectId id in btr)
                    {
                        BlockReference br = tr.GetObject(id, OpenMode.ForRead) as BlockReference;
                        if (br != null
                            && (!onlyWithAttributes || br.AttributeCollection.Count > 0)
                            && (blockName == null || string.Compare(br.Name, blockName, true) == 0))
                            ids.Add(id);
                    }
                }
                tr.Commit();
            }
            return ids;
        }

        /// <summary>
        /// Inserts a reference of the block blockName on the layout layoutName at position and
        /// rotation, with the attributes of its definition. Returns its id, or the null id when the
        /// block or the layout is missing.
        /// </summary>
        public static ObjectId insertBlock(Database db, string layoutName, string blockName, Point3d position, double rotation)
        {
            if (db == null) { db = Application.DocumentManager.MdiActiveDocument.Database; }
            ObjectId id = ObjectId.Null;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                DBDictionary layoutDict = (DBDictionary)tr.GetObject(db.LayoutDictionaryId, OpenMode.ForRead);
                if (bt.Has(blockName) && layoutDict.Contains(layoutName))
                {
                    Layout layout = (Layout)tr.GetObject(layoutDict.GetAt(layoutName), OpenMode.ForRead);
                    BlockTableRecord space = (BlockTableRecord)tr.GetObject(layout.BlockTableRecordId, OpenMode.ForWrite);
                    BlockTableRecord btr = (BlockTableRecord)tr.GetObject(bt[blockName], OpenMode.ForRead);
                    BlockReference br = new BlockReference(position, btr.ObjectId);
                    br.Rotation = rotation;
                    id = space.AppendEntity(br);
                    tr.AddNewlyCreatedDBObject(br, true);
                    foreach (ObjectId entId in btr)
                    {
                        AttributeDefinition ad = tr.GetObject(entId, OpenMode.ForRead) as AttributeDefinition;
                        if (ad != null && !ad.Constant)
                        {
                            AttributeReference ar = new AttributeReference();
                            ar.SetAttributeFromBlock(ad, br.BlockTransform);
                            br.AttributeCollection.AppendAttribute(ar);
                            tr.AddNewlyCreatedDBObject(ar, true);
                        }
                    }
                }
                tr.Commit();
            }
            return id;
        }
    }
}
