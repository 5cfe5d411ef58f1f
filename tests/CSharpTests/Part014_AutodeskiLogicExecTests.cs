/*
 * Compiles and runs VB rules through AppDomExec in the current AppDomain, using a Host that
 * records what the engine reports: error text, per-line error entries and whether the rule
 * finished. Rule builds a class implementing IRuleInterface whose steps append to the RuleLog
 * AppDomain slot, so Run can read back the call order as a string. Other tests write helper .vb
 * files and a Roslyn-built dll into temp folders set as the add-in path, run iLogicHost.exe as a
 * separate process, and check the partial-rule packager and temp-file deletion. The engine and the
 * tests share the AppDomain slots RuleLog, ErrorLine, ScannedNames and the dll count.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Autodesk.iLogic.Exec;
using Autodesk.iLogic.Interfaces;
using Microsoft.CodeAnalysis;
using Microsoft.CodeAnalysis.VisualBasic;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// The rule engine's compile and run, as a host drives it: the host wraps the rule's lines (header
    /// comments such as 'ddReference and 'ddVbFile first) in a class; they start on the fourth line.
    /// </summary>
    public class Part014_AutodeskiLogicExecTests
    {
        /// <summary>
        /// The same object serves as the rules host and as its own error list, so errors and
        /// entries end up in one place for the asserts.
        /// </summary>
        class Host : IRulesHost, IErrorList
        {
            public bool ShowErrors = true;
            public string Errors;
            public readonly List<string> Entries = new List<string>();
            public string Source = "";
            public bool Finished;
            public bool ShowCompilerErrors => ShowErrors;
            public string CompileErrorDialogTitle(string codeName) => "Errors in " + codeName;
            public IErrorList GetErrorList() => this;
            public int GetUserLineNum(int compiledLineNum) => compiledLineNum - 3;
            /// <summary>
            /// Keeps the error text only; warnings and the title are dropped.
            /// </summary>
            public void SetCompilerMessages(string errors, string warnings, string title) => Errors = errors;
            public void FinishRuleExecution() => Finished = true;
            /// <summary>
            /// Only an external source is remembered by name. Any other source type resets it to
            /// empty, so entries from the rule itself start with "|".
            /// </summary>
            public void SetSource(RuleSourceType sourceType, string sourceName) => Source = sourceType == RuleSourceType.EXTERNAL_SOURCE ? sourceName : "";
            /// <summary>
            /// Records source, line and error number, for example Broken.vb|3|BC30451. Column,
            /// warning flag and message are not kept.
            /// </summary>
            public void AddErrorMessage(int lineNum, int column, bool isWarning, string errorNumber, string message) =>
                Entries.Add(Source + "|" + lineNum + "|" + errorNumber);
        }

        /// <summary>
        /// The header and main body become Main's lines, and extra is added as members before End
        /// Class. Each interface method logs its step name. In Log, "&amp;" turns an unset RuleLog
        /// slot into an empty string.
        /// </summary>
        static string Rule(string header, string mainBody, string extra = "") =>
            "Public Class R\nImplements IRuleInterface\nSub Main() Implements IRuleInterface.Main\n" + header + mainBody + "\nEnd Sub\n" +
            "Sub SetHost(h As IRulesHost) Implements IRuleInterface.SetHost\nLog(\"SetHost\")\nEnd Sub\n" +
            "Sub RuleParametersInit() Implements IRuleInterface.RuleParametersInit\nLog(\"Init\")\nEnd Sub\n" +
            "Sub RuleParametersOutput() Implements IRuleInterface.RuleParametersOutput\nLog(\"Output\")\nEnd Sub\n" +
            "Shared Sub Log(s As String)\nAppDomain.CurrentDomain.SetData(\"RuleLog\", AppDomain.CurrentDomain.GetData(\"RuleLog\") & s & \",\")\nEnd Sub\n" +
            extra + "End Class\n";

        /// <summary>
        /// The unsafe check is off unless asked for. The tests expect an assembly name back on
        /// success and an empty string when compiling fails.
        /// </summary>
        static string Compile(Host host, string code, bool checkUnsafe = false) =>
            new AppDomExec { HostInterface = host }.CompileCodeInOtherDomain(AppDomain.CurrentDomain, "Rule0", code, checkUnsafe);

        static string Run(Host host, string code)
        {
            // The log is cleared first, so only this run's steps appear.
            AppDomain.CurrentDomain.SetData("RuleLog", "");
            string assemblyName = Compile(host, code);
            new AppDomExec { HostInterface = host }.ExecCodeInOtherDomain(AppDomain.CurrentDomain, assemblyName);
            return (string)AppDomain.CurrentDomain.GetData("RuleLog");
        }

        static string NewFolder()
        {
            // The GUID keeps folders from different tests and runs apart; nothing here deletes
            // them.
            string folder = Path.Combine(Path.GetTempPath(), "Part014_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            return folder;
        }

        [Fact]
        public void CompiledRuleRunsItsStepsInOrderAndTheSameSourcesAreCompiledOnce()
        {
            var host = new Host();
            string code = Rule("", "Log(\"Main \" & Math.Max(2, 3))");
            // The steps run in interface order around Main, where Math.Max(2, 3) gives 3.
            Assert.Equal("SetHost,Init,Main 3,Output,", Run(host, code));
            Assert.True(host.Finished);
            Assert.Null(host.Errors);

            int count = (int)AppDomain.CurrentDomain.GetData(OurDomainManager.DllCountPropertyName);
            string first = Compile(host, code);
            // Two compiles of identical code return the same assembly name.
            Assert.Equal(first, Compile(host, code));
            // The counter read before those two compiles ends exactly two higher.
            Assert.Equal(count + 2, (int)AppDomain.CurrentDomain.GetData(OurDomainManager.DllCountPropertyName));
            Assert.NotEqual(first, Compile(host, Rule("", "Log(\"Other\")")));
        }

        [Fact]
        public void CompileErrorsReportTheRuleLine()
        {
            var host = new Host();
            Assert.Equal("", Compile(host, Rule("", "Dim a As Integer = 1\nDim b As Integer = a +")));
            Assert.Contains("Error on line 2 :", host.Errors);
            Assert.StartsWith("Errors in Rule0", host.Errors);
            Assert.Contains("|2|BC30201", host.Entries);
            // The ErrorLine slot holds the same user line.
            Assert.Equal(2, (int)AppDomain.CurrentDomain.GetData("ErrorLine"));

            var silentHost = new Host { ShowErrors = false };
            var ex = Assert.Throws<FormatException>(() => Compile(silentHost, Rule("", "Dim c = Undeclared")));
            Assert.Contains("Error on line 1 :", ex.Message);
        }

        [Fact]
        public void ExternalSourceFilesCompileInAndTheirErrorsNameTheFile()
        {
            string folder = NewFolder();
            var manager = new OurDomainManager("test");
            // The add-in path is where 'ddVbFile names are found. It is set back to the temp path
            // at the end, outside any finally.
            manager.GetOrCreateOtherDomain(folder);
            manager.SetAddinPath(folder);
            File.WriteAllText(Path.Combine(folder, "Helper.vb"), "Public Module Helper\nFunction Twice(x As Integer) As Integer\nReturn 2 * x\nEnd Function\nEnd Module\n");
            var host = new Host();
            // Helper.vb compiles in with the rule, and Twice(21) gives 42.
            Assert.Equal("SetHost,Init,Main 42,Output,", Run(host, Rule("'ddVbFile \"Helper.vb\"\n", "Log(\"Main \" & Twice(21))")));

            File.WriteAllText(Path.Combine(folder, "Broken.vb"), "Public Module Broken\nSub S()\nDim x = Nope\nEnd Sub\nEnd Module\n");
            Assert.Equal("", Compile(host, Rule("'ddVbFile \"Broken.vb\"\n", "Log(\"x\")")));
            Assert.Contains("Broken.vb|3|BC30451", host.Entries);

            // Cleared so the single entry below belongs to the missing file.
            host.Entries.Clear();
            Assert.Equal("", Compile(host, Rule("'ddVbFile \"Missing.vb\"\n", "Log(\"x\")")));
            Assert.Contains("Missing.vb", host.Errors);
            Assert.EndsWith("|1|I2000", host.Entries.Single());
            manager.SetAddinPath(Path.GetTempPath());
        }

        /// <summary>Runs examples/iLogicHost on the named rules among the files written to a new folder; returns what it printed.</summary>
        internal static string RunExample(string[] rules, params (string Name, string Text)[] files)
        {
            string folder = NewFolder();
            foreach (var file in files)
                File.WriteAllText(Path.Combine(folder, file.Name), file.Text);
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "iLogicHost.exe");
            // Rule names are passed as arguments. The new folder is the working folder, so the
            // rules' files are found by bare name.
            var start = new System.Diagnostics.ProcessStartInfo("mono", "\"" + exe + "\" " + string.Join(" ", rules)) { UseShellExecute = false, RedirectStandardOutput = true, WorkingDirectory = folder };
            using (var host = System.Diagnostics.Process.Start(start))
            {
                // The output is read to the end before waiting, so a full pipe cannot block the
                // child.
                string output = host.StandardOutput.ReadToEnd();
                host.WaitForExit();
                return output;
            }
        }

        [Fact]
        public void ExampleHostNamesEachRulesOwnSourceInItsErrors()
        {
            string output = RunExample(new[] { "UsesHelper.vb", "Own.vb" },
                ("BrokenHelpers.vb", "Public Module BrokenHelpers\nSub S()\nDim x = Nope\nEnd Sub\nEnd Module\n"),
                ("UsesHelper.vb", "AddVbFile \"BrokenHelpers.vb\"\nS()\n"),
                ("Own.vb", "Dim a As Integer = 1\nDim b = Undeclared\n"));

            // The included file's error is reported under its own name, while Own.vb's error is
            // reported without a file name.
            Assert.Contains("\n  BrokenHelpers.vb: line 3, column ", output);
            Assert.Matches("\n  line 2, column \\d+: BC30451 'Undeclared'", output);
        }

        [Fact]
        public void ReferencedDllsAreFoundInTheRuleFolderAndScannedForFieldNames()
        {
            string folder = NewFolder();
            string dll = Path.Combine(folder, "Part014Lib.dll");
            // Settings has a public field, a public property and a private field; Other has an
            // unrelated public field.
            var lib = VisualBasicCompilation.Create("Part014Lib",
                new[] { VisualBasicSyntaxTree.ParseText("Public Class Settings\nPublic Width As Double = 7\nPublic Property Depth As Double\nPrivate Height As Double\nEnd Class\nPublic Class Other\nPublic Name As String\nEnd Class") },
                new[] { MetadataReference.CreateFromFile(typeof(object).Assembly.Location) },
                new VisualBasicCompilationOptions(OutputKind.DynamicallyLinkedLibrary));
            Assert.True(lib.Emit(dll).Success);
            var manager = new OurDomainManager("test");
            manager.GetOrCreateOtherDomain(folder);
            manager.SetAddinPath(folder);

            var host = new Host();
            // A bare 'ddReference name finds Part014Lib.dll in the add-in folder, and Width's
            // initial value of 7 is logged.
            Assert.Equal("SetHost,Init,Main 7,Output,", Run(host, Rule("'ddReference \"Part014Lib\"\n", "Log(\"Main \" & New Settings().Width)")));

            // A missing reference fails the compile, and the errors name it.
            Assert.Equal("", Compile(host, Rule("'ddReference \"NotThere.dll\"\n", "Log(\"x\")")));
            Assert.Contains("NotThere.dll", host.Errors);

            var scan = new AssemblyWithClassInfo { FileName = dll };
            // Height is listed as a valid name but is private in Settings.
            scan.SetValidNames(new List<NameWithReadOnlySetting> { new NameWithReadOnlySetting("Width", false), new NameWithReadOnlySetting("Depth", true), new NameWithReadOnlySetting("Height", false) });
            scan.ScanDll();
            // The scan leaves its result in the ScannedNames slot.
            var classes = (List<ClassWithFieldNames>)AppDomain.CurrentDomain.GetData("ScannedNames");
            var settings = Assert.Single(classes);
            Assert.Equal("Settings", settings.ClassName);
            // Only Settings matches, listing Width and Depth; private Height and Other's Name are
            // not included. Descending order puts Width before Depth.
            Assert.Equal(new[] { "Width", "Depth" }, settings.FieldNames.Select(n => n.Name).OrderByDescending(n => n));
            manager.SetAddinPath(Path.GetTempPath());
        }

        [Fact]
        public void TwoPartRulePacksUnpacksAndCompilesAsOne()
        {
            // part1 adds Extra to class R as a partial class, and part2 is the full rule whose
            // Main calls it.
            string part1 = "Partial Public Class R\nSub Extra()\nLog(\"Extra\")\nEnd Sub\nEnd Class\n";
            string part2 = Rule("", "Extra()");
            string combined = PartialRulePackager.CombineStrings(part1, part2);
            Assert.True(PartialRulePackager.IsCombinedString(combined));
            Assert.False(PartialRulePackager.IsCombinedString(part2));
            Assert.Equal(new[] { part1, part2 }, PartialRulePackager.SeparateStrings(combined));
            // An empty string separates into two nulls.
            Assert.Equal(new string[] { null, null }, PartialRulePackager.SeparateStrings(""));
            // The combined string compiles as one class, so Main's call to Extra runs.
            Assert.Equal("SetHost,Init,Extra,Output,", Run(new Host(), combined));
        }

        [Fact]
        public void UnsafeMembersAreRefusedWhenTheCheckIsOn()
        {
            // The DeleteFile call is late bound and never runs, because o is not Nothing. With the
            // check on, the compile is refused and the errors name
            // Inventor.FileManager.DeleteFile; with it off, compiling succeeds.
            string code = Rule("", "Dim o As Object = New System.Text.StringBuilder()\nIf o Is Nothing Then o.DeleteFile(\"x\")");
            var host = new Host();
            Assert.Equal("", Compile(host, code, true));
            Assert.Contains("Inventor.FileManager.DeleteFile", host.Errors);
            Assert.NotEqual("", Compile(new Host(), code, false));
        }

        [Fact]
        public void TempFilesAreDeletedTogether()
        {
            string file = Path.GetTempFileName();
            TempFiles.Add(file);
            // An empty path is added as well, and DeleteAll must still delete the real file.
            TempFiles.Add("");
            TempFiles.DeleteAll();
            Assert.False(File.Exists(file));
        }
    }
}
