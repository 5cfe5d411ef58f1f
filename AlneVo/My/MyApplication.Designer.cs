namespace AlneVo.My
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
        [global::System.Diagnostics.DebuggerHiddenAttribute()]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [global::System.STAThreadAttribute()]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static void Main(string[] Args)
        {
            global::System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase.UseCompatibleTextRendering);
            global::AlneVo.My.MyProject.Application.Run(Args);
        }
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        public MyApplication() : 
                base(global::Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        {
            this.Startup += new global::Microsoft.VisualBasic.ApplicationServices.StartupEventHandler(this.MyApplication_Startup);
            this.UnhandledException += new global::Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventHandler(this.MyApplication_UnhandledException);
            this.IsSingleInstance = true;
            this.EnableVisualStyles = true;
            this.SaveMySettingsOnExit = true;
            this.ShutdownStyle = global::Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses;
        }
        [global::System.Diagnostics.DebuggerStepThroughAttribute()]
        protected override void OnCreateMainForm()
        {
            this.MainForm = new global::ToolpakSetup.Shared.frmSetupMain();
        }
        private void MyApplication_Startup(object sender, global::Microsoft.VisualBasic.ApplicationServices.StartupEventArgs e)
        {
            // Detect /s flag and set IsSilent before anything else
            bool checkUpdatesOnly = false;
            string[] args = global::System.Environment.GetCommandLineArgs();
            for (int i = 1; i < args.Length; i++)
            {
                string arg = args[i];
                if (arg.Equals("/s", global::System.StringComparison.OrdinalIgnoreCase))
                    ToolpakSetupHost.IsSilent = true;
                else if (arg.Equals("/checkupdates", global::System.StringComparison.OrdinalIgnoreCase))
                    checkUpdatesOnly = true;
            }

            var ctx = global::ToolpakSetup.Shared.ToolpakSetupContext.CreateSelrilia();

            global::Velopack.VelopackApp.Build()
                .OnFirstRun(v => global::ToolpakSetup.Shared.ToolpakSetupRunner.OnVelopackInstall(ctx, v))
                .OnRestarted(v => global::ToolpakSetup.Shared.ToolpakSetupRunner.OnVelopackInstall(ctx, v))
                .OnBeforeUninstallFastCallback(v => global::ToolpakSetup.Shared.ToolpakSetupRunner.OnUninstall(ctx, v))
                .Run();

            // Quick update-check mode (launched with /checkupdates)
            if (checkUpdatesOnly)
            {
                global::ToolpakSetup.Shared.ToolpakSetupRunner.RunUpdateCheckOnly(ctx, ref ToolpakSetupHost.IsSilent);
                return;
            }

            global::ToolpakSetup.Shared.ToolpakSetupRunner.Run(ctx, ref ToolpakSetupHost.IsSilent);
        }
        private void MyApplication_UnhandledException(object sender, global::Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs e)
        {
            global::System.Windows.Forms.MessageBox.Show(e.Exception.ToString(), "AlneVo", global::System.Windows.Forms.MessageBoxButtons.OK, global::System.Windows.Forms.MessageBoxIcon.Hand);
        }
    }
}
