/*
 * Lets the user place repeated copies of one selected project symbol. Each pass reads the source
 * symbol's data and loads its part number, catalog code, options, position and rotation into the
 * shared static fields of insertPn. It then calls insertPnMethod and copies the source's property
 * attribute values onto the new block reference.
 */
using psCommon;
using psAcCommon;
using blockTools;
using Common;
using aCommon;

using acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace prideRa
{
	public class PsCopyRotate
	{
		[CommandMethod("psrotcopy")]
		public static void PsCopyRotateMethod()
		{
			SelectionSet ss = Selection.ssGetSinglePsInsert("Select ProjectSymbol to copy and rotate: ");
			if (ss != null)
			{
				Document doc = acApp.DocumentManager.MdiActiveDocument;
				Database db = doc.Database;
				bool first = true;
				// Each copy gets its own committed transaction, and the loop ends when
				// insertPnMethod returns a null id or no copy is inserted.
				do
				{
					using (Transaction trans = doc.TransactionManager.StartTransaction())
					{
						psSymbol ps = new psSymbol();
						first = false;
						// The source is opened again by the id of the single selected object on
						// every pass, because each pass commits and disposes its own transaction.
						BlockReference br = (BlockReference)trans.GetObject(ss.GetObjectIds()[0],
							OpenMode.ForRead);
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
								//insert the new one
								insertPn.fPartNum = ps.partNumber;
								insertPn.fCatalogCode = ps.catalogCode;
								insertPn.fOptions = ps.options;
								// The source's position and rotation are handed over as the
								// rotation base point and angle for the copy.
								insertPn.rotationBasePoint = ps.position;
								insertPn.rotationAngle = ps.rotation;

								// A copy is attempted only when both part number and catalog code
								// pass valid.str; otherwise first stays false from the start of
								// the pass, so the loop runs once.
								if (valid.str(insertPn.fPartNum) && valid.str(insertPn.fCatalogCode))
								{
									// These flags are shared fields of insertPn rather than
									// locals, so they are set again before every insert.
									insertPn.repeat = false;
									insertPn.skipInserting = false;
									insertPn.skipRotating = false;
									ObjectId id = insertPn.insertPnMethod();
									if (id.IsNull)
									{
										first = false;
									}
									else
									{
										// Only a non-null id keeps the loop going, so the user
										// goes on placing copies until an insert yields no object.
										first = true;
										BlockReference newBr = (BlockReference)trans.GetObject(id,
											OpenMode.ForRead);
										if (newBr != null)
										{
											//Sets the construction and cost predefined property attribute values
											psAcCommon.Methods.setAttributeValues(trans, newBr, ps);
										}										
									}
								}
							}
						}
						trans.Commit();
					}
				} while (first);
			}
		}
	}
}
