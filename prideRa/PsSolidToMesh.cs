/*
 * Asks for a selection filtered to 3D solids. In one transaction it facets each solid into mesh
 * data, builds a SubDMesh in the current space on the solid's layer, and erases the solid. Every
 * conversion is committed together, and the converted count is reported.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    /// <summary>
    /// psSolidToMesh: turns the selected 3D solids into meshes, on the same layer, and erases the
    /// solids.
    /// </summary>
    public static class PsSolidToMesh
    {
        public static void psSolidToMeshMethod()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = "\nSelect solids to convert to mesh: ";
            // The DXF type filter offers only 3DSOLID entities, and a cancelled or empty selection
            // ends the command.
            PromptSelectionResult psr = ed.GetSelection(pso, new SelectionFilter(new[] { new TypedValue((int)DxfCode.Start, "3DSOLID") }));
            if (psr.Status != PromptStatus.OK)
                return;
            int count = 0;
            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                // New meshes always go into the current space, which is opened for write once for
                // the whole loop.
                BlockTableRecord space = (BlockTableRecord)tr.GetObject(doc.Database.CurrentSpaceId, OpenMode.ForWrite);
                foreach (ObjectId id in psr.Value.GetObjectIds())
                {
                    Solid3d solid = tr.GetObject(id, OpenMode.ForWrite) as Solid3d;
                    // The as cast skips any object that does not open as a Solid3d, and such
                    // objects are not counted.
                    if (solid == null)
                        continue;
                    MeshFaceterData faceterData = new MeshFaceterData();
                    faceterData.FaceterMeshType = 2;
                    MeshDataCollection meshData = SubDMesh.GetObjectMesh(solid, faceterData);
                    SubDMesh mesh = new SubDMesh();
                    mesh.SetDatabaseDefaults();
                    // A smoothing level of 0 keeps the faceted shape as it is.
                    mesh.SetSubDMesh(meshData.VertexArray, meshData.FaceArray, 0);
                    mesh.Layer = solid.Layer;
                    space.AppendEntity(mesh);
                    tr.AddNewlyCreatedDBObject(mesh, true);
                    // The solid is erased only after its mesh is appended. An exception before
                    // Commit discards every conversion made so far.
                    solid.Erase();
                    count++;
                }
                tr.Commit();
            }
            ed.WriteMessage("\n{0} solids converted to mesh.", count);
        }
    }
}
