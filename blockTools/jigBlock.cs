/*
 * Drags a block reference and its attribute references around the drawing while the user picks an
 * insertion point. AttInfo holds each attribute definition's block-space position and alignment
 * point, and whether the alignment point must be set. The caller fills a dictionary of these,
 * keyed by attribute reference id, before building the jig. Sampler reads the cursor point, Update
 * moves the block there and re-transforms each attribute through the new block transform, and Run
 * hands the jig to Editor.Drag. The transaction passed in must stay open for the whole drag,
 * because Update opens attributes through it.
 */
using System.Collections.Generic;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Colors;

using blockTools;

#pragma warning disable CA1416

namespace blockTools {
  class AttInfo {
    private Point3d _pos;
    private Point3d _aln;
    private bool _aligned;

    public AttInfo(Point3d pos, Point3d aln, bool aligned) {
      _pos = pos;
      _aln = aln;
      _aligned = aligned;
    }

    public Point3d Position {
      get { return _pos; }
      set { _pos = value; }
    }

    public Point3d Alignment {
      get { return _aln; }
      set { _aln = value; }
    }

    public bool IsAligned {
      get { return _aligned; }
      set { _aligned = value; }
    }
  }

  internal class BlockJig: EntityJig {
    static BlockJig currentJig;

    Point3d mPosition;
    Point3d _pos;

    Dictionary<ObjectId, AttInfo> _attInfo;
    Transaction _tr;

    public BlockJig(Transaction acTrans, BlockReference br, Dictionary<ObjectId, AttInfo> attInfo, ObjectId btrId):
      base(br) {
      _pos = br.Position;
      _attInfo = attInfo;
      _tr = acTrans;

      mPosition = Point3d.Origin;

      Matrix3d m = Application.DocumentManager.MdiActiveDocument.Editor.CurrentUserCoordinateSystem;
      // Post-multiplying means a point is first shifted by the UCS origin offset and then carried
      // through the UCS matrix.
      m = m.PostMultiplyBy(Matrix3d.Displacement(m.Translation));

      Entity.TransformBy(m);
      currentJig = this;
    }

    public BlockReference Entity {
      get { return base.Entity as BlockReference; }
    }

    protected override bool Update() {
      BlockReference br = Entity;
      Entity.Position = mPosition;

      br.Position = _pos;
      Entity.Position = mPosition;

      // Update the positions of our attributes
      // If we're dealing with dynamic blocks and grips, this doesn't always work properly because _attInfo derived variables can change after a grip operation
      if (br.AttributeCollection.Count > 0) {
        foreach (ObjectId arId in br.AttributeCollection) {
          AttributeReference ar =
            _tr.GetObject(arId, OpenMode.ForRead) as AttributeReference;
          if (ar != null) {
            ar.UpgradeOpen();
            // The lookup is by attribute reference id, so an attribute missing from the dictionary
            // throws KeyNotFoundException here.
            AttInfo ai = _attInfo[ar.ObjectId];
            // Make our attribute follow the movements of the block reference
            ar.Position = ai.Position.TransformBy(br.BlockTransform);
            if (ai.IsAligned)
              ar.AlignmentPoint = ai.Alignment.TransformBy(br.BlockTransform);
            if (ar.IsMTextAttribute)
              ar.UpdateMTextAttribute();
          }
        }
      }
      return true;
    }

    protected override SamplerStatus Sampler(JigPrompts prompts) {
      JigPromptPointOptions jigOpts = new JigPromptPointOptions("\nInsertion point");
      jigOpts.UserInputControls = (UserInputControls.GovernedByOrthoMode | UserInputControls.Accept3dCoordinates | UserInputControls.NoZeroResponseAccepted);

      PromptPointResult dres = prompts.AcquirePoint(jigOpts);

      if (dres.Status == PromptStatus.Cancel)
        return SamplerStatus.Cancel;

      // Returning NoChange when the point has not moved lets the drag skip calling Update.
      if (mPosition == dres.Value)
        return SamplerStatus.NoChange;
      else {
        mPosition = dres.Value;
        return SamplerStatus.OK;
      }
    }

    public PromptStatus Run() {
      return
        Application.DocumentManager.MdiActiveDocument.Editor.Drag(this).Status;
    }
  }
}
