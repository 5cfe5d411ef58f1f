using psCommon;
using psAcCommon;
using Common;
using aCommon;

using acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;

using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Geometry;

namespace prideRa
{
	/// <summary>
	/// Replaces each project symbol with a reference to its 2D block on the 2D layer, keeping
	/// position, rotation, attributes and dictionary data.
	/// </summary>
	class PsDowngradeDwg
	{
		public static bool dev = psCommon.registry.pmDebugMessagesValueGet();

		[CommandMethod("psDowngradeDwg")]
		public static void psDowngradeDwgMethod()
		{
			//Get all the Project Symbols in the document and then modify them all
			ObjectIdCollection psIdCollection;
			// With debug messages on, the user may pick symbols; otherwise every project symbol in
			// the drawing is processed.
			if (dev)
			{
				psIdCollection = Selection.ssGetPsInsertsOrAll("Select Symbols to upgrade: ");
			}
			else
			{
				psIdCollection = Selection.ssGetAllPsInserts();
			}
			if (psIdCollection.Count > 0)
			{
				Document doc = acApp.DocumentManager.MdiActiveDocument;
				Database db = doc.Database;
				using (Transaction trans = doc.TransactionManager.StartTransaction())
				{
					BlockTable bt;
					bt = (BlockTable)trans.GetObject(db.BlockTableId,
					OpenMode.ForWrite);

					BlockTableRecord btr;
					btr = (BlockTableRecord)trans.GetObject(db.CurrentSpaceId,
						OpenMode.ForWrite);

					//Create a 2D layer
					Layers.createPs2dLayer();
					string layerName = Layers.ps2dLayerName;

					foreach (ObjectId id in psIdCollection)
					{
						psSymbol ps = new psSymbol();
						BlockReference newBr = null;
						try
						{
							BlockReference br = (BlockReference)trans.GetObject(id, OpenMode.ForRead);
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
									// The indexer throws when the 2D block name is missing from
									// the block table, and the catch below then skips that symbol.
									BlockTableRecord btrSymbol = (BlockTableRecord)trans.GetObject(bt[ps.symbol2d],
										OpenMode.ForRead);

									//The new block that represents the Project Symbol
									newBr = new BlockReference(ps.position, btrSymbol.ObjectId);

									//apply the rotation
									newBr.Rotation = ps.rotation;

									//apply the layer properties
									if (layerTools.Methods.existLayer(layerName))
									{
										newBr.Layer = layerName;
									}

									//Append the new blockReference to the "current" block table record
									btr.AppendEntity(newBr);
									trans.AddNewlyCreatedDBObject(newBr, true);
									// The new reference must first be appended and added to the
									// transaction before it is opened for write and given
									// dictionary data.
									newBr.UpgradeOpen();

									//apply the extension dictionaries and any related extended properties
									Methods.getDictionaryAttributeInformation(trans, btrSymbol, newBr);

									//Set the attribute values and visibilities
									psAcCommon.Methods.setAttributeValues(trans, newBr, ps);

									//erase the old symbol
									br.UpgradeOpen();
									// The original symbol is erased only after its replacement has
									// been added.
									br.Erase();
								}
							}
						}
						catch (System.Exception ex)
						{
							if (newBr != null && !newBr.ObjectId.IsNull && !newBr.IsErased)
							{
								newBr.Erase();
							}
							doc.Editor.WriteMessage("\nSymbol could not be downgraded: " + ex.Message);
						}
					}
					// One commit for the whole batch, so symbols that were skipped leave the rest
					// unaffected.
					trans.Commit();
				}
			}
		}
	}
}
