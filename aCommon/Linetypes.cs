/*
 * Looks up, loads and lists linetype records in the active AutoCAD document. Every lookup by name
 * goes through getLinetype(string), which opens its own transaction and compares names without
 * regard to case. existLinetype and the loading routines build on that lookup. When a name is
 * missing, getLinetype(name, true) and createLinetype first try loadLinetype with acad.lin, then
 * ask the user for another .lin file, and may substitute Continuous. Each record is read inside a
 * transaction that is committed and disposed before the record is returned.
 */
using System;
using Windows = System.Windows.Forms;
using AcadException = Autodesk.AutoCAD.Runtime.Exception;

using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Windows;
using Common;

namespace aCommon
{
	public class Linetypes
	{
		/// <summary>
		/// Fallback linetype name, used when a caller passes an empty or null name or declines to
		/// pick a file.
		/// </summary>
		public const string contLtypeStn = "Continuous";
		public static string contLtypeLwr = "Continuous".ToLower();
		public static string contLtypeUpp = "Continuous".ToUpper();

		/// <summary>
		/// Returns true when the case-insensitive lookup finds a record; a lookup that fails
		/// internally returns null, so it reports false.
		/// </summary>
		public static bool existLinetype(string linetypeName)
		{
			if (getLinetype(linetypeName) != null)
				return true;
			return false;
		} //  existLinetype

		/// <summary>
		/// If GetObject throws or the object is not a linetype record, the inner catch aborts the
		/// transaction and ltr stays null.
		/// </summary>
		public static LinetypeTableRecord getLinetype(ObjectId id)
		{
			Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
			Database db = doc.Database;
			LinetypeTableRecord ltr = null;

			try
			{
				using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
				{
					try
					{
						ltr = (LinetypeTableRecord)tr.GetObject(id, OpenMode.ForRead);
						tr.Commit();
					}
					catch
					{
						tr.Abort();
					}
				}
			}
			catch (AcadException exc)
			{
				// Errors raised while starting or disposing the transaction end up here and are
				// shown in a message box instead of propagating.
				Windows.MessageBox.Show(exc.ToString() + Environment.NewLine +
							  exc.Message, "getLinetype");
			}
			catch (System.Exception exc)
			{
				Windows.MessageBox.Show(exc.ToString(), "getLinetype");
			}

			return ltr;
		}

		public static LinetypeTableRecord getLinetype(string linetypeName)
		{
			Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
			Database db = doc.Database;
			LinetypeTableRecord ltr = null;

			using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
			{
				try
				{
					// Walks every record in the table because the match is by upper-cased name, so
					// "dashed" finds "DASHED".
					foreach (ObjectId objId in (LinetypeTable)tr.GetObject(db.LinetypeTableId, OpenMode.ForRead))
					{
						ltr = (LinetypeTableRecord)tr.GetObject(objId, OpenMode.ForRead);
						if (ltr != null && ltr.Name.ToUpper() == linetypeName.ToUpper())
						{
							break;
						}
						// Cleared after each non-match so that a scan that finds nothing returns
						// null rather than the last record visited.
						ltr = null;
					}
					tr.Commit();
				}
				catch
				{
					tr.Abort();
				}
			}

			return ltr;
		}

		public static LinetypeTableRecord getLinetype(string linetypeName, bool orFind)
		{
			const string file = "acad.lin";
			LinetypeTableRecord ltr = null;

			// With orFind false this method is just the plain lookup after the empty-name
			// substitution.
			if (linetypeName == "" || linetypeName == null)
				linetypeName = contLtypeStn;

			ltr = getLinetype(linetypeName);

			// Load the linetype from the default "acad.lin" file.

			if (ltr == null & orFind)
			{
				// loadLinetype reports nothing, so success is judged by looking the name up again.
				loadLinetype(linetypeName, file);
				ltr = getLinetype(linetypeName);
			}

			// If it is still null, prompt for a file...

			if (ltr == null & orFind)
			{
				if (Windows.MessageBox.Show(string.Format("The linetype {0} could not be found in the {1} linetype file." +
							"\n\nClick OK to select a file from which to load {0} or click Cancel to substitute the linetype Continuous.",
															 linetypeName.ToUpper(), file.ToUpper()), "Error",
																										Windows.MessageBoxButtons.OKCancel,
																										Windows.MessageBoxIcon.Hand) == Windows.DialogResult.OK)
				{
					// Repeats until some record is obtained. Picking a file that lacks the name
					// and then clicking OK reopens the dialog. Cancelling the dialog, or clicking
					// Cancel on the retry prompt, switches to Continuous.
					do
					{

						OpenFileDialog dlg = new OpenFileDialog("Select AutoCAD Linetype file", null, "lin",
																						 string.Format("Load AutoCAD Linetype: {0}", linetypeName),
																						 OpenFileDialog.OpenFileDialogFlags.DoNotTransferRemoteFiles);

						if (dlg.ShowDialog() == Windows.DialogResult.OK)
						{
							if (dlg.Filename != null)
							{
								loadLinetype(linetypeName, dlg.Filename);
								ltr = getLinetype(linetypeName);
							}
							if (ltr == null)
								if (Windows.MessageBox.Show(string.Format("The linetype {0} could not be found in the {1} linetype file." +
										"\n\nClick OK to select a file from which to load {0} or click Cancel to substitute the linetype Continuous.",
																		 linetypeName.ToUpper(), dlg.Filename.ToUpper()), "Error",
																										Windows.MessageBoxButtons.OKCancel,
																										Windows.MessageBoxIcon.Hand) != Windows.DialogResult.OK)
								{
									// The caller receives the Continuous record, not the requested
									// name.
									linetypeName = contLtypeStn;
									ltr = getLinetype(linetypeName);
								}
						}
						else
						{
							linetypeName = contLtypeStn;
							ltr = getLinetype(linetypeName);

						}
					} while (ltr == null);
				}
				else
				{
					linetypeName = contLtypeStn;
					ltr = getLinetype(linetypeName);
				}
			}
			return ltr;
		} //  getLinetype

		public static LinetypeTableRecord[] getAllLinetypes()
		{
			Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
			Database db = doc.Database;

			LinetypeTableRecord[] ltrArr = new LinetypeTableRecord[0];

			using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
			{
				try
				{
					foreach (ObjectId objId in (LinetypeTable)tr.GetObject(db.LinetypeTableId, OpenMode.ForRead))
					{
						// The array grows by one element per record through
						// Common.Methods.ResizeArray, and the new record is stored in the last
						// slot.
						ltrArr = (LinetypeTableRecord[])Common.Methods.ResizeArray(ltrArr, ltrArr.Length + 1);
						ltrArr[ltrArr.Length - 1] = (LinetypeTableRecord)tr.GetObject(objId, OpenMode.ForRead);
					}
					tr.Commit();
				}
				catch
				{
					// On failure, the array holds whatever was collected before the exception.
					tr.Abort();
				}
			}
			return ltrArr;
		} //  getAllLinetypes

		/// <summary>
		/// Loads into HostApplicationServices.WorkingDatabase, while the lookups read the active
		/// document's database. Any exception, such as the name not being in the file, is
		/// swallowed, so callers check the result by looking the name up again.
		/// </summary>
		public static void loadLinetype(string linetypeName, string linetypeFile)
		{
			Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
			Editor ed = doc.Editor;
			Database db = HostApplicationServices.WorkingDatabase;

			Transaction tr = db.TransactionManager.StartTransaction();
			try
			{
				HostApplicationServices.WorkingDatabase.LoadLineTypeFile(linetypeName, linetypeFile);

				// Open the linetype table
				LinetypeTable ltt = (LinetypeTable)tr.GetObject(db.LinetypeTableId,
																				OpenMode.ForRead, false);

				ObjectId linetypeId = ObjectId.Null;
				// The table key is the upper-cased name, matching the case-insensitive comparison
				// used by getLinetype.
				if (ltt.Has(linetypeName.ToUpper()))
				{
					linetypeId = ltt[linetypeName.ToUpper()];
				}
				tr.Commit();
				return;
			}
			catch
			{
				return;
			}
			finally
			{
				// Runs on both the success and the failure path. Disposing a transaction that was
				// not committed aborts it.
				tr.Dispose();
			}
		} //  loadLinetype

		/// <summary>
		/// Follows the same steps as getLinetype(name, true) but offers the file dialog only once.
		/// If the user cancels the dialog or picks a file without the name, it returns null.
		/// Continuous is substituted only when the first prompt is declined.
		/// </summary>
		public static LinetypeTableRecord createLinetype(string linetypeName)
		{
			const string file = "acad.lin";
			LinetypeTableRecord ltr = null;

			if (linetypeName == "" || linetypeName == null)
				linetypeName = contLtypeStn;

			ltr = getLinetype(linetypeName);

			// Load the linetype from the default "acad.lin" file.

			if (ltr == null)
			{
				// Tries the standard acad.lin file before involving the user.
				loadLinetype(linetypeName, file);
				ltr = getLinetype(linetypeName);
			}

			// If it is still null, prompt for a file...

			if (ltr == null)
			{
				if (Windows.MessageBox.Show(string.Format("The linetype {0} could not be found in the {1} linetype file." +
							"\n\nClick OK to select a file from which to load {0} or click Cancel to substitute the linetype Continuous.",
															 linetypeName.ToUpper(), file.ToUpper()), "Error",
																										Windows.MessageBoxButtons.OKCancel,
																										Windows.MessageBoxIcon.Hand) == Windows.DialogResult.OK)
				{
					OpenFileDialog dlg = new OpenFileDialog("Select AutoCAD Linetype file", null, "lin",
																					 string.Format("Load AutoCAD Linetype: {0}", linetypeName),
																					 OpenFileDialog.OpenFileDialogFlags.DoNotTransferRemoteFiles);

					if (dlg.ShowDialog() == Windows.DialogResult.OK)
					{
						if (dlg.Filename != null)
						{
							loadLinetype(linetypeName, dlg.Filename);
							ltr = getLinetype(linetypeName);
						}
					}
				}
				else
				{
					linetypeName = contLtypeStn;
					ltr = getLinetype(linetypeName);
				}
			}
			return ltr;
		} //  createLinetype
	} // Linetypes
 }
