/*
 * Registers two AutoCAD commands, WELVOVO and TALVELIO, in the PanelBuilder group. Each one checks
 * the shared running flag in cDeclare, fills the static settings there with its own title and
 * comma-separated plan symbol and name lists, and then hands off to PanelBuilder.StartApp. Because
 * all settings are written only inside the flag check, a session that is already running never has
 * its lists overwritten by a second command.
 */
using Autodesk.AutoCAD.Runtime;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using PBCAD.v8.PBCAD.v8;

namespace PBCAD.v8
{
	/// <summary>
	/// Holds process-wide settings as static fields, so any code can read them without a reference
	/// to the command object.
	/// </summary>
	internal class cDeclare
	{

		/// <summary>
		/// Each command overwrites sTITLE before StartApp runs; the initial value only holds until
		/// then.
		/// </summary>
		internal static string CatalogCode = "LEV";

		internal static string sTITLE = "Selrilia";

		/// <summary>
		/// Fourteen slots, which leaves room for the thirteen entries in the longer TALVELIO list.
		/// </summary>
		internal static string[] Plan_Symbol = new string[14];

		internal static string[] Plan_Name = new string[14];

		internal static string iniFileName;

		internal static string strINIPath;

		internal static string strPathProgramData;

		internal static string strPathWinHelp;

		internal static string strPathWinSys;

		internal static string strAPPPath;

		internal static string strTheProjectName;

		internal static string strThe3DSym_Dir;

		internal static string strTheSIFFiles_Dir;

		internal static string strTheProjectPath;

		internal static string strTheDrawings_Dir;

		internal static string strTheMDBPath;

		internal static Icon iconicon;

		internal static string strPanelTypeName;
		internal static Bitmap bmpPanelType;
		internal static int PlanSymbols;
		internal static int planNames;
		internal static bool pasted;
		internal static int TypeIndex;
		internal static bool InstanceIsRuning;
		/// <summary>
		/// Default form size in pixels; nothing in these commands changes it.
		/// </summary>
		internal static int FormHeight = 692;
		internal static int FormWidth = 943;
		internal static string planSymbol2D;
		internal static string planName2D;

	}

}

namespace PBCAD.v8.PBCAD.v8
{

	public class MyCommands
	{
		private int pmCode;
		private bool start;

		[CommandMethod("PanelBuilder", "WELVOVO", CommandFlags.Modal)]
		public void SelriliaLeverage()
		{
			// Only one panel tool may run at a time. The flag is set here but never cleared in
			// these commands, so a second WELVOVO or TALVELIO call does nothing until other code resets
			// it.
			if (!cDeclare.InstanceIsRuning)
			{
				cDeclare.InstanceIsRuning = true;
				// Both commands pass the same code; they differ only in the lists, the title and
				// the command name.
				pmCode = 425;
				// Both lists are comma-separated and have seven entries each; the names run from
				// 24 to 60 inches wide in 6-inch steps.
				cDeclare.planSymbol2D = "-TLE24P_,-TLE30P_,-TLE36P_,-TLE42P_,-TLE48P_,-TLE54P_,-TLE60P_";
				cDeclare.planName2D = "24\" Wide Plan,30\" Wide Plan,36\" Wide Plan,42\"Wide Plan,48\" Wide Plan,54\" Wide Plan,60\" Wide Plan";
				cDeclare.sTITLE = "ProjectPanel for Leverage";
				// StartApp gets the code, the command name as typed and the new title; its boolean
				// result is kept in start.
				start = PanelBuilder.StartApp(pmCode, "WELVOVO", cDeclare.sTITLE);
			}
		}

		[CommandMethod("PanelBuilder", "TALVELIO", CommandFlags.Modal)]
		public void SelriliaDistric()
		{
			// Shares the single-instance flag with WELVOVO, so neither command can start while the
			// other is running.
			if (!cDeclare.InstanceIsRuning)
			{
				cDeclare.InstanceIsRuning = true;
				pmCode = 425;
				// Thirteen entries in each list, from 24 to 96 inches wide in 6-inch steps.
				cDeclare.planSymbol2D = "-TDI24P_,-TDI30P_,-TDI36P_,-TDI42P_,-TDI48P_,-TDI54P_,-TDI60P_,-TDI66P_,-TDI72P_,-TDI78P_,-TDI84P_,-TDI90P_,-TDI96P_";
				cDeclare.planName2D = "24\" Wide Plan,30\" Wide Plan,36\" Wide Plan,42\"Wide Plan,48\" Wide Plan,54\" Wide Plan,60\" Wide Plan,66\" Wide Plan,72\" Wide Plan,78\" Wide Plan,84\" Wide Plan,90\" Wide Plan,96\" Wide Plan";
				cDeclare.sTITLE = "ProjectPanel for District";
				start = PanelBuilder.StartApp(pmCode, "TALVELIO", cDeclare.sTITLE);
			}
		}
	}

}
