using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using Application = Autodesk.AutoCAD.ApplicationServices.Application;

namespace prideRa
{
    /// <summary>
    /// Drags a copy of a placed entity round its base point in the UCS plane. The chosen angle is
    /// left in insertPn.rotationAngle, and the caller turns the real entity by the difference to
    /// the stored angle.
    /// </summary>
    class RotateJig : EntityJig
    {
        Point3d basePoint;
        Matrix3d ucs;
        double currentAngle;

        public RotateJig(Entity ent, Point3d _basePoint, double startAngle, Matrix3d _ucs)
            : base((Entity)ent.Clone())
        {
            basePoint = _basePoint;
            ucs = _ucs;
            currentAngle = startAngle;
            insertPn.rotationAngle = startAngle;
        }

        protected override SamplerStatus Sampler(JigPrompts prompts)
        {
            JigPromptAngleOptions jpao = new JigPromptAngleOptions("\nSpecify rotation: ");
            jpao.BasePoint = basePoint;
            jpao.UseBasePoint = true;
            jpao.UserInputControls = UserInputControls.Accept3dCoordinates | UserInputControls.NullResponseAccepted;
            PromptDoubleResult pdr = prompts.AcquireAngle(jpao);
            if (pdr.Status != PromptStatus.OK)
                return SamplerStatus.Cancel;
            if (pdr.Value == insertPn.rotationAngle)
                return SamplerStatus.NoChange;
            insertPn.rotationAngle = pdr.Value;
            return SamplerStatus.OK;
        }

        protected override bool Update()
        {
            Entity.TransformBy(Matrix3d.Rotation(insertPn.rotationAngle - currentAngle, ucs.CoordinateSystem3d.Zaxis, basePoint));
            currentAngle = insertPn.rotationAngle;
            return true;
        }

        public void Cleanup()
        {
            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n");
        }
    }
}
