/*
 * Builds tooltip text for whatever entity sits under the cursor, through an Editor PointMonitor
 * handler that the on/off methods attach and detach. The handler first labels door, wall, window
 * or demountable-wall components from the first id of the picked path. It then appends
 * project-symbol details, one per line, when that id is a block reference recognised as a project
 * symbol. Attaching depends on a value stored under regFolder.
 */
using psAcCommon;
using dordeLin;
using Common;
using psCommon;
using aCommon;

using acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;

using System;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.GraphicsInterface;

namespace prideRa
{
	public class psCursorPartInfo
	{
		public static string softwareName = "psCursorPartInfo";
		/// <summary>
		/// With softwareName this yields "Software\\" + companyName + "\\psCursorPartInfo"; the on
		/// method reads its switch from this key.
		/// </summary>
		public static string regFolder = "Software\\" + psCommon.Methods.companyName + "\\" + softwareName;

		public static void pointMonitor_PartInfo(object sender, PointMonitorEventArgs e)
		{
			// Only the first picked path is used, and within it only the first object id, i.e. the
			// outermost entity of a nested pick.
			FullSubentityPath[] fp = e.Context.GetPickedEntities();
			if (fp.Length != 0)
			{
				FullSubentityPath path = fp[0];
				Document doc = acApp.DocumentManager.MdiActiveDocument;
				using (Transaction trans = doc.TransactionManager.StartTransaction())
				{
					ObjectId[] oid = path.GetObjectIds();

					ObjectId id = oid[0];
					// The empty start lets each branch below prepend nothing, e.g. a lower-left
					// door yields just "Left Door".
					string str = "";
					//Window Components - start
					if (dordeLin.Methods.isDoor(id))
					{
						if (dordeLin.Methods.isDoorLL(id) || dordeLin.Methods.isDoorUL(id))
						{
							str = String.Format("{0}Left Door", str);
						}
						else if (dordeLin.Methods.isDoorLR(id) || dordeLin.Methods.isDoorUR(id))
						{
							str = String.Format("{0}Right Door", str);
						}
					}
					else if (dordeLin.Methods.isWall(id))
					{
						str = "Wall ";
						if (dordeLin.Methods.isWallEndCap(id))
						{
							str = String.Format("{0}End Cap", str);
						}
						else if (dordeLin.Methods.isWallOpeningJamb(id))
						{
							str = String.Format("{0}Opening Jamb", str);
						}
						else if (dordeLin.Methods.isWallWindowJamb(id))
						{
							str = String.Format("{0}Window Wall Jamb", str);
						}
						else
						{
							// Any wall that is not an end cap or a jamb falls through to "Wall
							// Segment".
							str = String.Format("{0}Segment", str);
						}
					}
					else if (dordeLin.Methods.isWindow(id))
					{
						str = "Window ";
						if (dordeLin.Methods.isDoorLL(id) || dordeLin.Methods.isWindowGlass(id))
						{
							str = String.Format("{0}Glass", str);
						}
						else if (dordeLin.Methods.isDoorLR(id) || dordeLin.Methods.isWindowJamb(id))
						{
							str = String.Format("{0}Jamb", str);
						}
						else if (dordeLin.Methods.isDoorLR(id) || dordeLin.Methods.isWindowLine(id))
						{
							str = String.Format("{0}Line", str);
						}
						else if (dordeLin.Methods.isDoorLR(id) || dordeLin.Methods.isWindowSill(id))
						{
							str = String.Format("{0}Sill", str);
						}
					}
					//Window Components - finish
					else if (DemountableWall.isDemountablePanel(id))
					{
						str = "Demountable Wall";
					}

					try
					{
						// For entities that are not block references the cast throws, and the
						// empty catch leaves str holding only the component label built above.
						BlockReference br = (BlockReference)trans.GetObject(id, OpenMode.ForRead);
						if (psAcCommon.Methods.isThisAProjectSymbol(br.Id))
						{
							psSymbol ps = getPsSymbolMethods.getPsSymbol(br.Id, doc.Database);
							if (Common.valid.str(ps.enterpriseName))
							{
								str = String.Format("{0}{1}\n", str, ps.enterpriseName);
							}
							if (Common.valid.str(ps.catalogName))
							{
								str = String.Format("{0}{1}\n", str, ps.catalogName);
							}
							if (Common.valid.str(ps.description))
							{
								str = String.Format("{0}{1}\n", str, ps.description);
							}
							if (Common.valid.str(ps.partNumber))
							{
								str = String.Format("{0}{1}\n", str, ps.partNumber);
							}
							if (Common.valid.str(ps.listPrice))
							{
								// List price is the only field given a "$" prefix; each appended
								// field ends in a newline, so a symbol with all five set shows
								// five lines.
								str = String.Format("{0}${1}\n", str, ps.listPrice);
							}
						}
					}
					catch
					{
					}
					// No text is appended when nothing matched, which leaves the default tooltip
					// alone.
					if (str.Length > 0)
					{
						e.AppendToolTipText(str);
					}
					// The transaction only reads, and committing it closes the objects opened
					// during the lookup.
					trans.Commit();
				}
			}
		}
		public static void psCursorInfoOff()
		{
			Editor ed = acApp.DocumentManager.MdiActiveDocument.Editor;
			// Detaching needs the same static method as was attached; a fresh delegate over it is
			// enough because delegates compare by target and method.
			ed.PointMonitor -= new PointMonitorEventHandler(psCursorPartInfo.pointMonitor_PartInfo);
			ed.TurnForcedPickOn();
		}

		public static void psCursorInfoOn()
		{
			// The handler is attached only when the stored "isItOn" value is exactly "1"; any
			// other value, including none, leaves the cursor info off.
			if (Common.Methods.readLast(psCursorPartInfo.regFolder, "isItOn") == "1")
			{
				Editor ed = acApp.DocumentManager.MdiActiveDocument.Editor;
				ed.PointMonitor += new PointMonitorEventHandler(psCursorPartInfo.pointMonitor_PartInfo);
			}
		}
	}
}
