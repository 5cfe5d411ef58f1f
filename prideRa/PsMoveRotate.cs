/*
 * Moves and then rotates one selected project symbol, then rewrites its property attribute values.
 * A registry placement option decides which block definition supplies the node vectors handed to
 * the move jig. The move jig and the rotate jig run in sequence inside one transaction, with snap
 * settings switched by insertPn around the move. The rotate jig only captures an angle. The symbol
 * itself is turned afterwards with a single transform.
 */
using System.Collections.Generic;

using acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using psAcCommon;
using blockTools;
using psCommon;
using Common;
using aCommon;

namespace prideRa
{
	public class PsMoveRotate
	{
		[CommandMethod("psmoverot")]
		public static void PsMoveRotateMethod()
		{
			SelectionSet ss = Selection.ssGetSinglePsInsert("Select ProjectSymbol to move and rotate: ");
			if (ss != null)
			{
				Document doc = acApp.DocumentManager.MdiActiveDocument;
				Database db = doc.Database;
				Editor ed = doc.Editor;
				using (Transaction trans = doc.TransactionManager.StartTransaction())
				{
					psSymbol ps = new psSymbol();
					BlockReference br = (BlockReference)trans.GetObject(ss.GetObjectIds()[0],
						OpenMode.ForWrite);
					if (br != null)
					{
						if (psAcCommon.Methods.isThisAProjectSymbol(br.Id))
						{
							ps = getPsSymbolMethods.getPsSymbol(br.Id);
						}
					}
					if (ps != null)
					{
						if (!br.ObjectId.IsNull)
						{
							BlockTable bt;
							bt = (BlockTable)trans.GetObject(db.BlockTableId,
							OpenMode.ForRead);

							BlockTableRecord btr;
							Vector3d[] vNodes = null;
							string placementOption = psCommon.registry.psPlacementOptionGet();
							// In 2D mode both the nodes and the attribute information come from
							// the ps.symbol2d definition, so btr refers to that block rather than
							// to the selected reference's own block.
							if (psCommon.registry.isPsPlacementOption2D(placementOption))
							{
								btr = (BlockTableRecord)trans.GetObject(bt[ps.symbol2d], OpenMode.ForRead);
								Vector3d insertionPoint = new Vector3d(btr.Origin.X, btr.Origin.Y,
									btr.Origin.Z);
								vNodes = blockTools.Methods.getBlockReferenceNodeVectors(btr, trans, insertionPoint);
							}
							else
							{
								btr = (BlockTableRecord)trans.GetObject(bt[br.Name], OpenMode.ForRead);
								Vector3d insertionPoint = new Vector3d(btr.Origin.X, btr.Origin.Y, btr.Origin.Z);
								// For 2D3D the nodes come from the 2D definition when that block
								// exists, but the definition's origin is taken from the 3D block;
								// without a 2D block, and in any other mode, the only node is that
								// origin.
								if (psCommon.registry.isPsPlacementOption2D3D(placementOption))
								{
									if (blockTools.Methods.existBlock(ps.symbol2d))
									{
										vNodes = blockTools.Methods.getBlockReferenceNodeVectors((BlockTableRecord)trans
											.GetObject(bt[ps.symbol2d], OpenMode.ForRead), trans, insertionPoint);
									}
									else
									{
										vNodes = new Vector3d[1];
										vNodes[0] = insertionPoint;
									}
								}
								else
								{
									vNodes = new Vector3d[1];
									vNodes[0] = insertionPoint;
								}
							}
							Dictionary<ObjectId, AttInfo> attDict = null;
							if (!br.ObjectId.IsNull)
							{
								// btr is whichever definition the placement branch chose, so the
								// attribute information follows the same block as the nodes.
								attDict = Methods.getDictionaryAttributeInformationNonNew(trans, btr, br);
							}

							// The cache is disposed only after both jigs and the attribute update
							// have finished, including on the early return.
							using (SysVarCache sysVars = new SysVarCache())
							{
								insertPn.SetSnap();
								BlockJig jig = new BlockJig(trans, br, attDict, vNodes);
								// A cancelled move ends the command without committing the
								// transaction.
								if (jig.Run() != PromptStatus.OK)
								{
									jig.Cleanup();
									insertPn.ResetSnap();
									return;
								}
								jig.Cleanup();
								insertPn.ResetSnap();

								//Get the block reference rotate amount
								DBObject test = trans.GetObject(br.Id, OpenMode.ForRead);
								Entity ent = test as Entity;
								// The pivot is read after the move jig has run, so the rotation
								// turns about the symbol's new position.
								Point3d rotPnt = br.Position;
								double startAng = insertPn.GetStoredRotation(test);
								Matrix3d ucs = ed.CurrentUserCoordinateSystem;

								//rotation jig
								if (ent != null)
								{
									RotateJig rotateJig = new RotateJig(ent, rotPnt, startAng, ucs);
									if (ed.Drag(rotateJig).Status == PromptStatus.OK)
									{
										rotateJig.Cleanup();
										rotateJig.GetEntity().Dispose();
									}
									// The rotation applied is the difference from the stored
									// angle, e.g. stored 0.5 rad and insertPn.rotationAngle 1.25
									// rad turn the block by 0.75 rad. The turn is about the UCS Z
									// axis through rotPnt.
									Matrix3d xForm = Matrix3d.Rotation(insertPn.rotationAngle - startAng,
										ucs.CoordinateSystem3d.Zaxis, rotPnt);

									// ent was opened for read just above, so it must be upgraded
									// before TransformBy can change it.
									ent.UpgradeOpen();
									ent.TransformBy(xForm);
								}
								//Sets the construction and cost predefined property attribute values
								psAcCommon.Methods.setAttributeValues(trans, br, ps);
							}
						}
					}
					trans.Commit();
				}
			}
		}
	}
}
