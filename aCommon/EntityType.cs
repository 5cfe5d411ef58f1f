using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Geometry;
using Common;


namespace aCommon
{
    public class EntityType
    {
		#region get/show EntityType usage
		// Retrieve objectElement name entity
		public static void showEntityTypeMethod()
        {
			// Get the current document
			Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;

			// Doe the while loop
			bool getMoreEnts = true;
			// Keeps prompting so several entities can be checked in turn; cancelling or any other
			// non-OK status ends the loop.
			do
			{
				// Request objects to be selected inedditor
				PromptEntityOptions prEntOpt = new PromptEntityOptions("\nSelect entity: ");
				PromptEntityResult prEntRes = doc.Editor.GetEntity(prEntOpt);

				// If not OK.
				if (prEntRes.Status != PromptStatus.OK)
				{
					getMoreEnts = false;
					break;
				}

				string eType = getEntityType(prEntRes.ObjectId);

				if (valid.str(eType))
				{
					MessageBoxEx.Show(string.Format("It is a {0}.",eType),600);
				}
			}
			while (getMoreEnts);
		}

		public static string getEntityType(ObjectId id)
        {
            string eType = null;
            // Get the current document and database, and start a transaction
            using (Transaction tr = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction())
            {
                // Open the selected entity for read
                tr.GetObject(id, OpenMode.ForRead);
				// The cast throws if the id is not an entity, and the id must belong to the active
				// document, whose transaction opens it.
				Entity ent = (Entity)tr.GetObject(id, OpenMode.ForRead); //open with no change
				// DxfName is the DXF class name, not the .NET type name.
				eType = ent.GetRXClass().DxfName;
                tr.Commit();
            }

            return eType;
		}
		#endregion
	}
}
