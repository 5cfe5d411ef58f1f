using System;
using System.Windows.Forms;

namespace PBCAD.v8
{
	/// <summary>
	/// Opens a panel builder for the WELVOVO and TALVELIO commands. The builder reads its project
	/// settings (project path and name, 3DSym and SIF paths, catalog code) from the INI named after it.
	/// It is shown modally, but goes on without the dialog while its print preview is open, so the
	/// single-instance flag is cleared only once the builder reports itself closed.
	/// </summary>
	internal static class PanelBuilder
	{
		internal static bool StartApp(int pmCode, string iniFileName, string title)
		{
			cDeclare.iniFileName = iniFileName;
			cDeclare.sTITLE = title;
			string version = typeof(PanelBuilder).Assembly.GetName().Version.ToString();
			Func<bool> panelClosed;
			if (iniFileName == "WELVOVO")
			{
				WELVOVO.v8.cPBTLE builder = new WELVOVO.v8.cPBTLE();
				builder.LaunchPanelBuilder(false, version);
				panelClosed = () => builder.PanelClosed;
			}
			else
			{
				TALVELIO.v8.cPBTDI builder = new TALVELIO.v8.cPBTDI();
				builder.LaunchPanelBuilder(false, version);
				panelClosed = () => builder.PanelClosed;
			}
			if (panelClosed())
				cDeclare.InstanceIsRuning = false;
			else
			{
				Timer watch = new Timer { Interval = 500 };
				watch.Tick += (s, e) =>
				{
					if (!panelClosed()) return;
					watch.Dispose();
					cDeclare.InstanceIsRuning = false;
				};
				watch.Start();
			}
			return true;
		}
	}
}
