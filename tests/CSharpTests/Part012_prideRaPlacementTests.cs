/*
 * Runs the plugin's placement, typical and editing commands by sending scripted input through Run,
 * then checks the drawing listing or the saved files the commands produce. xUnit builds a new
 * instance for each test, so each test gets its own Part012_prideRaTests setup, which Dispose
 * tears down. Run, PN, Inserts, placed and data come from that class through the static using.
 * Some tests set static fields on plugin classes directly and restore them in finally blocks,
 * because those fields outlive a single test.
 */
using System;
using System.IO;
using System.Linq;
using Xunit;
using static CSharpTests.Part012_prideRaTests;

namespace CSharpTests
{
    /// <summary>
    /// 012_prideRa's placement, typicals and editing with two parts of the sample catalog: TEK TST NSAMF1FP and
    /// SHELF (a 2D symbol and no 3D file), run in the AutoCAD stand-in's host behind the sign-in as the 012 tests do.
    /// </summary>
    public class Part012_prideRaPlacementTests : IDisposable
    {
        /// <summary>The 012 tests' catalog, blocks and folders.</summary>
        readonly Part012_prideRaTests setup = new Part012_prideRaTests();

        /// <summary>
        /// Passing disposal on lets the setup's teardown run after every test.
        /// </summary>
        public void Dispose() => setup.Dispose();

        [Fact]
        public void PartsPlacedThroughOutPnKeepTheirSymbolsAndAttributes()
        {
            // PN places SHELF at 50,50 with rotation 0, and the placed script then adds NSAMF1FP
            // at 10,10. Assert.Single with a predicate requires exactly one matching reference
            // line for each block.
            string output = Run(AcadTools.Script(PN("SHELF", "50,50", "0"), placed));
            Assert.Contains("at=(50,50,0)", Assert.Single(Inserts(output, "SHELF-2D"), l => l.Contains("PARTNUMB=\"SHELF\" PSEC=\"TEK\" PSMC=\"TST\"")));
            Assert.Contains("at=(10,10,0)", Assert.Single(Inserts(output, "NSAMF1FP-2D"), l => l.Contains("PARTNUMB=\"NSAMF1FP\" PSEC=\"TEK\" PSMC=\"TST\"")));
            // Neither placement may print this message.
            Assert.DoesNotContain("Block already exit", output);
        }

        [Fact]
        public void PnAndOutPlaceOnePartEach()
        {
            // the points after each command would go to a second placement, were one started
            string output = Run(AcadTools.Script(PN("SHELF", "50,50", "0"), new[] { "20,20", "0", "OUT", "30,30", "0" }));
            // The typed points are only consumed if an InsBlk command starts, so no such command
            // may appear.
            Assert.DoesNotContain("Command: InsBlk", output);
            // Splitting each entity line at "block=" and then at " scale" keeps the name, position
            // and rotation, e.g. "SHELF-2D at=(50,50,0) rot=0". There must be exactly these two,
            // in this order: OUT puts its part at the origin turned 270 and does not take the
            // typed 30,30.
            Assert.Equal(new[] { "SHELF-2D at=(50,50,0) rot=0", "NSAMF1FP-2D at=(0,0,0) rot=270" },
                AcadTools.Entities(output).Select(l => l.Split(new[] { "block=" }, StringSplitOptions.None)[1].Split(new[] { " scale" }, StringSplitOptions.None)[0]));
        }

        [Fact]
        public void OutPnWithNoTagsAfterATaggedOneLeavesTheNewPartsTagsEmpty()
        {
            // Places a tagged part at 30,40 first, so tag values exist before the untagged
            // placement.
            Run("testTGinsert", "30,40");
            // the seven-argument call places the part as OUT does, after testTGinsert's tags TG1..TG5
            prideRa.PartPlaceForm.runPN = true;
            // The call is given enterprise TEK, part NSAMF1FP, catalog TST, the point 60,40 and
            // two zero arguments.
            try { prideRa.outPN.outPnMethod("TEK", "NSAMF1FP", "TST", 60, 40, 0, 0); }
            finally { prideRa.PartPlaceForm.runPN = false; }
            // The direct call produces no Run output, so the active document's database is listed
            // instead.
            var db = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database;
            // The new reference at 60,40 must have all five PST attributes empty, not the values
            // left by the tagged part.
            Assert.Contains("PST1=\"\" PST2=\"\" PST3=\"\" PST4=\"\" PST5=\"\"", Assert.Single(Inserts(AcadHost.Host.Listing(db), "NSAMF1FP-2D"), l => l.Contains("at=(60,40,0)")));
        }

        [Theory]
        [InlineData("2D")]
        [InlineData("2D3D")]
        public void AMultiGraphicPartPlacedAgainLeavesOnlyItsCombinedBlocks(string option)
        {
            // what the palette reads from a multi-graphic part's export: two 2D symbols and a 3D one, with their offsets
            var palette = typeof(prideRa.CatalogPaletteControl);
            // The names and part arrays line up by index: field names[i] is given part[i].
            string[] names = { "psPlacementOptionsValue", "mgSymbol2D", "mgSymbol3D", "mgBlockPath2D", "mgBlockPath3D", "EnterpriseCode", "CatalogCode", "PartNumber", "optionsMG" };
            // Snapshot of the current static values, so the finally block can put them back.
            object[] before = names.Select(n => palette.GetField(n).GetValue(null)).ToArray();
            object[] part = { option, new[] { "NSAMF1FP-2D", "SHELF-2D" }, new[] { "NSAMF1FP-3D" }, data, data, "TEK", "TST", "MG1", "X" };
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            // The handler runs as each command starts. It acts only for InsBlk and fills the
            // palette's fields as a selected multi-graphic part would.
            Autodesk.AutoCAD.ApplicationServices.CommandEventHandler pick = (s, e) =>
            {
                if (!e.GlobalCommandName.Equals("InsBlk", StringComparison.OrdinalIgnoreCase)) return;
                for (int i = 0; i < names.Length; i++)
                    palette.GetField(names[i]).SetValue(null, part[i]);
                prideRa.CatalogPaletteControl.mgBlocksData2D.Add(new prideRa.CatalogPaletteControl.BlockData { BlockName = "NSAMF1FP-2D.dxf" });
                // The second symbol is offset 30 along X from the first, which sits at its own
                // origin.
                prideRa.CatalogPaletteControl.mgBlocksData2D.Add(new prideRa.CatalogPaletteControl.BlockData { BlockName = "SHELF-2D.dxf", InsertionPoint = new Autodesk.AutoCAD.Geometry.Point3d(30, 0, 0) });
                prideRa.CatalogPaletteControl.mgBlocksData3D.Add(new prideRa.CatalogPaletteControl.BlockData { BlockName = "NSAMF1FP-3D.dxf" });
            };
            // Subscribed only for this Run; the finally block removes it before restoring the
            // fields.
            doc.CommandWillStart += pick;
            string output;
            // InsBlk runs twice, at 100,100 and 200,200, each time with rotation 0 and an empty
            // reply. The 2D preference is set again at the end.
            try { output = Run("psPreferences", option, "InsBlk", "100,100", "0", "", "InsBlk", "200,200", "0", "", "psPreferences", "2D"); }
            finally
            {
                doc.CommandWillStart -= pick;
                for (int i = 0; i < names.Length; i++)
                    palette.GetField(names[i]).SetValue(null, before[i]);
            }
            // the symbols' references made to build the combined block are gone the second time too
            string[] entities = AcadTools.Entities(output);
            // Only the two combined references may remain, named from enterprise, catalog, part
            // number and option value: TEK_TST_MG1_X.
            Assert.Equal(2, entities.Length);
            Assert.All(entities, l => Assert.Contains("block=TEK_TST_MG1_X", l));
        }

        [Fact]
        public void SifToDwgPlacesThePartsOfTheFileOnly()
        {
            // The file is written in the setup's home folder.
            string sif = Path.Combine(setup.home, "order.sif");
            // Each part is a PN, MC and QT line, and the file ends with a blank line.
            File.WriteAllLines(sif, new[] { "PN=NSAMF1FP", "MC=TST", "QT=1", "PN=SHELF", "MC=TST", "QT=1", "" });
            // the points after the command would go to a placement the palette started
            string output = Run("SIFTODWG", "dlg:txtFileName=" + sif, "dlg:cmbDistance=100", "dlg:click btnOK", "0,0", "20,20", "0");
            Assert.DoesNotContain("Command: InsBlk", output);
            // The first part goes at the picked point 0,0, and the second 100 along X, per
            // cmbDistance=100.
            Assert.Contains("at=(0,0,0)", Assert.Single(Inserts(output, "NSAMF1FP-2D")));
            Assert.Contains("at=(100,0,0)", Assert.Single(Inserts(output, "SHELF-2D")));
        }

        [Fact]
        public void SifToDwgPlacesThePartOnTheFilesLastLines()
        {
            string sif = Path.Combine(setup.home, "last.sif");
            // No blank line at the end, so the only record ends with the file and must still be
            // placed.
            File.WriteAllLines(sif, new[] { "PN=SHELF", "MC=TST", "QT=1" });
            string output = Run("SIFTODWG", "dlg:txtFileName=" + sif, "dlg:cmbDistance=100", "dlg:click btnOK", "0,0");
            Assert.Contains("at=(0,0,0)", Assert.Single(Inserts(output, "SHELF-2D")));
        }

        [Fact]
        public void SifToDwgCancelledAtThePointPlacesNothing()
        {
            string sif = Path.Combine(setup.home, "order.sif");
            File.WriteAllLines(sif, new[] { "PN=NSAMF1FP", "MC=TST", "QT=1", "PN=SHELF", "MC=TST", "QT=1", "" });
            // ^C answers the point prompt, so neither part may be placed.
            string output = Run("SIFTODWG", "dlg:txtFileName=" + sif, "dlg:cmbDistance=100", "dlg:click btnOK", "^C");
            Assert.Empty(Inserts(output, "NSAMF1FP-2D"));
            Assert.Empty(Inserts(output, "SHELF-2D"));
        }

        [Fact]
        public void SifToDwgReadsTheTypedFileName()
        {
            string browsed = Path.Combine(setup.home, "browsed.sif"), typed = Path.Combine(setup.home, "typed.sif");
            File.WriteAllLines(browsed, new[] { "PN=NSAMF1FP", "MC=TST", "QT=1", "" });
            File.WriteAllLines(typed, new[] { "PN=SHELF", "MC=TST", "QT=1", "" });
            // the file an earlier Browse handed on
            psCommon.Methods.zxfPath = browsed;
            string output = Run("SIFTODWG", "dlg:txtFileName=" + typed, "dlg:cmbDistance=100", "dlg:click btnOK", "0,0");
            Assert.Contains("PARTNUMB=\"SHELF\"", Assert.Single(Inserts(output, "SHELF-2D")));
            Assert.Empty(Inserts(output, "NSAMF1FP-2D"));
        }

        [Fact]
        public void APartWithNo3DFileIsPlacedIn2DWhenTheUserSaysSoIn2D3D()
        {
            // after a part placed in 2D, whose 3D file is not SHELF's: OK at the two messages that SHELF has no 3D block
            // file, then at "This part does not have 3D / Press OK to insert in 2D"
            string output = Run(AcadTools.Script(placed, new[] { "psPreferences", "2D3D" }, PN("SHELF", "40,40", "0"), new[] { "dlg:ok", "dlg:ok", "dlg:ok", "psPreferences", "2D" }));
            Assert.Contains("at=(40,40,0)", Assert.Single(Inserts(output, "SHELF-2D")));
        }

        [Fact]
        public void APartWithNo3DFileTakesNoOtherParts3DFile()
        {
            // OUT in 3D mode loads NSAMF1FP's 3D block, and then SHELF is placed.
            string output = Run(AcadTools.Script(new[] { "psPreferences", "3D", "OUT" }, PN("SHELF", "40,40", "0"), new[] { "psPreferences", "2D" }));
            Assert.Contains("BLOCK NSAMF1FP-3D-3 (", output);
            // SHELF has no 3D file, so no 3D block may be made under its name.
            Assert.DoesNotContain("SHELF-3D-3", output);
        }

        [Fact]
        public void PpnExplodesThePlacedSymbolWhenAsked()
        {
            // Each PPN call names a symbol, answers Yes to exploding it, and gives a point and a
            // rotation: 90 for the shelf and 0 for the other part.
            string output = Run(AcadTools.Script(placed, PN("SHELF", "10,50", "0"), new[] { "PPN", "SHELF-2D", "Yes", "50,50", "90", "PPN", "NSAMF1FP-2D", "Yes", "100,50", "0" }));
            // the PPN references are their lines now; PN's stay
            string[] entities = AcadTools.Entities(output);
            // Only the two references from placed and PN stay as INSERTs.
            Assert.Equal(2, entities.Count(l => l.StartsWith("INSERT")));
            // The exploded lines start at the PPN points. The shelf's line runs along Y because of
            // its 90 rotation, and the other part's line runs along X at rotation 0.
            Assert.Contains(entities, l => l.StartsWith("LINE") && l.Contains("from=(50,50,0) to=(50,98,0)"));
            Assert.Contains(entities, l => l.StartsWith("LINE") && l.Contains("from=(100,50,0) to=(124,50,0)"));
        }

        [Fact]
        public void PsCopyRotateCopiesThePickedSymbol()
        {
            // OUT's part is the one last looked up when the shelf is copied, and the shelf when OUT's part is
            string output = Run(AcadTools.Script(PN("SHELF", "10,10", "0"), new[] { "OUT", "psrotcopy", "10,10", "100,0", "45", "", "psCopyRotate", "0,0", "200,0", "0", "" }));
            Assert.Contains("PARTNUMB=\"SHELF\"", Assert.Single(Inserts(output, "SHELF-2D"), l => l.Contains("at=(100,0,0) rot=45")));
            Assert.Contains("PARTNUMB=\"NSAMF1FP\"", Assert.Single(Inserts(output, "NSAMF1FP-2D"), l => l.Contains("at=(200,0,0) rot=0")));
        }

        [Fact]
        public void TypicalIsMadeFromSymbolsAndAText()
        {
            // NumInc with OK puts a text at 150,40, and the typical's check below expects it to
            // read "1".
            Run(AcadTools.Script(placed, PN("SHELF", "100,10", "0"), new[] { "NumInc", "dlg:click btnOK", "150,40", "", "psMakeTypical" }));
            Part012_prideRaDataLayoutTests.ViewAroundTheDesks();
            // made in the typicals folder, picked in the tree
            Part012_prideRaDataLayoutTests.Pick(((System.Windows.Forms.TreeView)prideRa.makeTypical.psPalette.Controls.Find("trVwTypicals", true)[0]).Nodes[0]);
            // The three objects are selected by point, the insertion point is set at 10,10, and
            // Apply saves Mixed.dwg.
            Part012_prideRaDataLayoutTests.Click(prideRa.makeTypical.psPalette, "btnMakeTypical", "dlg:txtbxNewTypicalName=Mixed", "dlg:click btnSelect", "10,10", "100,10", "150,40", "",
                "dlg:click btnInsertionPoint", "10,10", "dlg:click btnApply");
            // The saved typical is read into a separate database with no document, so its contents
            // can be listed.
            var db = new Autodesk.AutoCAD.DatabaseServices.Database(false, true);
            db.ReadDwgFile(Path.Combine(prideRa.makeTypical.diProjectSymbolsTypicals.FullName, "Mixed.dwg"), FileShare.Read, true, null);
            string[] entities = AcadTools.Entities(AcadHost.Host.Listing(db));
            // The trailing space stops a longer block name that starts the same way from matching.
            Assert.Single(entities, l => l.StartsWith("INSERT") && l.Contains("block=NSAMF1FP-2D "));
            Assert.Single(entities, l => l.StartsWith("INSERT") && l.Contains("block=SHELF-2D "));
            Assert.Single(entities, l => l.StartsWith("TEXT") && l.Contains("text=\"1\""));
        }

        [Fact]
        public void TypicalOfATextSelectedAfterSymbolsKeepsNoEnterpriseCatalogOrQuantities()
        {
            // Only the placed part and a NumInc text exist here.
            Run(AcadTools.Script(placed, new[] { "NumInc", "dlg:click btnOK", "150,40", "", "psMakeTypical" }));
            Part012_prideRaDataLayoutTests.ViewAroundTheDesks();
            Part012_prideRaDataLayoutTests.Pick(((System.Windows.Forms.TreeView)prideRa.makeTypical.psPalette.Controls.Find("trVwTypicals", true)[0]).Nodes[0]);
            // the symbol first, then Select objects again takes the text alone
            Part012_prideRaDataLayoutTests.Click(prideRa.makeTypical.psPalette, "btnMakeTypical", "dlg:txtbxNewTypicalName=Label", "dlg:click btnSelect", "10,10", "",
                "dlg:click btnSelect", "150,40", "", "dlg:click btnInsertionPoint", "150,40", "dlg:click btnApply");
            var db = new Autodesk.AutoCAD.DatabaseServices.Database(false, true);
            db.ReadDwgFile(Path.Combine(prideRa.makeTypical.diProjectSymbolsTypicals.FullName, "Label.dwg"), FileShare.Read, true, null);
            // The drawing's custom properties are copied into a dictionary by name.
            var info = db.SummaryInfo.CustomProperties;
            var props = new System.Collections.Generic.Dictionary<string, string>();
            while (info.MoveNext()) props[(string)info.Key] = (string)info.Value;
            // The indexer throws if a key is absent, so all three properties must exist and be
            // empty.
            Assert.Equal(new[] { "", "", "" }, new[] { "Enterprise", "Catalog Name", "Quantities" }.Select(k => props[k]));
        }

        [Fact]
        public void TypicalsPaletteHoldsItsWholeControl()
        {
            Run("psMakeTypical");
            var palette = prideRa.makeTypical.psPalette;
            // The palette's bounds must lie inside its parent's client area; the message shows
            // both rectangles if they do not.
            Assert.True(palette.Parent.ClientRectangle.Contains(palette.Bounds), palette.Bounds + " in " + palette.Parent.ClientRectangle);
        }
    }
}
