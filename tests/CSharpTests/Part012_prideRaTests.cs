/*
 * Drives the plug-in's commands through AcadHost's scripted host and checks the text dump each run
 * returns. Each test builds a script of command names, prompt answers and "dlg:" dialog answers,
 * sends it through Run or RunOn, and uses Inserts to pick out the INSERT lines of one block. The
 * constructor points XDG_CONFIG_HOME and CONFIGURA_BLOCK_FOLDER at a fresh temp home and at the
 * sample folder, installs TEK.xml and loads the plug-in. Dispose puts both variables back, deletes
 * the home and makes the palette read its catalogs again. The access flags, the palette's reader
 * control and the loaded flag are static and shared by every test, so each Run sets the flags
 * again.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Timer = System.Windows.Forms.Timer;
using EnterpriseManagerControl.v8;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 012_prideRa's catalog, insertion, symbol editing and conversion commands, run in the AutoCAD
    /// stand-in's host from a script over a sample catalog (TEK / TST / NSAMF1FP) and its symbol
    /// blocks (Part012_prideRa). The tests start behind the sign-in by setting the access flags.
    /// </summary>
    public class Part012_prideRaTests : IDisposable
    {
        /// <summary>
        /// Every host run loads this plug-in assembly, and RunInHostProcess finds acadhost.exe
        /// beside its location.
        /// </summary>
        internal static readonly Assembly plugin = typeof(prideRa.Commands).Assembly;
        /// <summary>
        /// The sample folder beside the test assembly, which holds TEK.xml and block files such as
        /// NSAMF1FP-3D.dxf.
        /// </summary>
        internal static readonly string data = Path.Combine(Path.GetDirectoryName(typeof(Part012_prideRaTests).Assembly.Location), "Part012_prideRa");
        /// <summary>
        /// Static, so the empty-script load in LoadPlugin happens once per process, however many
        /// test instances xUnit creates.
        /// </summary>
        static bool loaded;
        /// <summary>
        /// A GUID-named folder per test instance, used as the config home and for the drawings,
        /// plans and take-off files the tests write.
        /// </summary>
        internal readonly string home = Path.Combine(Path.GetTempPath(), "pr-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// The value before the test, restored in Dispose; when the variable was unset this is
        /// null, and setting null removes the variable again.
        /// </summary>
        readonly string oldConfig = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME");
        readonly string oldBlocks = Environment.GetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER");

        /// <summary>
        /// The drawing is passed on as given, and is null when the caller names none.
        /// </summary>
        static string HostRun(string[] script, string drawing = null) => AcadHost.Host.Run(new[] { plugin }, script, drawing);

        public Part012_prideRaTests()
        {
            // The config home is switched to this test's folder before the catalog folder below is
            // created and copied into.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home);
            // The block folder becomes the same sample folder that TEK.xml is copied from.
            Environment.SetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER", data);
            Directory.CreateDirectory(CatalogReaderControl.CatalogsFolder);
            // File.Copy without overwrite throws if a TEK.xml is already in the catalogs folder.
            File.Copy(Path.Combine(data, "TEK.xml"), Path.Combine(CatalogReaderControl.CatalogsFolder, "TEK.xml"));
            // the installed roaming folder, which the zxf reader checks for (and ends the program without)
            Directory.CreateDirectory(psCommon.Methods.roamingFolder);
            // Runs after the environment and the catalog are in place, so both the palette's
            // reread and the first load see the sample catalog.
            LoadPlugin();
        }

        /// <summary>A catalog palette made before reads the catalogs again; the plug-in is loaded once.</summary>
        internal static void LoadPlugin()
        {
            // The null-conditional skips the reread until a palette has been made. After that, it
            // reads the catalogs again from the folder set up for the current test.
            prideRa.CatalogPaletteControl.catalogReaderControl1?.GetServerInformation();
            if (!loaded)
            {
                // loads the plug-in: both start classes run, and the sign-in refuses
                HostRun(new string[0]);
                Thread.Sleep(300);
                loaded = true;
            }
        }

        /// <summary>
        /// Undoes the constructor's changes in reverse. The shared palette is told to reread once
        /// this test's home is gone.
        /// </summary>
        public void Dispose()
        {
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig);
            Environment.SetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER", oldBlocks);
            // The recursive delete also removes every file the test wrote into its home.
            if (Directory.Exists(home))
                Directory.Delete(home, true);
            // Rereads after the delete, so the shared palette no longer lists catalogs from the
            // removed folder when the next test starts.
            prideRa.CatalogPaletteControl.catalogReaderControl1?.GetServerInformation();
        }

        /// <summary>Runs the script behind the sign-in, in 2D placement, with the catalog palette made.</summary>
        internal static string Run(params string[] script) => RunOn(null, script);

        /// <summary>Runs the script on the given drawing.</summary>
        internal static string RunOn(string drawing, params string[] script)
        {
            // Both flags are static and a test may have cleared them, so they are set again before
            // every run.
            psCommon.Methods.isValidAccessCode = true;
            prideRa.MyPlugin.isAuthorized = true;
            // Every script is prefixed with psPreferences, 2D and CatInit. For example, Run("OUT")
            // sends psPreferences, 2D, CatInit, OUT.
            return HostRun(new[] { "psPreferences", "2D", "CatInit" }.Concat(script).ToArray(), drawing);
        }

        /// <summary>The test part (TEK NSAMF1FP of catalog TST) placed at 10,10 with PN.</summary>
        internal static readonly string[] placed = PN("NSAMF1FP", "10,10", "0");

        /// <summary>PN's answers that place the part of catalog TEK TST at the point and angle.</summary>
        internal static string[] PN(string part, string point, string angle) => new[] { "PN", "dlg:txtEnterprise=TEK", "dlg:txtCatalog=TST", "dlg:txtPartNumber=" + part, "dlg:click btnPlace", point, angle };

        /// <summary>
        /// Keeps the output lines that start with two spaces and INSERT and name this block. The
        /// space after the name stops NSAMF1FP-2D from also matching a longer name such as
        /// NSAMF1FP-2DX.
        /// </summary>
        internal static string[] Inserts(string output, string block) => output.Split('\n').Where(l => l.StartsWith("  INSERT") && l.Contains("block=" + block + " ")).ToArray();

        /// <summary>Answers the message boxes that come up, in order, by the text of their buttons.</summary>
        internal static string WithMessageBoxAnswers(string[] answers, params string[] script)
        {
            // Answers are used front to back. An answer that matches no button on the open box
            // stays at the head and holds back the ones after it.
            var queue = new Queue<string>(answers);
            // A WinForms timer ticks through the message loop, and a modal box runs its own
            // message loop. The handler can therefore click buttons while Run is still inside a
            // command.
            using (var timer = new Timer { Interval = 30 })
            {
                timer.Tick += (s, e) =>
                {
                    // Takes the last visible modal form whose type is named MessageBoxForm, so a
                    // box opened over another box is answered first.
                    Form box = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible && f.GetType().Name == "MessageBoxForm");
                    // Searches nested controls and drops ampersands before comparing, so a button
                    // text of &Yes matches Yes. No button is chosen when no box is open or no
                    // answers are left.
                    Button button = box == null || queue.Count == 0 ? null : Buttons(box).FirstOrDefault(b => b.Text.Replace("&", "") == queue.Peek());
                    if (button == null) return;
                    // The answer is removed before the click, so a later tick cannot give the same
                    // answer to the next box.
                    queue.Dequeue();
                    button.PerformClick();
                };
                timer.Start();
                // Returns inside the using, so the timer is stopped and disposed when the script
                // ends. Any answers still queued are dropped.
                return Run(script);
            }
        }

        /// <summary>Saves a new drawing of this test's, whose model space the given code fills; returns its path.</summary>
        string SaveDrawing(string name, Action<Autodesk.AutoCAD.DatabaseServices.Transaction, Autodesk.AutoCAD.DatabaseServices.BlockTableRecord> fill)
        {
            string dwg = Path.Combine(home, name);
            // Database(true, true) builds a default empty drawing with no document attached.
            using (var db = new Autodesk.AutoCAD.DatabaseServices.Database(true, true))
            {
                using (var tr = db.TransactionManager.StartTransaction())
                {
                    // Model space is opened for write so fill can append entities. Fill also gets
                    // the transaction, so it can open other tables, as the block table is opened
                    // in the replace test.
                    fill(tr, (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(Autodesk.AutoCAD.DatabaseServices.SymbolUtilityServices.GetBlockModelSpaceId(db), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite));
                    // Committed before SaveAs so the filled entities are in the saved file.
                    tr.Commit();
                }
                db.SaveAs(dwg, Autodesk.AutoCAD.DatabaseServices.DwgVersion.Current);
            }
            return dwg;
        }

        /// <summary>
        /// Depth-first: a control's own buttons come first, then the buttons inside each child, so
        /// buttons nested in panels are found too.
        /// </summary>
        static IEnumerable<Button> Buttons(Control c) => c.Controls.OfType<Button>().Concat(c.Controls.Cast<Control>().SelectMany(Buttons));

        [Fact]
        public void StartClassesRunAndTheSignInGatesTheCatalogCommands()
        {
            // MyPlugin's Initialize ran through the start class and asked the sign-in
            Assert.NotNull(prideRa.MyPlugin.login);
            // The flags are cleared and HostRun is called directly, because Run would set them
            // again.
            psCommon.Methods.isValidAccessCode = false;
            prideRa.MyPlugin.isAuthorized = false;
            // Neither command may run here. There must be no re-option message and no zxf dialog,
            // and the flag must still be unset afterwards.
            string output = HostRun(new[] { "PSREOPT", "L", "ZXFLOAD" });
            Assert.DoesNotContain("re-option", output);
            Assert.DoesNotContain("zxfPnForm", output);
            Assert.False(psCommon.Methods.isValidAccessCode);
        }

        [Fact]
        public void OutPlacesTheCatalogPartWithItsAttributes()
        {
            string output = Run("OUT");
            // OUT places exactly one symbol, at the origin with rotation 270, carrying its catalog
            // attributes. It also adds the PS-2D layer next to layer 0.
            string insert = Assert.Single(Inserts(output, "NSAMF1FP-2D"));
            Assert.Contains("at=(0,0,0) rot=270", insert);
            Assert.Contains("PARTNUMB=\"NSAMF1FP\" PSEC=\"TEK\" PSMC=\"TST\" PSQT=\"1\"", insert);
            Assert.Contains("LAYERS: 0 PS-2D", output);
            // psAcCommon reads the placed project symbol back from its block reference
            var id = Assert.Single(psAcCommon.Selection.ssGetAllPsInserts().Cast<Autodesk.AutoCAD.DatabaseServices.ObjectId>());
            psAcCommon.psSymbol ps = psAcCommon.getPsSymbolMethods.getPsSymbol(id);
            // Joins block name, part number, enterprise, catalog and position, so one Equal checks
            // all five.
            Assert.Equal("NSAMF1FP-2D|NSAMF1FP|TEK|TST|(0,0,0)", string.Join("|", ps.blockName, ps.partNumber, ps.enterpriseCode, ps.catalogCode, ps.position));
        }

        [Theory]
        [InlineData(new object[] { new string[0] })]
        // a cancelled conversion leaves the palette placing
        [InlineData(new object[] { new[] { "2DTO3D", "", "3DTO2D", "" } })]
        public void PsPlaceShowsThePaletteWhosePartIsPlacedOnDoubleClick(string[] before)
        {
            // The active document, whose CommandEnded event fires after each command of the
            // script, including those in before.
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            bool shown = false;
            Autodesk.AutoCAD.ApplicationServices.CommandEventHandler pick = (s, e) =>
            {
                // Reacts only when PSPLACE ends; commands run earlier in before are ignored.
                if (e.GlobalCommandName != "PSPLACE") return;
                // the user double-clicks the part in the palette's list
                ListBox list = prideRa.CatalogPaletteControl.catalogReaderControl1.Controls.OfType<ListBox>().Single();
                // Read before the pick, to record whether PSPLACE left the palette's list visible.
                shown = list.Visible;
                // FindIndex gives -1 when no entry names the part, and setting SelectedIndex to -1
                // clears the selection.
                list.SelectedIndex = list.Items.Cast<object>().ToList().FindIndex(i => i.ToString().Contains("NSAMF1FP"));
                // OnDoubleClick is protected, so it is invoked by reflection to raise the same
                // handlers as a real double click.
                typeof(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(list, new object[] { EventArgs.Empty });
            };
            doc.CommandEnded += pick;
            string output;
            // The finally removes the handler even if the run throws, so later tests on the shared
            // document do not trigger it. The point 20,20 and angle 0 answer the placement that
            // follows the double click.
            try { output = Run(AcadTools.Script(before, new[] { "PSPLACE", "20,20", "0" })); }
            finally { doc.CommandEnded -= pick; }
            Assert.True(shown);
            // PSPLACE keeps the 2D/3D layers in step with the view; that handler is taken off again for the other tests
            var handlers = ((Delegate)doc.GetType().GetField("ViewChanged", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(doc)).GetInvocationList().Where(d => d.Method.Name == "dwg_viewchanged").ToArray();
            // Exactly one handler of that name must be attached, which also shows PSPLACE did not
            // add it twice. It is then removed through the public event.
            Assert.Single(handlers);
            doc.GetType().GetEvent("ViewChanged").RemoveEventHandler(doc, handlers[0]);
            // The part chosen in the palette is placed at the answered point, 20,20.
            Assert.Contains("at=(20,20,0)", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
        }

        [Fact]
        public void MfgListsTheInstalledCatalogsInTheCatalogManager()
        {
            var listed = new List<string>();
            // The callback given to WithLeftForm fills listed from the form's single ListBox. The
            // dump must also show the Catalog Manager dialog.
            Assert.Contains("[dialog Form \"Catalog Manager\"]", AcadTools.WithLeftForm(f => f.Text == "Catalog Manager",
                f => listed.AddRange(f.Controls.OfType<ListBox>().Single().Items.Cast<object>().Select(i => i.ToString())), () => Run("mfg", "dlg:wait")));
            // An entry for the sample catalog starts with TEK and contains ": TST".
            Assert.Contains(listed, l => l.StartsWith("TEK") && l.Contains(": TST"));
        }

        [Fact]
        public void DeleteDxfsEmptiesTheTempFolderOfDxfFiles()
        {
            // in a host of its own, whose temp folder is this test's
            Directory.CreateDirectory(home);
            // One dxf and one other file: only the dxf may be deleted.
            File.WriteAllText(Path.Combine(home, "a.dxf"), "");
            File.WriteAllText(Path.Combine(home, "keep.txt"), "");
            // Under mono the temp path follows TMPDIR, so the separate host's temp folder is this
            // test's home.
            Assert.Contains("** Complete **", RunInHostProcess(env => env["TMPDIR"] = home, "deleteDxfs"));
            Assert.Equal(new[] { "keep.txt" }, Directory.GetFiles(home).Select(Path.GetFileName).ToArray());
        }

        /// <summary>Runs the script in a host of its own with the plug-in, in the environment as changed by the given code; returns its output.</summary>
        internal static string RunInHostProcess(Action<System.Collections.Specialized.StringDictionary> environment, params string[] script)
        {
            // acadhost.exe is looked for in the plug-in's folder.
            string bin = Path.GetDirectoryName(plugin.Location);
            // The host runs under mono with the plug-in's path as its argument. Stdin and stdout
            // are redirected so the script can be fed line by line and the dump read back.
            var start = new System.Diagnostics.ProcessStartInfo("mono", $"\"{Path.Combine(bin, "acadhost.exe")}\" \"{plugin.Location}\"") { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true };
            // EnvironmentVariables starts as a copy of this process's environment. The caller's
            // edits therefore reach only the child process.
            environment(start.EnvironmentVariables);
            using (var host = System.Diagnostics.Process.Start(start))
            {
                foreach (string line in script)
                    host.StandardInput.WriteLine(line);
                // Closing stdin marks the end of the script.
                host.StandardInput.Close();
                // The output is read to the end before waiting, so a full output pipe cannot stall
                // the host while this process waits for it.
                string output = host.StandardOutput.ReadToEnd();
                // Fails the test if the host has not exited within 60 seconds.
                Assert.True(host.WaitForExit(60000));
                return output;
            }
        }

        [Fact]
        public void PpnPlacesASymbolByItsTypedNameAndAngle()
        {
            // placed puts one symbol at 10,10. PPN then types the block name, answers No, and
            // places a second one at 50,50 turned 90 degrees, so two inserts are expected.
            string output = Run(AcadTools.Script(placed, new[] { "PPN", "NSAMF1FP-2D", "No", "50,50", "90" }));
            string[] inserts = Inserts(output, "NSAMF1FP-2D");
            Assert.Equal(2, inserts.Length);
            Assert.Contains(inserts, l => l.Contains("at=(50,50,0) rot=90"));

            // wsppn places only in the workspace program, and does nothing in the others
            string[] wsppn = { "wsppn", "NSAMF1FP-2D", "No", "60,60", "0" };
            // Outside the workspace program only placed's symbol remains.
            Assert.Single(Inserts(Run(AcadTools.Script(placed, wsppn)), "NSAMF1FP-2D"));
            // PROGRAM prjwrksp switches to the workspace program before wsppn runs.
            output = Run(AcadTools.Script(placed, new[] { "PROGRAM", "prjwrksp" }, wsppn));
            Assert.Contains(Inserts(output, "NSAMF1FP-2D"), l => l.Contains("at=(60,60,0) rot=0"));
        }

        [Fact]
        public void ZxfLoadPlacesThePlannedParts()
        {
            string plan = Path.Combine(home, "plan.zxf");
            // A comment line starting with ";" and two part lines. As the asserts below check,
            // each part line's fourth, fifth and sixth fields give the position and its last field
            // gives PST1.
            File.WriteAllLines(plan, new[] { "; planned parts", "TEK,NSAMF1FP,TST,200,0,0,0,Z1", "TEK,NSAMF1FP,TST,300,0,0,0,Z2" });
            string output = Run("ZXFLOAD", "dlg:txtFileName=" + plan, "dlg:click btnOK");
            string[] inserts = Inserts(output, "NSAMF1FP-2D");
            Assert.Equal(2, inserts.Length);
            Assert.Contains(inserts, l => l.Contains("at=(200,0,0)") && l.Contains("PST1=\"Z1\""));
            Assert.Contains(inserts, l => l.Contains("at=(300,0,0)") && l.Contains("PST1=\"Z2\""));
        }

        [Fact]
        public void SifOutWritesTheTakeOffOfTheSelectedSymbols()
        {
            string sif = Path.Combine(home, "takeoff.sif");
            // PSREOPT first gives the last symbol the option \GRY, so the take-off has an option
            // line. SifOut then selects the last object, ends the selection with an empty answer,
            // and names the file in its save dialog.
            string output = Run(AcadTools.Script(placed, new[] { "PSREOPT", "L", "\\GRY", "SifOut", "L", "", "dlg:txtFileName=" + sif, "dlg:click btnSave" }));
            Assert.Contains("1 parts written to", output);
            // Lines of three characters or fewer are dropped before comparing. QT=1, at four
            // characters, is kept.
            Assert.Equal(new[] { "PN=NSAMF1FP", "MC=TST", "QT=1", "ON=GRY" }, File.ReadAllLines(sif).Where(l => l.Length > 3).ToArray());
        }

        [Fact]
        public void PsReoptWritesTheNewOptionCodes()
        {
            string output = Run(AcadTools.Script(placed, new[] { "PSREOPT", "L", "\\BLK" }));
            // The last symbol's options are replaced, reported in the output, and stored in its
            // PSON attribute.
            Assert.Contains("NSAMF1FP re-optioned: \\BLK", output);
            Assert.Contains("PSON=\"\\BLK\"", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
        }

        [Fact]
        public void SymbolsAreTaggedMovedAndCopied()
        {
            // tagBySelection sets tag 1 to A1, CHANGEZ lifts the last symbol to z 12, and
            // psrotcopy copies it to 100,0 at 45 degrees.
            string output = Run(AcadTools.Script(placed, new[] { "tagBySelection", "1", "A1", "L", "", "CHANGEZ", "L", "12", "psrotcopy", "L", "100,0", "45", "" }));
            string[] inserts = Inserts(output, "NSAMF1FP-2D");
            Assert.Equal(2, inserts.Length);
            // The original has moved up to z 12 with rotation 0, and the copy at z 0 carries the
            // same tag.
            Assert.Contains(inserts, l => l.Contains("at=(10,10,12) rot=0") && l.Contains("PST1=\"A1\""));
            Assert.Contains(inserts, l => l.Contains("at=(100,0,0) rot=45") && l.Contains("PST1=\"A1\""));

            // This run's dump has a single symbol, moved to 30,30 and turned 90 degrees.
            output = Run(AcadTools.Script(placed, new[] { "psmoverot", "L", "30,30", "90" }));
            Assert.Contains("at=(30,30,0) rot=90", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
        }

        [Fact]
        public void SymbolsConvertTo3DAndBackTo2D()
        {
            // each time "Make a copy?" No and "Continue?" Yes: the selection is converted in place
            string output = WithMessageBoxAnswers(new[] { "No", "Yes", "No", "Yes" }, AcadTools.Script(placed, new[] { "2DTO3D", "L", "", "dlg:wait", "dlg:wait", "3DTO2D", "L", "", "dlg:wait", "dlg:wait" }));
            // Both directions ran, and each shows its progress text in the output.
            Assert.Contains("Converting to 3D", output);
            Assert.Contains("Converting to 2D", output);
            // the 3D symbol came from the catalog's 3D block, and the 2D symbol is back in its place
            Assert.Contains("BLOCK NSAMF1FP-3D-3 (", output);
            // The 3D block's definition is still listed, but no reference to it is left after
            // converting back.
            Assert.Empty(Inserts(output, "NSAMF1FP-3D-3"));
            string insert = Assert.Single(Inserts(output, "NSAMF1FP-2D"));
            Assert.Contains("at=(10,10,0)", insert);
            Assert.Contains("PARTNUMB=\"NSAMF1FP\" PSEC=\"TEK\" PSMC=\"TST\"", insert);
        }

        [Fact]
        public void PnPlacesThePartChosenInItsDialog()
        {
            // The PN helper's dialog answers place one symbol of the chosen part with its catalog
            // attributes.
            string output = Run(PN("NSAMF1FP", "40,40", "0"));
            Assert.Contains("PARTNUMB=\"NSAMF1FP\" PSEC=\"TEK\" PSMC=\"TST\"", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
        }

        [Fact]
        public void OemPnDialogFindsThePartInAllActiveManufacturers()
        {
            // The active-enterprises file is saved and restored in finally. When it did not exist
            // before (old is null), the file is deleted instead.
            string ini = psCommon.Methods.psSymbolsActivePathFilename, old = File.Exists(ini) ? File.ReadAllText(ini) : null;
            // Only TEK is active while the dialog runs.
            File.WriteAllText(ini, "[Active Enterprises]\r\n1=TEK-Tek\r\nNumEntries=1\r\n");
            try
            {
                // An empty script still runs the preamble, setting the flags and making the
                // palette.
                Run();
                // Cleared so the asserts see only what the dialog sets.
                prideRa.insertPn.fPartNum = prideRa.insertPn.fCatalogCode = null;
                // the dialog opens on ALL ACTIVE MANUFACTURES; the part typed and placed
                var input = (Queue<string>)typeof(Autodesk.AutoCAD.ApplicationServices.Document).Assembly.GetType("Autodesk.AutoCAD.ApplicationServices.Session").GetField("Input", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
                input.Enqueue("dlg:cmboxPartNumber=NSAMF1FP");
                input.Enqueue("dlg:click btnPlace");
                // Shown modally outside a script; the two queued inputs type the part and click
                // Place.
                Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(new prideRa.oemPnForm());
                // After Place, indexActiveManuf must be -1 and the part and catalog codes must be
                // filled in for insertion.
                Assert.Equal(-1, prideRa.oemPnForm.indexActiveManuf);
                Assert.Equal("NSAMF1FP", prideRa.insertPn.fPartNum);
                Assert.Equal("TST", prideRa.insertPn.fCatalogCode);
            }
            finally { if (old == null) File.Delete(ini); else File.WriteAllText(ini, old); }
        }

        [Theory]
        [InlineData("1")]
        [InlineData("")]
        public void OptionViewAppliesTheNewRotation(string scale)
        {
            // an empty scale changes no scale, and Apply still closes and applies the rotation
            string output = Run(AcadTools.Script(placed, new[] { "optionView", "L", "dlg:cmbbxRotate=90", "dlg:txtbxScale=" + scale, "dlg:click grphbtnApply" }));
            // The scale is 1 in one case and empty in the other. Either way there is no error, the
            // rotation becomes 90 and the scale stays 1,1,1.
            Assert.DoesNotContain("error", output);
            Assert.Contains("at=(10,10,0) rot=90 scale=1,1,1", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
        }

        [Fact]
        public void OptionCopyCopiesThePickedSymbolsOptionsAndItsFiltersAreCleared()
        {
            // Turns off each of the seven filter checkboxes, for example dlg:chkBxTag1To=0.
            string[] filtersOff = new[] { "PartNumber", "CatalogCode", "Tag1", "Tag2", "Tag3", "Tag4", "Tag5" }.Select(f => "dlg:chkBx" + f + "To=0").ToArray();
            // The copy at 100,0 is the last object, so PSREOPT gives it \BLK. optionCopy then
            // picks it as the source and applies its options to the entire drawing, original
            // included.
            string output = Run(AcadTools.Script(placed, new[] { "psrotcopy", "L", "100,0", "0", "", "PSREOPT", "L", "\\BLK", "optionCopy", "100,0" }, filtersOff, new[] { "dlg:rdBtnEntireDrawing=1", "dlg:click btnApply" }));
            // the entire drawing takes the picked symbol's options
            Assert.Equal(2, Inserts(output, "NSAMF1FP-2D").Count(l => l.Contains("PSON=\"\\BLK\"")));
            // the filters left off are kept for the next time, until optionCopyClearRegistry
            using (var key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(prideRa.OptionCopy.regFolder))
                Assert.Equal(0, key.GetValue("chkBxTag1To"));
            // Removes the saved filter values; a new key read checks they are gone.
            Run("optionCopyClearRegistry");
            using (var key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(prideRa.OptionCopy.regFolder))
                Assert.Null(key.GetValue("chkBxTag1To"));
        }

        [Fact]
        public void OptionCopyWithThePartNumberFilterGoesOnlyToThePickedSymbolsPart()
        {
            // Only the part-number filter is on; every other filter is off.
            string[] filters = new[] { "dlg:chkBxPartNumberTo=1" }.Concat(new[] { "CatalogCode", "Tag1", "Tag2", "Tag3", "Tag4", "Tag5" }.Select(f => "dlg:chkBx" + f + "To=0")).ToArray();
            // A SHELF part is placed at 200,0. The symbol at 10,10 gets \BLK and is also picked as
            // optionCopy's source.
            string output = Run(AcadTools.Script(placed, PN("SHELF", "200,0", "0"), new[] { "PSREOPT", "10,10", "\\BLK", "optionCopy", "10,10" }, filters, new[] { "dlg:rdBtnEntireDrawing=1", "dlg:click btnApply" }));
            // Cleared at once, so the saved filters do not carry into other tests.
            Run("optionCopyClearRegistry");
            // with no target part picked, the filter shows the picked symbol's part number
            Assert.Contains("PSON=\"\\BLK\"", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
            // The SHELF symbol is a different part, so the part-number filter keeps it out.
            Assert.DoesNotContain("PSON=\"\\BLK\"", Assert.Single(Inserts(output, "SHELF-2D")));
        }

        [Fact]
        public void UserTextAndAttributesAreSetOnTheSymbols()
        {
            // uText fills the three user texts of the last symbol from Part Number, Catalog Code
            // and blank. psAttributeModifier sets tag 2 to B2, and SetBlkAttributes reports on the
            // last symbol.
            string output = Run(AcadTools.Script(placed, new[] { "uText", "dlg:cmbBxLabel1=Part Number", "dlg:cmbBxLabel2=Catalog Code", "dlg:cmbBxLabel3=< Blank >", "dlg:click btnOK", "L", "",
                "psAttributeModifier", "L", "dlg:txtTag2=B2", "dlg:click btnOK", "SetBlkAttributes", "L" }));
            string insert = Assert.Single(Inserts(output, "NSAMF1FP-2D"));
            // Each label is replaced by the symbol's value, and < Blank > by an empty string.
            Assert.Contains("PSUT1=\"NSAMF1FP\" PSUT2=\"TST\" PSUT3=\"\"", insert);
            Assert.Contains("PST2=\"B2\"", insert);
            Assert.Contains("Instance of block: NSAMF1FP-2D", output);
        }

        [Fact]
        public void DrawingIsUpgradedFromTheCatalogAndDowngradedTo2DSymbols()
        {
            // psUpgradeDwg on the last symbol leaves one symbol with its part number and prints
            // PM_CONVERTED.
            string output = Run(AcadTools.Script(placed, new[] { "psUpgradeDwg", "L", "" }));
            Assert.Contains("PM_CONVERTED", output);
            Assert.Contains("PARTNUMB=\"NSAMF1FP\"", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
            // the upgrade leaves the palette's part handler attached once: a placement after it inserts once
            Assert.Single(Run("testTGinsert", "30,40").Split('\n'), l => l.StartsWith("  INSERT"));

            // A separate run places the part again and downgrades the drawing.
            output = Run(AcadTools.Script(placed, new[] { "psDowngradeDwg" }));
            string insert = Assert.Single(Inserts(output, "NSAMF1FP-2D"));
            // The downgraded symbol is on PS-2D and keeps its catalog attributes.
            Assert.Contains("layer=PS-2D", insert);
            Assert.Contains("PARTNUMB=\"NSAMF1FP\" PSEC=\"TEK\" PSMC=\"TST\"", insert);
        }

        [Fact]
        public void Ps2dTo3dBuildsSolidsFromTheWallLines()
        {
            // The flags are set by hand, because this run calls AcadHost directly with dordeLin
            // loaded beside the plug-in instead of going through Run.
            psCommon.Methods.isValidAccessCode = true;
            prideRa.MyPlugin.isAuthorized = true;
            // a wall drawn by dordeLin's psDrawWall: 6 wide, 96 high, 0,0 to 240,0
            string output = AcadHost.Host.Run(new[] { plugin, typeof(dordeLin.Commands).Assembly }, new[] { "psDrawWall", "dlg:cmbbxWidth=6", "dlg:cmbbxHeight=96", "dlg:rdBtnJustifyRight=1",
                "dlg:rdBtnEndCapNone=1", "dlg:chkbxBreak=0", "dlg:click btnApply", "0,0", "240,0", "", "ps2dTo3d" });
            // one solid between the pair, as high as the wall
            Assert.Contains("extents=(0,0,0)-(240,6,96)", Assert.Single(output.Split('\n'), l => l.StartsWith("  3DSOLID")));
        }

        [Fact]
        public void ReplaceBlockReplacesTheSymbolsOfThePickedPartWithThePickedBlock()
        {
            // the replacement comes from this drawing's tab, the one used last
            Common.Methods.saveLast(prideRa.ReplaceBlock.regFolder, "lastTabUsed", "this");
            // -INSERT with name=file defines NSAMF1FP-3D from the dxf and places it at 50,50. The
            // empty answers accept the prompts' defaults, X1 is the part number, and thirteen more
            // empty answers pass the remaining prompts. replaceBlock then picks the part at 10,10
            // and the block at 50,50, and applies to all.
            string output = Run(AcadTools.Script(placed, new[] { "-INSERT", "NSAMF1FP-3D=" + Path.Combine(data, "NSAMF1FP-3D.dxf"), "50,50", "", "", "", "X1" }, Enumerable.Repeat("", 13).ToArray(), new[] { "replaceBlock", "dlg:click btnSelect", "10,10", "dlg:click btnThisSelect", "50,50", "dlg:click btnApplyAll" }));
            // the symbol of the picked part (10,10) becomes the picked block (part X1, at 50,50)
            Assert.Empty(Inserts(output, "NSAMF1FP-2D"));
            // The replacement sits where the old symbol was and carries the picked block's part
            // number.
            Assert.Contains(Inserts(output, "NSAMF1FP-3D"), l => l.Contains("at=(10,10,0)") && l.Contains("PARTNUMB=\"X1\""));
        }

        [Fact]
        public void CReplaceBlockCommandsReplaceBlocksWithoutAttributesByName()
        {
            // a drawing with blocks that carry no attributes: PLAIN at 300,0 200,0 100,0 and OTHER at 400,0
            string dwg = SaveDrawing("plain.dwg", (tr, ms) =>
            {
                // Opened for write because new definitions are added to the table.
                var bt = (Autodesk.AutoCAD.DatabaseServices.BlockTable)tr.GetObject(ms.Database.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite);
                foreach (var (name, x) in new[] { ("PLAIN", 300), ("PLAIN", 200), ("PLAIN", 100), ("OTHER", 400) })
                {
                    // Each definition is created on first use of its name, so the three PLAIN
                    // references share one definition holding a circle of radius 2.
                    if (!bt.Has(name))
                    {
                        var def = new Autodesk.AutoCAD.DatabaseServices.BlockTableRecord { Name = name };
                        bt.Add(def);
                        tr.AddNewlyCreatedDBObject(def, true);
                        var circle = new Autodesk.AutoCAD.DatabaseServices.Circle(Autodesk.AutoCAD.Geometry.Point3d.Origin, Autodesk.AutoCAD.Geometry.Vector3d.ZAxis, 2);
                        def.AppendEntity(circle);
                        tr.AddNewlyCreatedDBObject(circle, true);
                    }
                    // bt[name] gives the definition's id, whether it was created on this pass or
                    // an earlier one.
                    var br = new Autodesk.AutoCAD.DatabaseServices.BlockReference(new Autodesk.AutoCAD.Geometry.Point3d(x, 0, 0), bt[name]);
                    ms.AppendEntity(br);
                    tr.AddNewlyCreatedDBObject(br, true);
                }
            });
            // The same last-used tab as in the previous test, so the replacement again comes from
            // this drawing.
            Common.Methods.saveLast(prideRa.ReplaceBlock.regFolder, "lastTabUsed", "this");
            // cReplaceBlock: the picked part (10,10) becomes the picked block (part X1) in the selection, which keeps PLAIN at 100,0 as the block without attributes
            string output = RunOn(dwg, AcadTools.Script(placed, new[] { "-INSERT", "NSAMF1FP-3D=" + Path.Combine(data, "NSAMF1FP-3D.dxf"), "50,50", "", "", "", "X1" }, Enumerable.Repeat("", 13).ToArray(),
                new[] { "cReplaceBlock", "dlg:click btnSelect", "10,10", "dlg:click btnThisSelect", "50,50", "dlg:click btnApplySelected", "10,10", "100,0", "",
                "cReplaceBlockWithoutAttributes", "200,0", "400,0", "", "cReplaceBlockWithoutAttributesOneToMany", "400,0", "", "cReplaceBlockWithoutAttributesApplyToAll" }));
            // No PLAIN or OTHER reference is left.
            Assert.Empty(Inserts(output, "PLAIN"));
            Assert.Empty(Inserts(output, "OTHER"));
            string[] replaced = Inserts(output, "NSAMF1FP-3D");
            // All six positions must now hold NSAMF1FP-3D with part X1 at z 0: the part at 10,10,
            // the block at 50,50 and the four plain blocks.
            foreach (string at in new[] { "10,10", "50,50", "100,0", "200,0", "300,0", "400,0" })
                Assert.Contains(replaced, l => l.Contains("at=(" + at + ",0)") && l.Contains("PARTNUMB=\"X1\""));
        }

        [Fact]
        public void SolidsBecomeMeshesAndADrawingIsWrittenAsDxf()
        {
            string dwg = SaveDrawing("solid.dwg", (tr, ms) =>
            {
                var solid = new Autodesk.AutoCAD.DatabaseServices.Solid3d();
                // A single 10 by 20 by 30 box, so the conversion should report exactly 1.
                solid.CreateBox(10, 20, 30);
                ms.AppendEntity(solid);
                tr.AddNewlyCreatedDBObject(solid, true);
            });
            // psSolidToMesh selects ALL and ends with an empty answer. psmDxf is given the
            // drawing's path, and the dxf is expected beside it.
            string output = RunOn(dwg, "psSolidToMesh", "ALL", "", "psmDxf", dwg);
            Assert.Contains("1 solids converted to mesh.", output);
            // Only the text after the last model-space listing is checked, so earlier listings
            // that still show the solid do not count.
            Assert.DoesNotContain("3DSOLID", output.Substring(output.LastIndexOf("ENTITIES in *Model_Space")));
            Assert.True(File.Exists(Path.ChangeExtension(dwg, ".dxf")));
        }
    }
}
