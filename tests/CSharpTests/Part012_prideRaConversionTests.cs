using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using EnterpriseManagerControl.v8;
using Xunit;
using static CSharpTests.Part012_prideRaTests;

namespace CSharpTests
{
    /// <summary>
    /// 012_prideRa's conversions (2DTO3D, 3DTO2D, psUpgradeDwg, psDowngradeDwg, ps2dTo3d), DXD, NumInc's borders
    /// and the settings, run in the AutoCAD stand-in's host over a catalog of three parts (TEK / TST / NSAMF1FP,
    /// CHR200, WKS6030, options BLK and LCK) whose symbol blocks are copies of the sample ones. The first
    /// line of each ZXF file only fills ZXFLOAD's first place (see the placement tests); the tests look at the others.
    /// </summary>
    public class Part012_prideRaConversionTests : IDisposable
    {
        readonly string home = Path.Combine(Path.GetTempPath(), "prc-" + Guid.NewGuid().ToString("N"));
        readonly string oldConfig = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME");
        readonly string oldBlocks = Environment.GetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER");

        public Part012_prideRaConversionTests()
        {
            Directory.CreateDirectory(home);
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home);
            Environment.SetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER", home);
            string parts = "";
            foreach (string part in new[] { "NSAMF1FP", "CHR200", "WKS6030" })
            {
                File.Copy(Path.Combine(data, "NSAMF1FP-2D.dxf"), Path.Combine(home, part + "-2D.dxf"));
                File.Copy(Path.Combine(data, "NSAMF1FP-3D.dxf"), Path.Combine(home, part + "-3D.dxf"));
                parts += "<Part><Name>" + part + "</Name><Description>" + part + "</Description><ListPrice>100</ListPrice><Drawing2D>" + part + "-2D</Drawing2D><Drawing3D>" + part +
                    "-3D</Drawing3D><Option><Code>BLK</Code><Prompt>Finish</Prompt><Description>Black</Description><Price>1</Price></Option>" +
                    "<Option><Code>LCK</Code><Prompt>Lock</Prompt><Description>Lock</Description><Price>1</Price></Option></Part>";
            }
            Directory.CreateDirectory(CatalogReaderControl.CatalogsFolder);
            File.WriteAllText(Catalog, "<Manufacturer><Id>12</Id><Code>TEK</Code><Name>Tek</Name><Catalog><Code>TST</Code><Name>Test</Name><Version>1</Version>" + parts + "</Catalog></Manufacturer>");
            Directory.CreateDirectory(psCommon.Methods.roamingFolder);
            LoadPlugin();
        }

        public void Dispose()
        {
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig);
            Environment.SetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER", oldBlocks);
            Directory.Delete(home, true);
            prideRa.CatalogPaletteControl.catalogReaderControl1?.GetServerInformation();
        }

        static string Catalog => Path.Combine(CatalogReaderControl.CatalogsFolder, "TEK.xml");

        /// <summary>ZXFLOAD of the given lines in the current placement.</summary>
        string[] ZxfLoad(params string[] lines)
        {
            string plan = Path.Combine(home, Guid.NewGuid().ToString("N") + ".zxf");
            File.WriteAllLines(plan, lines);
            return new[] { "ZXFLOAD", "dlg:txtFileName=" + plan, "dlg:click btnOK" };
        }

        /// <summary>Two chairs (200,0 tag A1 \BLK; 300,0 tag A2 \LCK) and a work surface (400,0 tag A3 \BLK\LCK).</summary>
        string[] Placed => ZxfLoad(@"TEK,CHR200,TST,200,0,0,0,A1,,,,,\BLK", @"TEK,CHR200,TST,300,0,0,0,A2,,,,,\LCK", @"TEK,WKS6030,TST,400,0,0,0,A3,,,,,\BLK\LCK");

        static string At(string[] inserts, string at) => Assert.Single(inserts, l => l.Contains("at=(" + at + ")"));

        [Fact]
        public void TwoDTo3DKeepsEachSymbolsPlaceAndAttributes()
        {
            // "Make a copy?" No, "Continue?" Yes
            string output = WithMessageBoxAnswers(new[] { "No", "Yes" }, AcadTools.Script(Placed, new[] { "2DTO3D", "200,0", "300,0", "400,0", "", "dlg:wait", "dlg:wait" }));

            string chair = At(Inserts(output, "CHR200-3D-3"), "300,0,0");
            Assert.Contains("PARTNUMB=\"CHR200\" PSEC=\"TEK\" PSMC=\"TST\" PSQT=\"1\" PSON=\"\\LCK\" PSDESC=\"\" PST1=\"A2\"", chair);
            Assert.Contains("(1000 CHR200)(1000 CHR200-2D)(1000 CHR200-3D)(1000 TST)(1000 )(1000 )(1000 (300,0,0))", chair);
            Assert.Contains("PST1=\"A3\"", At(Inserts(output, "WKS6030-3D-3"), "400,0,0"));
            // no palette insertion started meanwhile
            Assert.Empty(Inserts(output, "WKS6030-2D"));
            Assert.DoesNotContain("InsBlk", output);
        }

        /// <summary>Runs the script with each InsBlk placing, in 2D, what the palette reads from a multi-graphic part's export
        /// (TEK TST MG1, options X, the 2D symbol CHR200-2D) whose 3D symbols are the given ones.</summary>
        string WithMultiGraphicPart(string[] symbols3D, string[] answers, params string[] script)
        {
            var palette = typeof(prideRa.CatalogPaletteControl);
            string[] names = { "psPlacementOptionsValue", "mgSymbol2D", "mgSymbol3D", "mgBlockPath2D", "EnterpriseCode", "CatalogCode", "PartNumber", "optionsMG" };
            object[] before = names.Select(n => palette.GetField(n).GetValue(null)).ToArray();
            object[] part = { "2D", new[] { "CHR200-2D" }, symbols3D, home, "TEK", "TST", "MG1", "X" };
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Autodesk.AutoCAD.ApplicationServices.CommandEventHandler pick = (s, e) =>
            {
                if (!e.GlobalCommandName.Equals("InsBlk", StringComparison.OrdinalIgnoreCase)) return;
                for (int i = 0; i < names.Length; i++)
                    palette.GetField(names[i]).SetValue(null, part[i]);
                prideRa.CatalogPaletteControl.mgBlocksData2D.Add(new prideRa.CatalogPaletteControl.BlockData { BlockName = "CHR200-2D.dxf" });
                foreach (string symbol in symbols3D)
                    prideRa.CatalogPaletteControl.mgBlocksData3D.Add(new prideRa.CatalogPaletteControl.BlockData { BlockName = symbol + ".dxf" });
            };
            doc.CommandWillStart += pick;
            try { return WithMessageBoxAnswers(answers, script); }
            finally
            {
                doc.CommandWillStart -= pick;
                for (int i = 0; i < names.Length; i++)
                    palette.GetField(names[i]).SetValue(null, before[i]);
            }
        }

        [Fact]
        public void TwoDTo3DOfAMultiGraphicPartPlacesItsCombinedBlockOnceWhole()
        {
            // two of the part converted in place ("Make a copy?" No, "Continue?" Yes): the second finds the combined block made
            string[] twoPlaced = { "InsBlk", "100,100", "0", "", "InsBlk", "200,200", "0", "" };
            string output = WithMultiGraphicPart(new[] { "CHR200-3D" }, new[] { "No", "Yes" }, AcadTools.Script(twoPlaced, new[] { "2DTO3D", "ALL", "", "dlg:wait", "dlg:wait" }));
            // each at its 2D block's scale, the combined block holding the one piece once
            Assert.Equal(2, Inserts(output, "TEK_TST_MG1_X_-3").Count(l => l.Contains("scale=1,1,1")));
            Assert.Contains("BLOCK TEK_TST_MG1_X_-3 (1 entities)", output);

            // a 3D symbol without a file (its download error answered OK): the 2D block stays and no combined block is placed
            output = WithMultiGraphicPart(new[] { "CHR200-3D", "GONE-3D" }, new[] { "No", "Yes", "OK" }, AcadTools.Script(twoPlaced.Take(4).ToArray(), new[] { "2DTO3D", "ALL", "", "dlg:wait", "dlg:wait", "dlg:wait" }));
            Assert.Single(Inserts(output, "TEK_TST_MG1_X"));
            Assert.Empty(Inserts(output, "TEK_TST_MG1_X_-3"));
        }

        /// <summary>-INSERT of the block defined from the test's copy of the file, at the point and scale, then its attributes.</summary>
        string[] InsertFrom(string block, string file, string at, string scale, params string[] attributes) =>
            new[] { "-INSERT", block + "=" + Path.Combine(home, file), at, scale, "", "0" }.Concat(attributes).Concat(Enumerable.Repeat("", 14 - attributes.Length)).ToArray();

        [Fact]
        public void TwoDTo3DPassesOverASifPartTheCatalogLacksAndConvertsTheSymbolsAfterIt()
        {
            // a 2D symbol of SIF1.SIF, which no catalog holds, whose 3D block SIF1-3 the drawing defines; then two chairs
            string output = WithMessageBoxAnswers(new[] { "No", "Yes" }, AcadTools.Script(ZxfLoad("TEK,CHR200,TST,200,0,0,0,A1", "TEK,CHR200,TST,300,0,0,0,A2"),
                new[] { "-INSERT", "SIF1-3=" + Path.Combine(home, "CHR200-3D.dxf"), "^C" }, InsertFrom("SIF1-2D", "CHR200-2D.dxf", "100,0", "1", "SIF1.SIF", "TEK", "TST"),
                new[] { "2DTO3D", "100,0", "200,0", "300,0", "", "dlg:wait", "dlg:wait" }));

            Assert.DoesNotContain("Error", output);
            Assert.Single(Inserts(output, "SIF1-2D"));
            Assert.Contains("PST1=\"A2\"", At(Inserts(output, "CHR200-3D-3"), "300,0,0"));
            Assert.Empty(Inserts(output, "CHR200-2D"));
        }

        [Fact]
        public void ThreeDTo2DConvertsEverySymbolWithItsOwnTagsAndOptions()
        {
            string[] to3D = { "2DTO3D", "200,0", "300,0", "", "dlg:wait", "dlg:wait" };
            // in place: the selection also holds the work surface, a 2D symbol without xData
            string output = WithMessageBoxAnswers(new[] { "No", "Yes", "No", "Yes" }, AcadTools.Script(Placed, to3D, new[] { "3DTO2D", "ALL", "", "dlg:wait", "dlg:wait" }));
            Assert.DoesNotContain("error", output);
            Assert.Empty(Inserts(output, "CHR200-3D-3"));
            Assert.Contains("PST1=\"A1\"", At(Inserts(output, "CHR200-2D"), "200,0,0"));
            Assert.Contains("PSON=\"\\LCK\" PSDESC=\"\" PST1=\"A2\"", At(Inserts(output, "CHR200-2D"), "300,0,0"));
            Assert.Single(Inserts(output, "WKS6030-2D"));

            // as a displaced copy
            output = WithMessageBoxAnswers(new[] { "No", "Yes", "Yes" }, AcadTools.Script(Placed, to3D, new[] { "3DTO2D", "ALL", "", "dlg:wait", "0,0", "0,100" }));
            Assert.DoesNotContain("error", output);
            Assert.Contains("PSON=\"\\BLK\" PSDESC=\"\" PST1=\"A1\"", At(Inserts(output, "CHR200-2D"), "200,100,0"));
            Assert.Contains("PSON=\"\\LCK\" PSDESC=\"\" PST1=\"A2\"", At(Inserts(output, "CHR200-2D"), "300,100,0"));
        }

        [Fact]
        public void ThreeDTo2DInPlaceConvertsItsSymbolsPastA2DSymbolWithTheFullXDataRecord()
        {
            // the chair at 300,0 in 3D; the one at 200,0 stays 2D and takes SXD's full record, which holds no origin at [8]
            string output = WithMessageBoxAnswers(new[] { "No", "Yes", "No", "Yes" }, AcadTools.Script(ZxfLoad("TEK,CHR200,TST,200,0,0,0,A1", "TEK,CHR200,TST,300,0,0,0,A2"),
                new[] { "2DTO3D", "300,0", "", "dlg:wait", "dlg:wait", "SXD", "200,0", "3DTO2D", "ALL", "", "dlg:wait", "dlg:wait" }));

            Assert.Empty(Inserts(output, "CHR200-3D-3"));
            Assert.Contains("PST1=\"A2\"", At(Inserts(output, "CHR200-2D"), "300,0,0"));
            Assert.Contains("(1000 CHR200-2D)(1000 CHR200)", At(Inserts(output, "CHR200-2D"), "200,0,0"));
        }

        [Fact]
        public void ThreeDTo2DInPlaceGivesA3DSymbolWithoutAttributesItsOwnScale()
        {
            // the work surface's 3D symbol file holds no attribute definitions; its 2D symbol is placed at scale 2, after a chair at 1
            File.WriteAllText(Path.Combine(home, "WKS6030-3D.dxf"), "0\nSECTION\n2\nENTITIES\n0\nLINE\n8\n0\n10\n0\n20\n0\n11\n60\n21\n30\n0\nENDSEC\n0\nEOF\n");
            string output = WithMessageBoxAnswers(new[] { "No", "Yes", "No", "Yes" }, AcadTools.Script(ZxfLoad("TEK,CHR200,TST,200,0,0,0,A1"),
                InsertFrom("WKS6030-2D", "WKS6030-2D.dxf", "400,0", "2", "WKS6030", "TEK", "TST"),
                new[] { "2DTO3D", "200,0", "400,0", "", "dlg:wait", "dlg:wait", "3DTO2D", "ALL", "", "dlg:wait", "dlg:wait" }));

            Assert.Empty(Inserts(output, "WKS6030-3D-3"));
            Assert.Contains("scale=2,2,2", At(Inserts(output, "WKS6030-2D"), "400,0,0"));
        }

        [Fact]
        public void PsUpgradeDwgReplacesEachSymbolOnceAndLeavesPartsTheCatalogNoLongerHolds()
        {
            // the work surfaces (200,0 400,0 500,0) are upgraded; the chair between them has left the catalog
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Autodesk.AutoCAD.ApplicationServices.CommandEventHandler dropChair = (s, e) =>
            {
                if (e.GlobalCommandName != "ZXFLOAD") return;
                string catalog = File.ReadAllText(Catalog);
                int start = catalog.IndexOf("<Part><Name>CHR200");
                File.WriteAllText(Catalog, catalog.Remove(start, catalog.IndexOf("</Part>", start) + 7 - start));
                prideRa.CatalogPaletteControl.catalogReaderControl1.GetServerInformation();
            };
            doc.CommandEnded += dropChair;
            string output;
            try
            {
                output = Run(AcadTools.Script(ZxfLoad("TEK,WKS6030,TST,200,0,0,0,A1", "TEK,CHR200,TST,300,0,0,0,A2", "TEK,WKS6030,TST,400,0,0,0,A3", "TEK,WKS6030,TST,500,0,0,0,A4"),
                    new[] { "psUpgradeDwg", "ALL", "" }, Part012_prideRaTests.PN("WKS6030", "600,0", "0")));
            }
            finally { doc.CommandEnded -= dropChair; }

            Assert.Contains("PARTNUMB=\"CHR200\"", Assert.Single(Inserts(output, "CHR200-2D")));
            string[] surfaces = Inserts(output, "WKS6030-2D");
            foreach (string at in new[] { "200,0,0", "400,0,0", "500,0,0" })
                Assert.Contains("PARTNUMB=\"WKS6030\"", At(surfaces, at));
            // a part placed after it takes none of the upgraded symbols' tags
            Assert.Contains("PST1=\"\"", At(surfaces, "600,0,0"));
        }

        [Fact]
        public void PsDowngradeDwgPuts3DAndCombinedSymbolsOnTheir2DSymbols()
        {
            string output = Run(AcadTools.Script(new[] { "psPreferences", "3D" }, ZxfLoad("TEK,WKS6030,TST,200,0,0,0,A1"),
                new[] { "psPreferences", "2D3D" }, ZxfLoad("TEK,CHR200,TST,300,0,0,0,A2", "TEK,WKS6030,TST,400,0,0,0,A3"), new[] { "psDowngradeDwg", "psPreferences", "2D" }));

            Assert.Empty(Inserts(output, "WKS6030-3D-3"));
            Assert.Empty(Inserts(output, "TEK_TST_CHR200-2D_CHR200-3D"));
            Assert.Contains("layer=PS-2D", At(Inserts(output, "WKS6030-2D"), "200,0,0"));
            Assert.Contains("PST1=\"A3\"", At(Inserts(output, "WKS6030-2D"), "400,0,0"));
            Assert.Contains("PARTNUMB=\"CHR200\" PSEC=\"TEK\" PSMC=\"TST\"", At(Inserts(output, "CHR200-2D"), "300,0,0"));
        }

        [Fact]
        public void Ps2dTo3dMakesOneSolidOfAWallOfTwoPieces()
        {
            psCommon.Methods.isValidAccessCode = true;
            prideRa.MyPlugin.isAuthorized = true;
            string output = AcadHost.Host.Run(new[] { plugin, typeof(dordeLin.Commands).Assembly }, new[] { "psDrawWall", "dlg:cmbbxWidth=6", "dlg:cmbbxHeight=96",
                "dlg:rdBtnJustifyRight=1", "dlg:rdBtnEndCapNone=1", "dlg:chkbxBreak=0", "dlg:click btnApply", "0,0", "240,0", "240,120", "", "ps2dTo3d" });

            Assert.DoesNotContain("error", output);
            Assert.Contains("extents=(0,0,0)-(240,120,96)", Assert.Single(output.Split('\n'), l => l.StartsWith("  3DSOLID")));
        }

        [Fact]
        public void DxdSavesEachRowOnTheBlockItCameFrom()
        {
            // the chairs carry xData, the work surface between them none; the second row (the chair at 300,0) is edited
            string old = Environment.CurrentDirectory;
            Environment.CurrentDirectory = home;
            string output;
            try
            {
                output = AcadTools.WithLeftForm(f => f is prideRa.DisplayXData, f =>
                {
                    var grid = Part012_prideRaDataLayoutTests.Field<DataGridView>(f, "dataGridView1");
                    grid.Rows[1].Cells["pARTNUMDataGridViewTextBoxColumn"].Value = "CHR201";
                    ((System.Data.DataRowView)grid.Rows[1].DataBoundItem).EndEdit();
                    Part012_prideRaDataLayoutTests.Field<Button>(f, "btnSave").PerformClick();
                }, () => Run(AcadTools.Script(ZxfLoad("TEK,CHR200,TST,200,0,0,0", "TEK,WKS6030,TST,250,0,0,0", "TEK,CHR200,TST,300,0,0,0"),
                    new[] { "SXD", "200,0", "SXD", "300,0", "DXD", "ALL", "", "dlg:wait" })));
            }
            finally { Environment.CurrentDirectory = old; }

            Assert.DoesNotContain("error", output);
            string[] chairs = Inserts(output, "CHR200-2D");
            Assert.Contains("(1000 CHR200-2D)(1000 CHR200)", At(chairs, "200,0,0"));
            Assert.Contains("(1000 CHR200-2D)(1000 CHR201)", At(chairs, "300,0,0"));
            Assert.DoesNotContain("xdata=", Assert.Single(Inserts(output, "WKS6030-2D")));
        }

        [Fact]
        public void NumIncDrawsRectangleSlotAndPolygonBordersAroundTheLabels()
        {
            string output = Run("NumInc", "dlg:cmbBorder=Rectangle", "dlg:nudTextHeight=2", "dlg:click btnOK", "10,10", "",
                "NumInc", "dlg:cmbBorder=Slot", "dlg:nudTextHeight=2", "dlg:click btnOK", "50,10", "",
                "NumInc", "dlg:cmbBorder=Polygon", "dlg:nudPolygonSides=5", "dlg:nudTextHeight=2", "dlg:click btnOK", "100,10", "");

            string[] entities = AcadTools.Entities(output);
            // four sides and two of the slot, five of the pentagon, each a real line; the slot's ends are arcs beside the label
            string[] lines = entities.Where(l => l.StartsWith("LINE")).ToArray();
            Assert.Equal(11, lines.Length);
            Assert.All(lines, l => Assert.Matches(@"from=\(([-\d.]+,[-\d.]+),0\) to=\((?!\1,0\))", l));
            Assert.Equal(2, entities.Count(l => l.StartsWith("ARC") && l.Contains("center=(") && !l.Contains("center=(0,0,0)") && !l.Contains(" r=0 ")));
        }

        [Fact]
        public void SettingsKeepTheirValuesOnceTheCatalogPaletteIsMade()
        {
            // a first start: the palette made (its settings upgraded and saved) in a host whose user has no saved settings yet
            string profile = Path.Combine(home, "profile");
            RunInHostProcess(env => { env["HOME"] = profile; env["XDG_DATA_HOME"] = Path.Combine(profile, "data"); }, "CatInit");

            // what the next start reads
            var saved = System.Xml.Linq.XDocument.Load(Directory.GetFiles(profile, "user.config", SearchOption.AllDirectories).Single())
                .Descendants("prideRa.Properties.Settings").Single().Elements("setting").ToDictionary(e => (string)e.Attribute("name"), e => (string)e.Element("value"));
            Assert.Equal("Select project symbols to replace: ", saved["pSelectToReplace"]);
            Assert.Equal("Description", saved["sDescription"]);
            Assert.Equal("True", saved["isUpgraded"]);
        }
    }
}
