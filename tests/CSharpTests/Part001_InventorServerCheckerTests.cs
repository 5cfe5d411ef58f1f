/*
 * Runs the InventorServerChecker's private static Main through reflection with the console
 * captured, and checks its exit code and printed text in year mode (-y), file mode (-f), with no
 * arguments, with a year that has no server and with a file that cannot be read. The file-mode
 * test first makes and saves an assembly through LoadInventorServer from the bin folder, so the
 * checker has a real file to open and export beside.
 */
using System;
using System.IO;
using System.Reflection;
using Autodesk.InventorInterop.SDK;
using Inventor;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 001 InventorServerChecker: Program.Main run as the console runs it, against the Inventor
    /// stand-in that the engine manager (libgalvelin.so) reports as installed in bin/.
    /// </summary>
    public class Part001_InventorServerCheckerTests
    {
        /// <summary>
        /// The test domain's base directory, which holds the program and its libraries; output
        /// compares it with any trailing slash trimmed.
        /// </summary>
        static readonly string BinFolder = AppDomain.CurrentDomain.BaseDirectory;

        /// <summary>Runs the checker's Main with the arguments; returns its exit code and what it printed.</summary>
        static int RunChecker(out string output, params string[] args)
        {
            // Main is found by name as a non-public static method and invoked with the argument
            // array wrapped in an object array, since its one parameter is a string array.
            MethodInfo main = Assembly.Load("InventorServerChecker").GetType("InventorServerChecker.Program")
                .GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic);
            TextWriter console = Console.Out;
            var writer = new StringWriter();
            Console.SetOut(writer);
            // Console.Out is restored and the captured text is taken in finally, so output is set
            // and the console is back even when Main throws.
            try
            {
                return (int)main.Invoke(null, new object[] { args });
            }
            finally
            {
                Console.SetOut(console);
                output = writer.ToString();
            }
        }

        [Fact]
        public void YearCreatesSavesAndExportsPartAssemblyAndDrawing()
        {
            Assert.Equal(0, RunChecker(out string output, "-y", "-r", "2026"));
            Assert.Contains("Installed at " + Path.GetFullPath(BinFolder).TrimEnd('/'), output);
            // Occurrences are counted by splitting on the phrase: three matches give four pieces,
            // hence the minus one.
            Assert.Equal(3, output.Split(new[] { "environment OK" }, StringSplitOptions.None).Length - 1);
            Assert.Equal(2, output.Split(new[] { "RFA file created" }, StringSplitOptions.None).Length - 1);
            Assert.Contains("RVT file created", output);
            Assert.Contains(".idw", output);
            Assert.EndsWith("Tests passed" + Environment.NewLine, output);
        }

        [Fact]
        public void SavedFileOpensAndExportsBesideIt()
        {
            string folder = Path.Combine(Path.GetTempPath(), "isc-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            try
            {
                string iam = Path.Combine(folder, "Frame.iam");
                // The assembly is created and saved to the temporary folder before the checker
                // runs on it.
                InventorServerObject server = InventorUtilities.LoadInventorServer("test", BinFolder, LangEnum.ENU);
                server.Documents.Add(DocumentTypeEnum.kAssemblyDocumentObject).SaveAs(iam, false);

                // File mode writes its exports beside the input, so Frame.rfa and Frame.rvt must
                // appear in the same folder.
                Assert.Equal(0, RunChecker(out string output, "-f", "-r", iam));
                Assert.Contains("was last saved with", output);
                Assert.True(File.Exists(Path.Combine(folder, "Frame.rfa")));
                Assert.True(File.Exists(Path.Combine(folder, "Frame.rvt")));
            }
            finally
            {
                Directory.Delete(folder, true);
            }
        }

        [Fact]
        public void NoArgumentsPrintUsage()
        {
            // With no arguments Main returns -1 after printing the usage lines for both modes.
            Assert.Equal(-1, RunChecker(out string output));
            Assert.Contains("InventorServerChecker.exe -y", output);
            Assert.Contains("InventorServerChecker.exe -f", output);
        }

        [Fact]
        public void YearWithoutAnInstalledServerReportsNoServer()
        {
            // An uninstalled year 2019 makes Main return the year negated, -2019.
            Assert.Equal(-2019, RunChecker(out string output, "-y", "2019"));
            Assert.Contains("Inventor Server 2019 is not installed correctly", output);
        }

        [Fact]
        public void FileThatTheEngineManagerCannotReadReportsNoServer()
        {
            // A random name in the temporary folder, never created, so the file cannot be read and
            // Main returns -2.
            string missing = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".ipt");
            Assert.Equal(-2, RunChecker(out string output, "-f", missing));
            Assert.Contains("Inventor Server is not installed correctly", output);
        }
    }
}
