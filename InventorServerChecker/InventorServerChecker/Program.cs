/*
 * Console tool that checks whether an Inventor server engine can be located, loaded and used,
 * exiting with 0 on success and a negative code otherwise. Run parses the arguments and picks one
 * of two paths. By year, it locates the engine via GalveLin, loads the server, then creates, saves
 * and deletes a part, an assembly and a drawing. By file, it finds the engine the file needs and
 * opens the file. The -r option adds .rfa exports, and .rvt exports for assemblies, to either
 * path. Report prints colored progress, and TempFile keeps scratch files only for the length of
 * each test.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using Autodesk.InventorInterop.SDK;
using Inventor;
using GalveLin;
using InventorServerChecker.Properties;

namespace InventorServerChecker
{
    internal static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            Console.WriteLine(Resources.InventorServerChecker);
            int returnValue = Run(args);
            // Waits for a key only under a debugger, so the output can be read before the process
            // ends. Normal runs exit at once.
            if (Debugger.IsAttached)
            {
                Report.Info(Resources.PressAnyKeyToEnd);
                Console.ReadKey();
            }
            return returnValue;
        }

        /// <summary>
        /// Exit codes: -1 for bad or incomplete arguments, -2 when no server loads for a file, -3
        /// when the file test fails, minus the year (e.g. -2024) for any year-mode failure, and 0
        /// on success.
        /// </summary>
        private static int Run(IReadOnlyList<string> args)
        {
            if (!ProcessArgs(args, out int year, out bool testRce, out string inventorFile))
            {
                Console.WriteLine(Resources.Usage);
                Console.WriteLine(Resources.InventorCheckerExeYYear);
                Console.WriteLine(Resources.InventorCheckerExeFInventorFileName);
                return -1;
            }

            // Year mode wins when a nonzero year was parsed. A parsed year of 0 falls through to
            // the file check and, with no file, to -1.
            if (year != 0)
                return TestInventorServer(year, testRce);

            if (!String.IsNullOrWhiteSpace(inventorFile))
                return TestInventorServer(inventorFile, testRce);

            return -1;
        }

        private static int TestInventorServer(string inventorFile, bool testRce)
        {
            InventorServerObject server = CreateInventorServer(inventorFile);
            if (server == null)
            {
                Report.Error(Resources.InventorServerIsNotInstalledCorrectly);
                return -2;
            }

            Report.Success(Resources.InventorServer0HasBeenCreated, server.SoftwareVersion.DisplayName);
            if (!TryOpenInventorFile(server, inventorFile, testRce))
            {
                Report.Error(Resources.TestsFailed);
                return -3;
            }

            Report.Success(Resources.TestsPassed);
            return 0;
        }

        private static int TestInventorServer(int year, bool testRce)
        {
            InventorServerObject server = CreateInventorServer(year);
            if (server == null)
            {
                Report.Error(Resources.InventorServer0IsNotInstalledCorrectly, year);
                return -year;
            }

            Report.Info(server.SoftwareVersion.DisplayName);
            if (!TryCreateInventorDocument(server, testRce))
            {
                return -year;
            }

            Report.Success(Resources.TestsPassed);
            return 0;
        }

        /// <summary>
        /// Opens the file and, with testRce, writes the exports next to it: C:\m\a.iam yields
        /// C:\m\a.rfa and C:\m\a.rvt. Parts get only the .rfa, assemblies get both, and other
        /// document types get none. Any exception, from opening or from exporting, is reported with
        /// its HResult and makes the result false.
        /// </summary>
        private static bool TryOpenInventorFile(InventorServerObject server, string inventorFile, bool testRce)
        {
            var success = true;
            try
            {
                _Document doc = server.Documents.Open(inventorFile);
                Report.Info(Resources.File0WasLastTimeSavedWith1, inventorFile, doc.SoftwareVersionSaved.DisplayName);

                if (testRce)
                {
                    string rfa = Path.ChangeExtension(inventorFile, ".rfa");
                    string rvt = Path.ChangeExtension(inventorFile, ".rvt");
                    switch (doc)
                    {
                        case PartDocument partDoc:
                            Report.Info(Resources.Creating0, rfa);
                            CreateRfaFile(partDoc, rfa);
                            Report.Info(Resources.RfaFileCreated);
                            break;
                        case AssemblyDocument assemblyDoc:
                            Report.Info(Resources.Creating0, rfa);
                            CreateRfaFile(assemblyDoc, rfa);
                            Report.Info(Resources.RfaFileCreated);

                            Report.Info(Resources.Creating0, rvt);
                            CreateRvtFile(assemblyDoc, rvt);
                            Report.Info(Resources.RvtFileCreated);
                            break;
                    }
                }
            }
            catch (Exception e)
            {
                Report.Error(Resources.ExceptionOpeningDocument01, e.HResult, e.Message);
                success = false;
            }

            return success;
        }

        /// <summary>
        /// Any file already at the path is deleted first, so after a successful export the file
        /// there comes from this run.
        /// </summary>
        private static void CreateRfaFile(AssemblyDocument assemblyDoc, string rfa)
        {
            if (File.Exists(rfa))
            {
                File.Delete(rfa);
            }

            BIMComponent bim = assemblyDoc.ComponentDefinition.BIMComponent;
            bim.ExportBuildingComponent(rfa);
        }

        /// <summary>
        /// Same steps as the assembly overload, reading the BIM component from the part's component
        /// definition.
        /// </summary>
        private static void CreateRfaFile(PartDocument partDoc, string rfa)
        {
            if (File.Exists(rfa))
            {
                File.Delete(rfa);
            }

            BIMComponent bim = partDoc.ComponentDefinition.BIMComponent;
            bim.ExportBuildingComponent(rfa);
        }

        /// <summary>
        /// Location and FileName come from splitting the path, e.g. C:\t\x.rvt gives C:\t and
        /// x.rvt. The definition is added to RevitExports only after every setting is in place.
        /// </summary>
        private static void CreateRvtFile(AssemblyDocument assemblyDoc, string rvt)
        {
            if (File.Exists(rvt))
            {
                File.Delete(rvt);
            }

            RevitExportDefinition export = assemblyDoc.ComponentDefinition.RevitExports.CreateDefinition();
            export.Location = Path.GetDirectoryName(rvt);
            export.FileName = Path.GetFileName(rvt);
            export.Structure = RevitExportStructureTypeEnum.kAllInOneElementStructure;
            export.EnableUpdating = false;
            assemblyDoc.ComponentDefinition.RevitExports.Add(export);
        }

        /// <summary>
        /// Tests part, assembly and drawing in that order. docType is updated before each stage, so
        /// an exception names the stage that failed, and the first failure skips the later stages.
        /// A failed as cast yields null, and the exception that follows is caught and reported the
        /// same way.
        /// </summary>
        private static bool TryCreateInventorDocument(InventorServerObject server, bool testRce)
        {
            var success = true;
            var docType = string.Empty;

            try
            {
                docType = Resources.Part;
                Report.Info(Resources.CreatingEnvironment0, docType);
                var partDoc = server.Documents.Add(DocumentTypeEnum.kPartDocumentObject) as PartDocument;
                TestPartDocument(partDoc, testRce);
                Report.Info(Resources.EnvironmentOk0, docType);
                Report.Info(string.Empty);

                docType = Resources.Assembly;
                Report.Info(Resources.CreatingEnvironment0, docType);
                var assemblyDoc = server.Documents.Add(DocumentTypeEnum.kAssemblyDocumentObject) as AssemblyDocument;
                TestAssemblyDocument(assemblyDoc, testRce);
                Report.Info(Resources.EnvironmentOk0, docType);
                Report.Info(string.Empty);

                docType = Resources.Drawing;
                Report.Info(Resources.CreatingEnvironment0, docType);
                var drawingDoc = server.Documents.Add(DocumentTypeEnum.kDrawingDocumentObject) as DrawingDocument;
                TestDrawingDocument(drawingDoc);
                Report.Info(Resources.EnvironmentOk0, docType);
            }
            catch (Exception e)
            {
                Report.Error(Resources.ExceptionCreatingDocument01, docType, e.Message);
                success = false;
            }

            return success;
        }

        /// <summary>
        /// The temp file is deleted when the using block ends, whether SaveAs succeeded or threw.
        /// </summary>
        private static void TestDrawingDocument(DrawingDocument drawingDoc)
        {
            using (var tempFile = new TempFile("idw"))
            {
                Report.Info(Resources.Saving0, tempFile.Name);
                drawingDoc.SaveAs(tempFile.Name, false);
                Report.Info(Resources.FileCreated);
            }
        }

        /// <summary>
        /// The .rfa export uses its own temp file, which is deleted before the .ipt one because its
        /// using block is nested inside.
        /// </summary>
        private static void TestPartDocument(PartDocument partDoc, bool testRce)
        {
            using (var tempFile = new TempFile("ipt"))
            {
                Report.Info(Resources.Saving0, tempFile.Name);
                partDoc.SaveAs(tempFile.Name, false);
                if (testRce)
                {
                    Report.Info(Resources.TestingRce);
                    using (var tempRfa = new TempFile("rfa"))
                    {
                        Report.Info(Resources.Creating0, tempRfa.Name);
                        CreateRfaFile(partDoc, tempRfa.Name);
                        Report.Info(Resources.RfaFileCreated);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern as the part test, with an .rvt export after the .rfa one. Each export gets
        /// its own temp file.
        /// </summary>
        private static void TestAssemblyDocument(AssemblyDocument assemblyDoc, bool testRce)
        {
            using (var tempFile = new TempFile("iam"))
            {
                Report.Info(Resources.Saving0, tempFile.Name);
                assemblyDoc.SaveAs(tempFile.Name, false);
                if (testRce)
                {
                    Report.Info(Resources.TestingRce);
                    using (var tempRfa = new TempFile("rfa"))
                    {
                        Report.Info(Resources.Creating0, tempRfa.Name);
                        CreateRfaFile(assemblyDoc, tempRfa.Name);
                        Report.Info(Resources.RfaFileCreated);
                    }

                    using (var tempRvt = new TempFile("rvt"))
                    {
                        Report.Info(Resources.Creating0, tempRvt.Name);
                        CreateRvtFile(assemblyDoc, tempRvt.Name);
                        Report.Info(Resources.RvtFileCreated);
                    }
                }
            }
        }

        /// <summary>
        /// Returns null, after reporting, when the engine lookup throws or finds no install folder.
        /// Otherwise the server is loaded from the folder found.
        /// </summary>
        private static InventorServerObject CreateInventorServer(int year)
        {
            var path = string.Empty;
            try
            {
                path = GetInstallFolder(year);
            }
            catch (Exception e)
            {
                Report.Error(Resources.ExceptionHiveSDK0, e.Message);
                return null;
            }

            // No install folder means no engine: there is no server to load.
            if (path == null) return null;
            return InventorUtilities.LoadInventorServer(
                "Autodesk Inventor iTestBridge",
                path,
                LangEnum.ENU);
        }

        /// <summary>
        /// Same as the year overload, except the engine is chosen for the given file.
        /// </summary>
        private static InventorServerObject CreateInventorServer(string fileName)
        {
            var path = string.Empty;
            try
            {
                path = GetInstallFolder(fileName);
            }
            catch (Exception e)
            {
                Report.Error(Resources.ExceptionHiveSDK0, e.Message);
                return null;
            }

            // No install folder means no engine: there is no server to load.
            if (path == null) return null;
            return InventorUtilities.LoadInventorServer(
                "Autodesk Inventor iTestBridge",
                path,
                LangEnum.ENU);
        }

        /// <summary>
        /// Years above 1996 become the major version passed to ConstructRequiredEngine by
        /// subtracting 1996, e.g. 2024 gives 28. Smaller values such as 28 are used unchanged, so
        /// either form is accepted.
        /// </summary>
        private static string GetInstallFolder(int year)
        {
            if (year > 1996) year -= 1996;

            // Both using blocks release their native handles on exit, the engine before the
            // manager, including on the early null return.
            using (var em = Wrapper.GetEngineManager("InventorServerChecker", "2026", "en-US"))
            using (var engine = em.ConstructRequiredEngine(eEngineType.InventorServer, (uint)year))
            {
                // Any status other than Installed means there is no folder to load from, so null
                // is returned after reporting.
                if (eEngineStatus.Installed != engine.QueryStatus())
                {
                    Report.Error(Resources.HiveEngineIsNotInstalled);
                    return null;
                }

                var loc = engine.QueryLocation();
                Report.Info(Resources.InstalledAt0, loc);
                return loc;
            }
        }

        private static string GetInstallFolder(string fileName)
        {
            // The native lookup picks the engine from the file itself rather than from a year.
            using (var em = Wrapper.GetEngineManager("InventorServerChecker", "2026", "en-US"))
            using (var engine = em.QueryRequiredEngine(fileName))
            {
                if (eEngineStatus.Installed != engine.QueryStatus())
                {
                    Report.Error(Resources.CannotDetermineInventorServerLocationToOpen0, fileName);
                    return null;
                }

                var loc = engine.QueryLocation();
                Console.WriteLine(Resources.File0WillBeOpenedWithInventorServerInstalledAt1, fileName, loc);
                return loc;
            }
        }

        /// <summary>
        /// Accepted forms are -y [-r] YEAR and -f [-r] FILE, with / in place of - and the switch in
        /// any letter case, so two or three arguments. Example: /Y -r 2024 sets testRce and year
        /// 2024, while -y 2024 x ignores the third argument. With -r, the value is read from the
        /// third argument, which is null when only two are given, so TryParse fails.
        /// </summary>
        private static bool ProcessArgs(IReadOnlyList<string> args, out int year, out bool testRce, out string inventorFile)
        {
            year = 0;
            testRce = false;
            inventorFile = null;

            if (args.Count < 2 || args.Count > 3) return false;
            var switchValue = args[0].ToLower();
            var arg1 = args[1];
            var arg2 = args.Count == 3 ? args[2] : null;

            switch (switchValue)
            {
                case "-y":
                case "/y":
                    testRce = IsSlashR(arg1);
                    return !testRce ? int.TryParse(arg1, out year) : int.TryParse(arg2, out year);
                case "-f":
                case "/f":
                    testRce = IsSlashR(arg1);
                    // With -f -r and no third argument, inventorFile is null but true is still
                    // returned. Run then finds neither a year nor a file and returns -1.
                    inventorFile = !testRce ? arg1 : arg2;
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// True for -r or /r in any letter case.
        /// </summary>
        private static bool IsSlashR(string arg)
        {
            return string.Equals(arg, "-r", StringComparison.InvariantCultureIgnoreCase) ||
                   string.Equals(arg, "/r", StringComparison.OrdinalIgnoreCase);
        }
        
        /// <summary>
        /// Names a unique file in the temp folder and deletes it on Dispose, if something created
        /// it.
        /// </summary>
        private class TempFile : IDisposable
        {
            private string _fileName;
            public TempFile(string extension)
            {
                // Guid format N gives 32 hex digits without dashes, followed here by the given
                // extension.
                _fileName = Path.Combine(Path.GetTempPath(), $"{Guid.NewGuid():N}.{extension}");
            }

            public string Name => _fileName;

            private bool Exists => !String.IsNullOrWhiteSpace(_fileName) && File.Exists(_fileName);

            public void Dispose()
            {
                if (Exists)
                {
                    File.Delete(_fileName);
                    // Clearing the name makes a second Dispose do nothing.
                    _fileName = null;
                }
            }
        }
    }
}
