/*
 * Drives prideRa's commands through AcadHost.Host.Run with scripted answers, then checks the
 * returned transcript, the drawing listing, the SQLite specification database, message boxes and
 * files on disk. The constructor gives each test its own temporary folder, points XDG_CONFIG_HOME
 * and the current directory at it, and writes a two-line desk symbol as DXF plus a catalog XML
 * that prices it; Dispose puts these back and deletes the folder. Run sets the static access flags
 * before every script, because the plugin's commands sit behind them. Inserts, Field, Click and
 * Pick read the output or reach private members and palette controls through reflection.
 */
using System;
using System.Collections.Generic;
using System.Data.SQLite;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using EnterpriseManagerControl.v8;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 012_prideRa's data, layout and utility commands, run in the AutoCAD stand-in's host from a
    /// script over two desk symbols (ACM / CAT1 / DESK-60, options \A\B) and a small catalog that
    /// prices them. The tests start behind the sign-in by setting the access flags.
    /// </summary>
    public class Part012_prideRaDataLayoutTests : IDisposable
    {
        /// <summary>
        /// The plugin's assembly, handed to the host on every run so that its commands are loaded.
        /// </summary>
        static readonly Assembly plugin = typeof(prideRa.Commands).Assembly;
        /// <summary>
        /// A fresh folder per test instance; the "N" format gives 32 hex digits without hyphens, so
        /// the name is a single path segment.
        /// </summary>
        readonly string home = Path.Combine(Path.GetTempPath(), "pr8-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Kept so Dispose can restore it; when the variable was unset this is null, and setting
        /// null back removes the variable again.
        /// </summary>
        readonly string oldConfig = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME");
        readonly string oldFolder = Environment.CurrentDirectory;
        /// <summary>
        /// The script that inserts the two desks; tests prepend it to their own commands through
        /// AcadTools.Script.
        /// </summary>
        internal readonly string[] desks;

        public Part012_prideRaDataLayoutTests()
        {
            // psCommon makes its settings files once, under the user's own application data: before the test's own is set
            Assert.NotNull(psCommon.Methods.companyName);
            // The home folder must exist before it becomes the current directory and the
            // configuration root.
            Directory.CreateDirectory(home);
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home);
            // Relative paths that the plugin or the host resolve, such as the catalogs folder, now
            // land inside home and are deleted with it.
            Environment.CurrentDirectory = home;
            // The tag order matters: the seven attribute answers in values are taken in this same
            // order.
            string dxf = Symbol("desk", "PARTNUMB", "PSEC", "PSMC", "PSQT", "PSON", "PSDESC", "PST1");
            // After the insertion point come the X and Y scale (the scaled test replaces these two
            // with 2) and 0, then one value per tag: DESK-60 for PARTNUMB, ACM for PSEC, CAT1 for
            // PSMC, 1 for PSQT, \A\B for PSON, Desk for PSDESC and T1 for PST1.
            string[] values = { "1", "1", "0", "DESK-60", "ACM", "CAT1", "1", "\\A\\B", "Desk", "T1" };
            // The first INSERT defines block DESK from the DXF file with NAME=file; the second
            // reuses the now-defined DESK at 100,10, so the script is 3+10+3+10 = 26 entries.
            desks = new[] { "INSERT", "DESK=" + dxf, "10,10" }.Concat(values).Concat(new[] { "INSERT", "DESK", "100,10" }).Concat(values).ToArray();
            // The catalog prices a DESK-60 at 250 with option A at 10 and B at 5, so one desk with
            // \A\B comes to 265 and the two desks to 530, the figures the EQC tests expect.
            Directory.CreateDirectory(CatalogReaderControl.CatalogsFolder);
            File.WriteAllText(Path.Combine(CatalogReaderControl.CatalogsFolder, "ACM.xml"),
                "<Manufacturer><Id>7</Id><Code>ACM</Code><Name>Acme</Name><Catalog><Code>CAT1</Code><Name>Desks</Name><Version>1</Version>" +
                "<Part><Name>DESK-60</Name><Description>Desk 60\"</Description><ListPrice>250</ListPrice>" +
                "<Option><Code>A</Code><Prompt>Top</Prompt><Description>Maple</Description><Price>10</Price></Option>" +
                "<Option><Code>B</Code><Prompt>Base</Prompt><Description>Black</Description><Price>5</Price></Option></Part></Catalog></Manufacturer>");
        }

        /// <summary>A symbol drawing in the test's folder: two lines and an attribute for each tag (its prompt is the tag,
        /// or the text after '|').</summary>
        string Symbol(string name, params string[] tags)
        {
            // DXF group codes: 0 starts an entity, 8 is its layer, 10/20 the start X/Y and 11/21
            // the end X/Y, so the two lines run from the origin to (60,0) and to (0,30); the
            // combined-block test reads these end points back.
            var lines = new List<string> { "0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "60", "21", "0", "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "0", "21", "30" };
            foreach (string tag in tags)
                lines.AddRange(new[] { "0", "ATTDEF", "8", "0", "10", "0", "20", "0", "40", "1", "1", "", "2", tag.Split('|')[0], "3", tag.Split('|').Last(), "70", "1" });
            // Only an ENTITIES section is written; the file still needs ENDSEC and EOF to close.
            lines.AddRange(new[] { "0", "ENDSEC", "0", "EOF" });
            // The file is named after the symbol, so callers get a path such as home/desk.dxf to
            // use in NAME=file answers.
            string file = Path.Combine(home, name + ".dxf");
            File.WriteAllLines(file, lines);
            return file;
        }

        public void Dispose()
        {
            // The current directory is moved out of home before home is deleted.
            Environment.CurrentDirectory = oldFolder;
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig);
            // Recursive delete removes the symbols, catalogs, saved drawings and zips the test
            // wrote.
            Directory.Delete(home, true);
            // the catalog reader forgets the test's catalogs
            prideRa.CatalogPaletteControl.catalogReaderControl1?.GetServerInformation();
        }

        /// <summary>Runs the script behind the sign-in.</summary>
        internal static string Run(params string[] script)
        {
            // Both flags are static and stay set after the run; setting them on every run keeps
            // each test independent of the order tests run in.
            psCommon.Methods.isValidAccessCode = true;
            prideRa.MyPlugin.isAuthorized = true;
            // The host loads the plugin, plays the script entries as typed answers and returns
            // everything written to the command line.
            return AcadHost.Host.Run(new[] { plugin }, script);
        }

        /// <summary>
        /// The listing of the drawing is appended after the last "LAYERS:" line; only entity lines
        /// beginning with two spaces and INSERT are kept, in model-space order, so [0] is the first
        /// desk and [1] the second.
        /// </summary>
        internal static string[] Inserts(string output) => output.Substring(output.LastIndexOf("LAYERS:")).Split('\n').Where(l => l.StartsWith("  INSERT")).ToArray();

        /// <summary>Runs the script and collects the texts of the message boxes shown meanwhile (the host closes them).</summary>
        static string RunCatchingMessages(out List<string> messages, Func<string> run)
        {
            // Texts seen so far, each kept once; read by the caller only after the watcher has
            // stopped.
            var seen = new List<string>();
            bool running = true;
            // The host closes message boxes by itself, so a background thread polls every 2 ms and
            // reads each open form's private msgbox_text field before the box goes away.
            var watcher = new System.Threading.Thread(() =>
            {
                while (running)
                {
                    try
                    {
                        // ToArray snapshots OpenForms because forms are added and removed by the
                        // UI thread while this loop walks them.
                        foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                            if (form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(form) is string text)
                                lock (seen) if (!seen.Contains(text)) seen.Add(text);
                    }
                    catch (Exception) { } // forms opened or closed meanwhile: looked at again on the next pass
                    System.Threading.Thread.Sleep(2);
                }
            });
            // The watcher starts before the script so boxes shown by its first command are not
            // missed.
            watcher.Start();
            // running is cleared and the thread joined even when run throws, so the out list is
            // always assigned and no longer written once it is returned.
            try { return run(); }
            finally { running = false; watcher.Join(); messages = seen; }
        }

        /// <summary>
        /// Reads a private instance or static field by name, used for designer-made controls such
        /// as dataGridView1 and btnSave that are not public.
        /// </summary>
        internal static T Field<T>(object o, string name) => (T)o.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static).GetValue(o);

        [Fact]
        public void EqcWritesTheSelectedSymbolsToTheSpecificationDatabaseAndShowsThem()
        {
            // CatInit opens the catalog palette; GetServerInformation then reloads the catalogs,
            // now from the folder holding the constructor's ACM.xml.
            Run("CatInit");
            prideRa.CatalogPaletteControl.catalogReaderControl1.GetServerInformation();
            string total = null;
            // The script ends with dlg:wait, leaving the DisplayFromDB dialog to the test;
            // WithLeftForm finds it by type and reads the total label while it is still open. ALL
            // selects both desks and the empty answer ends the selection.
            string output = AcadTools.WithLeftForm(f => f is prideRa.DisplayFromDB, f => total = f.Controls["lblTotalListPrice"].Text,
                () => Run(AcadTools.Script(desks, new[] { "EQC", "ALL", "", "dlg:wait" })));

            Assert.Contains("[dialog DisplayFromDB \"Specification\"]", output);
            // 2 desks × (250 list + 10 for A + 5 for B) = 530, formatted with two decimals.
            Assert.Equal("Total List Price: 530.00", total);
            // The database file lives in the system temporary folder, not in home, so Dispose does
            // not remove it.
            using (var con = new SQLiteConnection("Data Source=" + Path.Combine(Path.GetTempPath(), "SimpleDataBase.pmx")))
            {
                con.Open();
                // both desks are one row of quantity 2, with their two options
                var cmd = new SQLiteCommand("SELECT ENT_CODE, CAT_CODE, QTY, PART_NUM, TAG1, LIST_PRICE, LIST_PRICE_EXT, " +
                    "(SELECT GROUP_CONCAT(CODE) FROM PART_OPTIONS WHERE PART_ID = ITEM_DATA.ID) FROM ITEM_DATA", con);
                using (var reader = cmd.ExecuteReader())
                {
                    Assert.True(reader.Read());
                    // Both desks share part, catalog and options, so they are stored once with QTY
                    // 2: LIST_PRICE 265 is the unit price with options, LIST_PRICE_EXT 530 is 265
                    // × 2.
                    Assert.Equal("ACM|CAT1|2|DESK-60|T1|265|530|A,B", string.Join("|", Enumerable.Range(0, 8).Select(reader.GetValue)));
                    Assert.False(reader.Read());
                }
            }
        }

        [Fact]
        public void EqcStoresEveryOptionWithItsPromptDescriptionAndPrice()
        {
            Run("CatInit");
            prideRa.CatalogPaletteControl.catalogReaderControl1.GetServerInformation();
            // The dialog is only waited for and closed; this test looks at the database alone.
            AcadTools.WithLeftForm(f => f is prideRa.DisplayFromDB, f => { }, () => Run(AcadTools.Script(desks, new[] { "EQC", "ALL", "", "dlg:wait" })));
            using (var con = new SQLiteConnection("Data Source=" + Path.Combine(Path.GetTempPath(), "SimpleDataBase.pmx")))
            {
                con.Open();
                // B's price has one character, as many as its index
                var cmd = new SQLiteCommand("SELECT CODE, PROMPT, DESCRIPTION, PRICE FROM PART_OPTIONS ORDER BY CODE", con);
                var rows = new List<string>();
                using (var reader = cmd.ExecuteReader())
                    while (reader.Read())
                        rows.Add(string.Join("|", Enumerable.Range(0, 4).Select(reader.GetValue)));
                // Rows are ordered by CODE, so A comes before B; prompt, description and price
                // come from the catalog's Option entries.
                Assert.Equal(new[] { "A|Top|Maple|10", "B|Base|Black|5" }, rows);
            }
        }

        [Fact]
        public void SxdWritesTheSymbolsXDataThatGxdPrints()
        {
            // SXD at 10,10 writes extended data on the first desk and GXD at the same point prints
            // it.
            string output = Run(AcadTools.Script(desks, new[] { "SXD", "10,10", "GXD", "10,10" }));

            // GXD prints the entries by index: the application name xData, the block name twice,
            // the part number and the option string.
            Assert.Contains("\n[0] xData\n[1] DESK\n[2] DESK\n[3] DESK-60\n[4] \\A\\B\n", output);
            // The listing shows the same data as DXF group 1001 (application name) followed by
            // 1000 strings.
            Assert.Contains("(1001 xData)(1000 DESK)(1000 DESK)(1000 DESK-60)", Inserts(output)[0]);
        }

        [Fact]
        public void OptionViewKeepsTheSecondTagOfASymbolWithoutAFirstTag()
        {
            Run("CatInit");
            prideRa.CatalogPaletteControl.catalogReaderControl1.GetServerInformation();
            // Same symbol as the desk but with PST2 in place of PST1, so only the second tag is
            // present.
            string dxf = Symbol("desk2", "PARTNUMB", "PSEC", "PSMC", "PSQT", "PSON", "PSDESC", "PST2");
            // The ten answers after 10,10 follow the same layout as values, with T2 for the last
            // tag; optionView takes the last entity (L) and the dialog's Apply button is clicked.
            string output = Run("INSERT", "DESK2=" + dxf, "10,10", "1", "1", "0", "DESK-60", "ACM", "CAT1", "1", "\\A\\B", "Desk", "T2",
                "optionView", "L", "dlg:click grphbtnApply");
            // Exactly one insert exists and its PST2 attribute still holds T2 after Apply.
            Assert.Contains("PST2=\"T2\"", Assert.Single(Inserts(output)));
        }

        [Fact]
        public void DxdShowsTheXDataColumnsAndSavesThemBackOnEveryRun()
        {
            // the grid shows the table's columns; in the second run the part number of the second desk is typed over
            DataGridView grid = null;
            var seen = new List<Form>();
            // A Windows Forms timer ticks on the UI thread's message loop, so it can act on the
            // dialogs while the host runs the script.
            using (var timer = new Timer { Interval = 10 })
            {
                timer.Tick += (s, e) =>
                {
                    // both dialogs are left to the test (dlg:wait): the first is closed; in the second the part number is typed over, then saved
                    Form form = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f is prideRa.DisplayXData && f.Visible && !seen.Contains(f));
                    if (form == null) return;
                    seen.Add(form);
                    grid = Field<DataGridView>(form, "dataGridView1");
                    // The first dialog is closed without editing.
                    if (seen.Count == 1) { Field<Button>(form, "btnClose").PerformClick(); return; }
                    try
                    {
                        // Row 1 is the second desk; EndEdit commits the typed value to the bound
                        // row so the save that follows sees it.
                        grid.Rows[1].Cells["pARTNUMDataGridViewTextBoxColumn"].Value = "DESK-72";
                        ((System.Data.DataRowView)grid.Rows[1].DataBoundItem).EndEdit();
                    }
                    finally { Field<Button>(form, "btnSave").PerformClick(); }
                };
                // The timer must run before the script starts, since the script blocks at dlg:wait
                // until a dialog is closed.
                timer.Start();
                // the second run finds the table of the first
                string output = Run(AcadTools.Script(desks, new[] { "SXD", "10,10", "SXD", "100,10", "DXD", "ALL", "", "dlg:wait", "DXD", "ALL", "", "dlg:wait" }));

                // The grid's column count as shown in the second dialog.
                Assert.Equal(32, grid.Columns.Count);
                // One dialog line per DXD run.
                Assert.Equal(2, output.Split('\n').Count(l => l == "[dialog DisplayXData \"DisplayXData\"]"));
                Assert.DoesNotContain("error", output);
                string[] inserts = Inserts(output);
                // After the save the listing shows the application name XData; the first desk
                // keeps DESK-60.
                Assert.Contains("(1001 XData)(1000 DESK)(1000 DESK)(1000 DESK-60)", inserts[0]);
                // The second desk carries the part number typed into the grid.
                Assert.Contains("(1001 XData)(1000 DESK)(1000 DESK)(1000 DESK-72)", inserts[1]);
            }
        }

        [Fact]
        public void DxdWithTheSelectionCancelledClosesOnSave()
        {
            // ^C cancels DXD's selection; the dialog still opens and its Save button is clicked.
            string output = Run("DXD", "^C", "dlg:click btnSave");
            Assert.DoesNotContain("error", output);
        }

        [Fact]
        public void DispIdShowsTheHandleOfTheSelectedBlock()
        {
            // DispID picks the first desk at 10,10 and the empty answer ends the command; its
            // message box text is caught by the watcher.
            string output = RunCatchingMessages(out List<string> messages, () => Run(AcadTools.Script(desks, new[] { "DispID", "10,10", "" })));

            // The listing writes each entity's handle after '#' in hex; the message shows it in
            // decimal, so "#1F" would be shown as 31.
            string handle = System.Text.RegularExpressions.Regex.Match(Inserts(output)[0], @"#(\w+)").Groups[1].Value;
            // Convert.ToInt64 with base 16 turns the listed hex handle into the number the message
            // must contain.
            Assert.Contains("Instance ID is:" + Convert.ToInt64(handle, 16), messages);
        }

        [Fact]
        public void OverrulesAreTurnedOnAndOff()
        {
            // GOO, OOO and SOO each report grip overruling; the second GOO turns it off.
            string output = Run("GOO", "OOO", "SOO", "GOO");

            Assert.Contains("Command: GOO\n\nGrip overruling turned on.\nCommand: OOO\n\nGrip overruling turned on.\nCommand: SOO\n\nGrip overruling turned on.\nCommand: GOO\n\nGrip overruling turned off.", output);
            // The global overrule switch is off after the last GOO.
            Assert.False(Autodesk.AutoCAD.Runtime.Overrule.Overruling);
            Run("OOO", "SOO");
        }

        [Fact]
        public void UtilityCommandsAnswerOnTheCommandLineOrInAMessage()
        {
            // All utility commands run in one session; quitACAD ends it, so the final comingsoon
            // is not reached.
            string output = RunCatchingMessages(out List<string> messages, () => Run("comingsoon", "turnOnDevComments", "psCursorInfoOff", "psCursorInfoOn", "testGetDxf", "PSLOGOUT", "quitACAD", "comingsoon"));

            // turnOnDevComments stores the setting in psCommon's registry helper, where it stays
            // after the run.
            Assert.True(psCommon.registry.pmDebugMessagesValueGet());
            // Turned off again in a later run, which also resets the setting for other tests.
            Run("turnOffDevComments");
            Assert.False(psCommon.registry.pmDebugMessagesValueGet());
            // comingsoon answers only with a message dialog titled CI Library.
            Assert.Contains("Command: comingsoon\n[dialog MessageBoxForm \"CI Library\"]", output);
            Assert.Contains("The part information will not be displayed.\nCommand: psCursorInfoOn\nThe part information will now be displayed.", output);
            // \S+ accepts any timing value that testGetDxf prints.
            Assert.Matches(@"Command: testGetDxf\nseconds:\S+\n", output);
            // the sign-in refuses to sign out, and the access stays
            Assert.Contains("Error Siging out", messages);
            // The failed sign-out leaves the static access flag set.
            Assert.True(psCommon.Methods.isValidAccessCode);
            // quit ends the session: the last command never runs
            Assert.EndsWith("Command: quit\n", output.Substring(0, output.IndexOf("LAYERS:")).TrimEnd('\n') + "\n");
        }

        [Fact]
        public void LayersOfTheSymbolsFollowThePlanOr3DView()
        {
            // Makes PS-2D and PS-3D, then sets 0 current so that either of them can be frozen; the
            // empty answer ends LAYER.
            string[] layers = { "LAYER", "Make", "PS-2D", "Make", "PS-3D", "Set", "0", "" };
            // In the default plan view manage2d3dLayers freezes PS-3D and leaves PS-2D on.
            Run(AcadTools.Script(layers, new[] { "manage2d3dLayers" }));
            Assert.Equal("LAYERS: 0 PS-2D PS-3D[frozen]", AcadTools.Layers(AcadHost.Host.Listing(AcadTools.Db)));

            // with the event on, turning the view to 3D freezes the 2D symbols
            Run(AcadTools.Script(layers, new[] { "PROGRAM", "prjwrksp", "addSysVarAppEvent" }));
            // A direction with X, Y and Z components is not a plan view, and the event fires on
            // the view change.
            Turn(new Autodesk.AutoCAD.Geometry.Vector3d(1, -1, 1));
            // In the 3D view the 2D layer is frozen and the 3D layer thawed.
            Assert.Equal("LAYERS: 0 PS-2D[frozen] PS-3D", AcadTools.Layers(AcadHost.Host.Listing(AcadTools.Db)));
            // The event is removed and the program setting put back in the same run as the layers
            // script.
            Run(AcadTools.Script(layers, new[] { "removeSysVarAppEvent", "PROGRAM", "acad" }));
            Turn(Autodesk.AutoCAD.Geometry.Vector3d.ZAxis);
            // With the event removed, turning back to plan view leaves neither layer frozen.
            Assert.Equal("LAYERS: 0 PS-2D PS-3D", AcadTools.Layers(AcadHost.Host.Listing(AcadTools.Db)));
        }

        /// <summary>
        /// POSIX symlink from libc; its return value is not checked by the caller.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("libc")]
        static extern int symlink(string target, string link);

        static void Turn(Autodesk.AutoCAD.Geometry.Vector3d direction)
        {
            // The active document's editor, whose view the layer event reacts to.
            var ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            // GetCurrentView returns a view record that has to be set back with SetCurrentView
            // before the change takes effect.
            var view = ed.GetCurrentView();
            view.ViewDirection = direction;
            ed.SetCurrentView(view);
        }

        [Fact]
        public void BlocksAreMergedCombinedAndInsertedFromTheTestDrawing()
        {
            // A symbol with no tags: just the two lines.
            string top = Symbol("top");
            // MB merges the desk and top blocks into a block named both; CombineBlocks picks the
            // two desks, takes 10,10 as base and 200,200 as insertion point and names the result
            // CombinedBlock; SAVEAS writes the drawing into a folder created on the spot.
            string output = Run(AcadTools.Script(desks, new[] { "INSERT", "TOP=" + top, "0,100", "1", "1", "0", "MB", "desk", "top", "both",
                "CombineBlocks", "10,10", "100,10", "10,10", "200,200", "CombinedBlock",
                "SAVEAS", Path.Combine(Directory.CreateDirectory(Path.Combine(home, "C:", "Users", "designer", "Desktop", "_Testing Drawing")).FullName, "block test.dwg") }));

            Assert.Contains("Блок \"BOTH\" создан.", output);
            // BOTH holds 11 entities: the desk's 2 lines and 7 attribute definitions plus the
            // top's 2 lines.
            Assert.Contains("BLOCK BOTH (11 entities)", output);
            // the two desks are one block now, with its base at the first desk
            string[] inserts = Inserts(output);
            // The two desk inserts are replaced by one CombinedBlock insert, leaving TOP and
            // CombinedBlock.
            Assert.Equal(2, inserts.Length);
            Assert.Contains("block=TOP ", inserts[0]);
            // Matched with a trailing space in the TOP check so block=TOP does not also match a
            // longer name.
            Assert.Contains("block=CombinedBlock at=(200,200,0)", inserts[1]);
            using (var tr = AcadTools.Db.TransactionManager.StartTransaction())
            {
                var combined = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(((Autodesk.AutoCAD.DatabaseServices.BlockTable)tr.GetObject(AcadTools.Db.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead))["CombinedBlock"], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                var ends = combined.Cast<Autodesk.AutoCAD.DatabaseServices.ObjectId>().Select(id => tr.GetObject(id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)).OfType<Autodesk.AutoCAD.DatabaseServices.Line>().Select(l => l.EndPoint.X + "," + l.EndPoint.Y).ToArray();
                // The first desk's line ends (60,0) and (0,30) stay as they are; the second desk
                // sits 90 to the right of the base 10,10, so its ends become (150,0) and (90,30).
                Assert.Equal(new[] { "60,0", "0,30", "150,0", "90,30" }, ends);
            }

            // the drawing at the fixed path that the command reads (Mono maps it to that folder when it reads it, but
            // File.Exists looks for the literal name: a link of that name is there too)
            symlink(Path.Combine(home, "C:", "Users", "designer", "Desktop", "_Testing Drawing", "block test.dwg"), Path.Combine(home, @"C:\Users\designer\Desktop\_Testing Drawing\block test.dwg"));
            // InsertBlock reads the saved drawing through that fixed path and defines
            // CombinedBlock from it.
            output = Run("InsertBlock");
            Assert.Contains("BLOCK CombinedBlock (", output);
        }

        [Fact]
        public void ThruViewShowsAClearCopyOfTheSymbolAndRestoreTakesItAway()
        {
            // thruView picks the first desk and ^C ends the command.
            string output = Run(AcadTools.Script(desks, new[] { "thruView", "10,10", "^C" }));

            // The clear copy is inserted at the picked desk's point.
            Assert.Contains("INSERT", Assert.Single(Inserts(output), l => l.Contains("block=DESK-PsWoAttsAndPnts at=(10,10,0)")));
            // The clear copy keeps only the two lines: the attribute definitions are dropped.
            Assert.Contains("BLOCK DESK-PsWoAttsAndPnts (2 entities)", output);
            using (var tr = AcadTools.Db.TransactionManager.StartTransaction())
            {
                var bt = (Autodesk.AutoCAD.DatabaseServices.BlockTable)tr.GetObject(AcadTools.Db.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                var clear = (Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(bt["DESK-PsWoAttsAndPnts"], Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                // Every entity in the copy carries the psClear material.
                Assert.All(clear.Cast<Autodesk.AutoCAD.DatabaseServices.ObjectId>(), id => Assert.Equal("psClear", ((Autodesk.AutoCAD.DatabaseServices.Entity)tr.GetObject(id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)).Material));
                // In model-space order: the picked desk is hidden, the second desk and the clear
                // copy are visible.
                Assert.Equal(new[] { false, true, true }, Visibility(tr));
            }

            // thruView-Restore in the same run removes the copy, leaving the two desks.
            output = Run(AcadTools.Script(desks, new[] { "thruView", "10,10", "^C", "thruView-Restore" }));
            Assert.Equal(2, Inserts(output).Length);
            using (var tr = AcadTools.Db.TransactionManager.StartTransaction())
                Assert.Equal(new[] { true, true }, Visibility(tr));
        }

        [Fact]
        public void ThruViewsClearCopyTakesTheSymbolsScale()
        {
            // the first desk inserted at twice its size
            string[] scaled = desks.Take(3).Concat(new[] { "2", "2" }).Concat(desks.Skip(5).Take(8)).ToArray();
            // The script is the desk script with the first desk's two scale answers changed to 2.
            string output = Run(AcadTools.Script(scaled, new[] { "thruView", "10,10", "^C" }));

            // The copy's insert carries the picked desk's X and Y scale of 2.
            Assert.Contains("scale=2,2,", Assert.Single(Inserts(output), l => l.Contains("block=DESK-PsWoAttsAndPnts at=(10,10,0)")));
        }

        /// <summary>
        /// Visible flag of each model-space entity in the drawing's own order.
        /// </summary>
        static bool[] Visibility(Autodesk.AutoCAD.DatabaseServices.Transaction tr) =>
            ((Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)tr.GetObject(Autodesk.AutoCAD.DatabaseServices.SymbolUtilityServices.GetBlockModelSpaceId(AcadTools.Db), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead))
            .Cast<Autodesk.AutoCAD.DatabaseServices.ObjectId>().Select(id => ((Autodesk.AutoCAD.DatabaseServices.Entity)tr.GetObject(id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)).Visible).ToArray();

        [Fact]
        public void NumIncPlacesNumberedLabelsAndPschgtxtResizesThem()
        {
            // Start 8, step 2, a circle border and height 2; three picks place A-8, A-10 and A-12,
            // and the empty answer ends the command.
            string output = Run("NumInc", "dlg:txtPrefix=A-", "dlg:txtMiddle=8", "dlg:nudIncrement=2", "dlg:cmbBorder=Circle", "dlg:nudTextHeight=2", "dlg:click btnOK", "10,10", "20,10", "30,10", "");

            string[] labels = output.Split('\n').Where(l => l.StartsWith("  TEXT")).ToArray();
            Assert.Equal(3, labels.Length);
            Assert.Contains("text=\"A-8\" at=(10,10,0) h=2", labels[0]);
            Assert.Contains("text=\"A-10\" at=(20,10,0) h=2", labels[1]);
            Assert.Contains("text=\"A-12\" at=(30,10,0) h=2", labels[2]);
            // One circle is drawn around each of the three labels.
            Assert.Equal(3, output.Split('\n').Count(l => l.StartsWith("  CIRCLE")));

            // With the dialog's defaults one label 1 is placed; PSCHGTXT then sets the text height
            // to 3.5.
            output = Run("NumInc", "dlg:click btnOK", "10,10", "", "PSCHGTXT", "3.5");
            Assert.Contains("\n1 texts changed.", output);
            Assert.Contains("text=\"1\" at=(10,10,0) h=3.5", output);
        }

        [Fact]
        public void NumIncTabTurnsTheLabelWithoutPlacingIt()
        {
            // T is answered before the point and still a single label is placed, with the default
            // start 1.
            string output = Run("NumInc", "dlg:txtPrefix=A-", "dlg:nudTextHeight=2", "dlg:click btnOK", "T", "10,10", "");

            string label = Assert.Single(output.Split('\n'), l => l.StartsWith("  TEXT"));
            Assert.Contains("text=\"A-1\" at=(10,10,0) h=2", label);
        }

        [Fact]
        public void NumIncCarriesALabelsNineIntoItsTensDigit()
        {
            // The middle part A09 mixes a letter and digits; the next label increments the digits.
            string output = Run("NumInc", "dlg:txtPrefix=R-", "dlg:txtMiddle=A09", "dlg:nudTextHeight=2", "dlg:click btnOK", "10,10", "20,10", "");

            string[] labels = output.Split('\n').Where(l => l.StartsWith("  TEXT")).ToArray();
            Assert.Equal(2, labels.Length);
            Assert.Contains("text=\"R-A09\" at=(10,10,0)", labels[0]);
            // 09 + 1 carries into the tens digit and the leading A is kept: A09 becomes A10.
            Assert.Contains("text=\"R-A10\" at=(20,10,0)", labels[1]);
        }

        [Fact]
        public void SetScaleAndPreferencesAreKept()
        {
            // SETSCALE 48 is chosen in the dialog; psPreferences is then answered 2D3D, and the
            // second psPreferences shows the kept value and ends on the empty answer.
            string output = Run("SETSCALE", "dlg:cmbScale=48", "dlg:click btnOK", "psPreferences", "2D3D", "psPreferences", "");

            Assert.Equal(48.0, Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DIMSCALE"));
            // The chosen scale is applied to both dimension and linetype scale.
            Assert.Equal(48.0, Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("LTSCALE"));
            Assert.Contains("Symbol placement [2D/3D/2D3D]: \n\nSymbol placement: 2D3D", output);
            // Put back to 2D so the preference does not carry into other tests.
            Run("psPreferences", "2D");
        }

        [Fact]
        public void TypePathsOfThePanelsMoveToTheNewFolder()
        {
            // The panel's single attribute has tag TYPE and prompt "TYPE Path".
            string panel = Symbol("panel", "TYPE|TYPE Path");
            // Two panels hold old paths under C:\Old; the dialog gets home as new folder and both
            // radio buttons are set before OK.
            string output = Run("INSERT", "PANEL=" + panel, "0,0", "1", "1", "0", @"C:\Old\P1.typ", "INSERT", "PANEL", "50,0", "1", "1", "0", @"C:\Old\P2.typ",
                "updateTypePaths", "dlg:txtBxNewPath=" + home, "dlg:rdBtnIndividual=1", "dlg:rdBtnAll=1", "dlg:click btnOK");

            // The command reports each old path with the new folder.
            Assert.Contains(@"C:\Old\P1.typ -> " + home, output);
            string[] inserts = Inserts(output);
            // Only the folder is replaced: the file name P1.typ is kept and joined with a
            // backslash.
            Assert.Contains("TYPE=\"" + home + "\\P1.typ\"", inserts[0]);
            Assert.Contains("TYPE=\"" + home + "\\P2.typ\"", inserts[1]);
        }

        [Fact]
        public void DrawingAndItsProjectFilesAreZippedAndUnzipped()
        {
            Directory.CreateDirectory(Path.Combine(home, "job", "Project"));
            File.WriteAllText(Path.Combine(home, "job", "desks.sif"), "PN=DESK-60");
            File.WriteAllText(Path.Combine(home, "job", "Project", "a.typ"), "type");
            // The drawing is saved into the job folder next to the .sif file and the Project
            // subfolder.
            Run(AcadTools.Script(desks, new[] { "SAVEAS", Path.Combine(home, "job", "plan.dwg") }));
            string zip = Path.Combine(home, "plan.zip");

            // Only the access code is set here; the host is called directly so the saved drawing
            // can be opened.
            psCommon.Methods.isValidAccessCode = true;
            // The third argument opens plan.dwg, so both commands work on that drawing's folder.
            string output = AcadHost.Host.Run(new[] { plugin }, new[] { "psZipFiles", zip, "psUnZipFiles", zip, "" }, Path.Combine(home, "job", "plan.dwg"));

            // Three files: the drawing, desks.sif and Project/a.typ.
            Assert.Contains("3 files zipped to " + zip, output);
            // Unzipping goes into a folder named after the zip, beside it.
            Assert.Contains("3 files unzipped to " + Path.Combine(home, "plan"), output);
            // The subfolder structure is kept on unzip.
            Assert.Equal("type", File.ReadAllText(Path.Combine(home, "plan", "Project", "a.typ")));
            Assert.Equal("PN=DESK-60", File.ReadAllText(Path.Combine(home, "plan", "desks.sif")));
            Assert.True(File.Exists(Path.Combine(home, "plan", "plan.dwg")));
        }

        [Fact]
        public void DemountableWallIsDrawnAsPanels()
        {
            // Two picked segments, 0,0 to 72,0 and 72,0 to 72,72; the empty answer ends the wall.
            string output = Run("psDemountableWall", "0,0", "72,0", "72,72", "");

            string[] panels = output.Split('\n').Where(l => l.Contains("(1000 DemountableWallPanel)")).ToArray();
            // Each 72-unit run is split into two panels 36 long and 3 wide, centred on the picked
            // line (±1.5).
            Assert.Contains(panels, l => l.Contains("closed pts=(0,-1.5,0) (36,-1.5,0) (36,1.5,0) (0,1.5,0)"));
            Assert.Contains(panels, l => l.Contains("closed pts=(36,-1.5,0) (72,-1.5,0) (72,1.5,0) (36,1.5,0)"));
            // On the vertical run the panel spans X 70.5 to 73.5 and covers the upper half, Y 36
            // to 72.
            Assert.Contains(panels, l => l.Contains("closed pts=(73.5,36,0) (73.5,72,0) (70.5,72,0) (70.5,36,0)"));
        }

        [Fact]
        public void PartNumberPaletteShowsTheChosenNumber()
        {
            // PNP shows the part number palette.
            Run("PNP");

            // The palette is a public static field of prideRa.DragDrop, read through reflection.
            var palette = (UserControl)plugin.GetType("prideRa.DragDrop").GetField("psPalette").GetValue(null);
            var list = (ListBox)palette.Controls["lstPartNumber"];
            // the recent numbers that earlier placements saved are shown first: the test's own list
            list.Items.Clear();
            // The list is refilled with known entries so the selection does not depend on earlier
            // runs.
            list.Items.AddRange(new object[] { "DESK-60", "DESK-72" });
            // Selecting index 1 copies DESK-72 into the text box.
            list.SelectedIndex = 1;
            Assert.Equal("DESK-72", ((TextBox)palette.Controls["txtPartNumber"]).Text);
        }

        /// <summary>Clicks a palette's button or menu item with the answers queued for the host (as typed while its dialogs
        /// are up); returns the command line meanwhile.</summary>
        internal static string Click(Control palette, string button, params string[] answers)
        {
            // The host's Session type keeps the pending answers and the output writer in private
            // static fields.
            Type session = typeof(Autodesk.AutoCAD.ApplicationServices.Document).Assembly.GetType("Autodesk.AutoCAD.ApplicationServices.Session");
            var input = (Queue<string>)session.GetField("Input", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            var output = session.GetField("Output", BindingFlags.Static | BindingFlags.NonPublic);
            var old = output.GetValue(null);
            var sb = new System.Text.StringBuilder();
            // Output is swapped for a writer into sb so that only the text produced during the
            // click is returned.
            output.SetValue(null, (Action<string>)(t => sb.Append(t)));
            // The answers are queued before the click because the palette's dialogs and prompts
            // read them while the click runs.
            foreach (string a in answers) input.Enqueue(a);
            try
            {
                // Buttons are found by name anywhere under the palette; other names are taken as
                // ToolStripMenuItem fields.
                if (palette.Controls.Find(button, true).FirstOrDefault() is Button b) b.PerformClick();
                else Field<ToolStripMenuItem>(palette, button).PerformClick();
            }
            finally { output.SetValue(null, old); input.Clear(); }
            return sb.ToString();
        }

        /// <summary>Picks the node of the typicals palette's tree with the left button.</summary>
        internal static void Pick(TreeNode node)
        {
            // The mouse-down lands 2 pixels inside the node's bounds so the tree's hit test finds
            // that node.
            typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(node.TreeView, new object[] { new MouseEventArgs(MouseButtons.Left, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0) });
            // The node click follows, as a real left click would raise it.
            typeof(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(node.TreeView, new object[] { new TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0) });
        }

        /// <summary>The view over 10,10 .. 150,40, in which a typical's entities are looked for.</summary>
        internal static void ViewAroundTheDesks()
        {
            // The active document's editor, whose view sets where a typical's entities are looked
            // for.
            var ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            var view = ed.GetCurrentView();
            // Centre (60,20) with width 200 and height 100 spans X −40..160 and Y −30..70, which
            // covers 10,10 .. 150,40.
            view.CenterPoint = new Autodesk.AutoCAD.Geometry.Point2d(60, 20);
            view.Width = 200;
            view.Height = 100;
            ed.SetCurrentView(view);
        }

        [Fact]
        public void TypicalIsMadeFromTheSelection()
        {
            // a label beside the desks
            Run(AcadTools.Script(desks, new[] { "NumInc", "dlg:click btnOK", "150,40", "", "psMakeTypical", "Special" }));
            var tree = (TreeView)prideRa.makeTypical.psPalette.Controls.Find("trVwTypicals", true)[0];
            Assert.True(prideRa.makeTypical.psPaletteSet.Visible);
            // The tree's root nodes are named after the typicals folder and the specials folder,
            // in that order.
            Assert.Equal(new[] { prideRa.makeTypical.diProjectSymbolsTypicals.Name, prideRa.makeTypical.diProjectSymbolsSpecials.Name }, tree.Nodes.Cast<TreeNode>().Select(n => n.Text).ToArray());
            ViewAroundTheDesks();
            // The view is set first so the picks at 10,10 and 100,10 find the desks; the dialog
            // then takes the name Pod, the selection, the insertion point 10,10 and Apply.
            string output = Click(prideRa.makeTypical.psPalette, "btnMakeTypical", "dlg:txtbxNewTypicalName=Pod", "dlg:click btnSelect", "10,10", "100,10", "", "dlg:click btnInsertionPoint", "10,10", "dlg:click btnApply");
            Assert.Contains("Select entities for new typical: \n", output);
            string pod = Path.Combine(prideRa.makeTypical.diProjectSymbolsTypicals.FullName, "Pod.dwg");
            // A database without a default drawing and without a document, used only to read the
            // saved typical.
            var db = new Autodesk.AutoCAD.DatabaseServices.Database(false, true);
            db.ReadDwgFile(pod, FileShare.Read, true, null);
            // The picked insertion point becomes the drawing's base point.
            Assert.Equal(new Autodesk.AutoCAD.Geometry.Point3d(10, 10, 0), db.Insbase);
            string listing = AcadHost.Host.Listing(db);
            // Both desks are in the typical, but not the label at 150,40.
            Assert.Equal(2, Inserts(listing).Count(l => l.Contains("block=DESK ")));
            Assert.Equal(5, listing.Split('\n').Count(l => l.StartsWith("  ATTDEF")));
            var info = db.SummaryInfo.CustomProperties;
            var props = new Dictionary<string, string>();
            while (info.MoveNext()) props[(string)info.Key] = (string)info.Value;
            // One custom property lists the part with its count as "DESK-60 (2)" followed by CR
            // LF.
            Assert.Contains("DESK-60 (2)\r\n", props.Values);
            Assert.Equal("", props["Description"]);

            // a group (folder) made under the typicals with the folder's right-click menu
            var root = tree.Nodes[0].Bounds;
            // The right-click on the first root node comes before the menu item, as the group menu
            // needs it.
            typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(tree, new object[] { new MouseEventArgs(MouseButtons.Right, 1, root.X + 2, root.Y + 2, 0) });
            Click(prideRa.makeTypical.psPalette, "makeGroupToolStripMenuItem", "dlg:txtBxNewGroupName=Desks", "dlg:click btnApply");
            // The group is a folder named Desks under the typicals folder.
            Assert.True(Directory.Exists(Path.Combine(prideRa.makeTypical.diProjectSymbolsTypicals.FullName, "Desks")));

            // a special goes into the specials folder, picked in the tree
            Pick(tree.Nodes[1]);
            // With the specials node picked, btnMakeSpecials opens the Make Special dialog and
            // saves Corner under the specials folder.
            output = Click(prideRa.makeTypical.psPalette, "btnMakeSpecials", "dlg:txtbxNewTypicalName=Corner", "dlg:click btnSelect", "100,10", "", "dlg:click btnInsertionPoint", "100,10", "dlg:click btnApply");
            Assert.Contains("[dialog Special \"Make Special\"]", output);
            Assert.True(File.Exists(Path.Combine(prideRa.makeTypical.diProjectSymbolsSpecials.FullName, "Corner.dwg")));
        }

        [Fact]
        public void TypicalSelectionCancelledAgainLeavesApplyDisabled()
        {
            Run(AcadTools.Script(desks, new[] { "psMakeTypical" }));
            ViewAroundTheDesks();
            // a whole selection and point, then Select objects again cancelled
            string output = Click(prideRa.makeTypical.psPalette, "btnMakeTypical", "dlg:txtbxNewTypicalName=Pod", "dlg:click btnSelect", "10,10", "", "dlg:click btnInsertionPoint", "10,10",
                "dlg:click btnSelect", "^C", "dlg:click btnApply");
            Assert.DoesNotContain("; error:", output);
            // After the cancelled selection Apply writes no file.
            Assert.False(File.Exists(Path.Combine(prideRa.makeTypical.diProjectSymbolsTypicals.FullName, "Pod.dwg")));
        }

        [Fact]
        public void TypicalsMenuAfterARightClickOnEmptySpaceDoesNothing()
        {
            Run("psMakeTypical");
            var tree = (TreeView)prideRa.makeTypical.psPalette.Controls.Find("trVwTypicals", true)[0];
            // Collapsing the tree leaves empty space near its bottom edge.
            tree.CollapseAll();
            // a right-click below the nodes picks none, and the menu shown before comes up again
            typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(tree, new object[] { new MouseEventArgs(MouseButtons.Right, 1, 2, tree.ClientSize.Height - 2, 0) });
            Assert.Null(tree.SelectedNode);
            // Each menu item is clicked with no node selected.
            Click(prideRa.makeTypical.psPalette, "placeTypicalToolStripMenuItem");
            Click(prideRa.makeTypical.psPalette, "editTypicalToolStripMenuItem");
            Click(prideRa.makeTypical.psPalette, "openFolderToolStripMenuItem");
            Click(prideRa.makeTypical.psPalette, "updateTypicalToolStripMenuItem");
            // The menu items leave the selection empty.
            Assert.Null(tree.SelectedNode);
        }

        [Fact]
        public void LinesOfAWallLieWithinEachOthersEnds()
        {
            // Only the access code is set, and dordeLin's commands are loaded next to the plugin's
            // so testLinesWithin is available.
            psCommon.Methods.isValidAccessCode = true;
            // A wall 6 wide and 96 high, right-justified with no end caps, from 0,0 to 240,0;
            // testLinesWithin then picks a wall line at 50,0.
            string output = AcadHost.Host.Run(new[] { plugin, typeof(dordeLin.Commands).Assembly }, new[] { "psDrawWall", "dlg:cmbbxWidth=6", "dlg:cmbbxHeight=96",
                "dlg:rdBtnJustifyRight=1", "dlg:rdBtnEndCapNone=1", "dlg:click btnApply", "0,0", "240,0", "", "testLinesWithin", "50,0" });

            Assert.Contains("Command: testLinesWithin\nSelect wall line: 50,0\n1 found\nTrue\n", output);
        }

        [Fact]
        public void TestTGinsertPlacesTheTestPartAtThePickedPoint()
        {
            // A second catalog whose part names its own 2D and 3D drawings.
            File.WriteAllText(Path.Combine(CatalogReaderControl.CatalogsFolder, "TEK.xml"),
                "<Manufacturer><Id>12</Id><Code>TEK</Code><Name>Tek</Name><Catalog><Code>TST</Code><Name>Test</Name><Version>1</Version>" +
                "<Part><Name>NSAMF1FP</Name><Description>Pedestal</Description><ListPrice>400</ListPrice><Drawing2D>NSAMF1FP-2D</Drawing2D><Drawing3D>NSAMF1FP-3D</Drawing3D></Part></Catalog></Manufacturer>");
            // The 2D drawing with eleven tags; the 3D one has none.
            Symbol("NSAMF1FP-2D", "PARTNUMB", "PSEC", "PSMC", "PSQT", "PSON", "PSDESC", "PST1", "PST2", "PST3", "PST4", "PST5");
            Symbol("NSAMF1FP-3D");
            string oldBlocks = Environment.GetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER");
            // CONFIGURA_BLOCK_FOLDER points at home, where both drawings were written.
            Environment.SetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER", home);
            try
            {
                // The 2D preference makes the command use the 2D drawing.
                Run("psPreferences", "2D", "CatInit");
                prideRa.CatalogPaletteControl.catalogReaderControl1.GetServerInformation();
                string output = Run("testTGinsert", "30,40");

                // the test part is placed at the picked point with its tags
                string insert = Assert.Single(Inserts(output));
                Assert.Contains("block=NSAMF1FP-2D at=(30,40,0)", insert);
                Assert.Contains("PST1=\"TG1\"", insert);
                // 13 entities: the symbol's 2 lines and 11 attribute definitions.
                Assert.Contains("BLOCK NSAMF1FP-2D (13 entities)", output);
            }
            finally { Environment.SetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER", oldBlocks); }
        }
    }
}
