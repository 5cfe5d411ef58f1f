using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;

namespace textTools
{
    public class Methods
    {
        /// <summary>
        /// The id of the text style of that name in the active drawing, or ObjectId.Null.
        /// </summary>
        public static ObjectId getTextStyleId(string textStyleName)
        {
            Database db = Application.DocumentManager.MdiActiveDocument.Database;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                TextStyleTable tst = (TextStyleTable)tr.GetObject(db.TextStyleTableId, OpenMode.ForRead);
                ObjectId id = tst.Has(textStyleName) ? tst[textStyleName] : ObjectId.Null;
                tr.Commit();
                return id;
            }
        }

        /// <summary>
        /// The id of the text style of that name in the active drawing; made with the font file
        /// when the drawing has none.
        /// </summary>
        public static ObjectId assertOrMakeTextStyle(string textStyleName, string fontFileName)
        {
            ObjectId id = getTextStyleId(textStyleName);
            if (!id.IsNull)
                return id;
            Document doc = Application.DocumentManager.MdiActiveDocument;
            using (doc.LockDocument())
            using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
            {
                TextStyleTable tst = (TextStyleTable)tr.GetObject(doc.Database.TextStyleTableId, OpenMode.ForWrite);
                TextStyleTableRecord tstr = new TextStyleTableRecord();
                tstr.Name = textStyleName;
                tstr.FileName = fontFileName;
                id = tst.Add(tstr);
                tr.AddNewlyCreatedDBObject(tstr, true);
                tr.Commit();
            }
            return id;
        }
    }
}
