using System;
using System.Diagnostics;
using System.IO;
using Microsoft.Win32;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// Runs AlneVo.exe as its users do (mono AlneVo.exe with its switches) against an AutoCAD
    /// profile made in the registry.
    /// </summary>
    public class Part009_AlneVoTests : IDisposable
    {
        const string ReleaseKey = @"Software\Autodesk\AutoCAD\R99.9";
        const string GeneralKey = ReleaseKey + @"\ACAD-9999:409\Profiles\Part009\General";
        static readonly string Bin = Path.GetDirectoryName(typeof(Part009_AlneVoTests).Assembly.Location);
        static readonly string Shortcut = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "Fix Selrilia Toolpak Paths.lnk");
        static readonly string Log = Path.Combine(Path.GetTempPath(), "Configura Library Platform", "VelopackLog.txt");

        // Holds this process's X connection open, so that Xvfb does not reset (and refuse
        // AlneVo's connection) when one run of AlneVo has closed the last other connection.
        public Part009_AlneVoTests() => new System.Windows.Forms.Control().Dispose();

        public void Dispose() => Registry.CurrentUser.DeleteSubKeyTree(ReleaseKey, false);

        static void SetSupportPaths(string value)
        {
            using (var general = Registry.CurrentUser.CreateSubKey(GeneralKey))
                general.SetValue("ACAD", value);
        }

        static string GetSupportPaths()
        {
            using (var general = Registry.CurrentUser.OpenSubKey(GeneralKey))
                return (string)general.GetValue("ACAD");
        }

        /// <summary>Runs AlneVo.exe; returns its exit code and what it logged meanwhile.</summary>
        static (int ExitCode, string Logged) RunAlneVo(string arguments)
        {
            var before = File.Exists(Log) ? File.ReadAllText(Log).Length : 0;
            using (var process = Process.Start(new ProcessStartInfo("mono", $"\"{Path.Combine(Bin, "AlneVo.exe")}\" {arguments}") { UseShellExecute = false }))
            {
                Assert.True(process.WaitForExit(60000), "AlneVo waited for input");
                var log = File.Exists(Log) ? File.ReadAllText(Log) : "";
                return (process.ExitCode, log.Length >= before ? log.Substring(before) : log);
            }
        }

        [Fact]
        public void SilentRun_RepairsSupportPathsWithoutWindow()
        {
            SetSupportPaths(@"C:\Acad\support;C:\Program Files (x86)\LanleVel\Selrilia Toolpak\Support;" + Bin + "/Support");

            Assert.Equal(0, RunAlneVo("/s").ExitCode);
            var repaired = GetSupportPaths();
            Assert.Equal(@"C:\Acad\support;" + Bin + "/Support;" + Bin, repaired);
            Assert.True(File.Exists(Shortcut));

            // A second run finds nothing to repair.
            Assert.Equal(0, RunAlneVo("/s").ExitCode);
            Assert.Equal(repaired, GetSupportPaths());
        }

        [Fact]
        public void CheckUpdates_WithoutFeedOrInstall_ReportsNoUpdate()
        {
            var squirrelUrl = Path.Combine(Bin, "SquirrelURL");
            Assert.False(File.Exists(squirrelUrl));
            var run = RunAlneVo("/checkupdates");
            Assert.Equal(0, run.ExitCode);
            Assert.Contains("Skipping update check because SquirrelURL file is missing.", run.Logged);

            // With a local feed folder Velopack loads and finds this copy not installed by it.
            File.WriteAllText(squirrelUrl, Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "Part009Feed")).FullName);
            try { run = RunAlneVo("/checkupdates"); }
            finally { File.Delete(squirrelUrl); }
            Assert.Equal(0, run.ExitCode);
            Assert.Contains("Skipping update check because app is not installed.", run.Logged);
        }

        [Fact]
        public void UninstallHook_RemovesSupportPathsAndShortcut()
        {
            SetSupportPaths(@"C:\Acad\support;" + Bin + ";" + Bin + "/Support");
            File.WriteAllText(Shortcut, "");

            Assert.Equal(0, RunAlneVo("--veloapp-uninstall 1.0.0").ExitCode);
            Assert.Equal(@"C:\Acad\support", GetSupportPaths());
            Assert.False(File.Exists(Shortcut));
        }
    }
}
