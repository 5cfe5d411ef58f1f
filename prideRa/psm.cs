/*
 * Converts a drawing file named by the user into a DXF file placed beside it. The dwg is read into
 * a side database that never opens as a document.
 */
using aCommon;
using Common;
using psCommon;

using System;
using System.IO;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;



namespace prideRa
{
	public class psm
	{
		/// <summary>
		/// dwgConverter - A simple function to convert dwg to dxf files
		/// </summary>
		[CommandMethod("psmdxf")]
		public static void psmDxfMethod()
		{
			Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
			Editor ed = doc.Editor;
			PromptStringOptions pstr = new PromptStringOptions("Enter dwg path and filename: ");
			pstr.AllowSpaces = true;

			PromptResult pstrResult = ed.GetString(pstr);
			// A cancelled prompt and a path that fails Valid.dwg both lead to the same alert.
			if (pstrResult.Status == PromptStatus.OK && Valid.dwg(pstrResult.StringResult))
			{
				FileInfo fileInfoInput = new FileInfo(pstrResult.StringResult);
				string inputFileName = fileInfoInput.FullName;
				// The output name swaps the extension text, so "plan.dwg" becomes "plan.dxf" in
				// the same folder.
				string outputFileName = inputFileName.Replace(fileInfoInput.Extension, ".dxf");

				// An existing DXF is deleted first so the export writes a new file.
				if (File.Exists(outputFileName))
					File.Delete(outputFileName);

				if (!File.Exists(outputFileName))
				{
					using (Database database = new Database(false, true))
					{
						database.ReadDwgFile(inputFileName, FileOpenMode.OpenForReadAndAllShare, false, null);
						// DxfOut writes with 8 decimal places of precision in the newest DXF
						// version.
						database.DxfOut(outputFileName, 8, DwgVersion.Newest);
						database.Dispose();
					}
				}
			}
			else
			{
				aCommon.Methods.alert("The dwg path and filename entered are not valid.");
			}
		}
	}
}
