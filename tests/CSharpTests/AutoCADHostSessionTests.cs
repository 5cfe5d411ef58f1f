// Drives plug-in commands through the AutoCAD stand-in's host where the session around them matters: a saved drawing
// reopened, the new drawing's viewport, a typical written and placed back, the mouse-button menu, errors in dialogs
// and the message loop after a command.
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace CSharpTests
{
    public class AutoCADHostSessionTests
    {
        [Fact]
        public void DrawingSavedWithPlacedSymbolsReopensAndTakesMore()
        {
            string dwg = Path.Combine(Path.GetTempPath(), "reopen-" + Guid.NewGuid().ToString("N") + ".dwg");
            using (new Part012_prideRaTests())
            {
                try
                {
                    string[] saved = Part012_prideRaTests.Inserts(Part012_prideRaTests.Run(AcadTools.Script(Part012_prideRaTests.placed, new[] { "SAVEAS", dwg })), "NSAMF1FP-2D");
                    string[] reopened = Part012_prideRaTests.Inserts(Part012_prideRaTests.RunOn(dwg, Part012_prideRaTests.placed), "NSAMF1FP-2D");

                    Assert.NotEmpty(saved);
                    Assert.Subset(reopened.ToHashSet(), saved.ToHashSet());
                    Assert.True(reopened.Length > saved.Length);
                }
                finally { File.Delete(dwg); }
            }
        }

        [Fact]
        public void PlanViewInANewDrawingFindsItsViewportIn2dWireframe()
        {
            string output = Part012_prideRaDataLayoutTests.Run("PROGRAM", "prjwrksp", "addSysVarAppEvent", "VPOINT", "1,-1,1", "PLAN", "W", "removeSysVarAppEvent");

            Assert.Contains("Command: removeSysVarAppEvent", output);
            Assert.Equal("2dWireframe", aCommon.VisualStyles.getVisualStyle());
        }

        [Fact]
        public void TypicalPlacedFromThePaletteHasItsPickedBasePointAtThePlacedPoint()
        {
            using (var t = new Part012_prideRaDataLayoutTests())
            {
                // a label beside the desks, as in the typical's own test
                Part012_prideRaDataLayoutTests.Run(AcadTools.Script(t.desks, new[] { "NumInc", "dlg:click btnOK", "150,40", "", "psMakeTypical" }));
                Part012_prideRaDataLayoutTests.ViewAroundTheDesks();
                // made in the typicals' root, picked in the tree (the palette is left with its root picked again)
                var tree = (TreeView)prideRa.makeTypical.psPalette.Controls.Find("trVwTypicals", true)[0];
                Part012_prideRaDataLayoutTests.Pick(tree.Nodes[0]);
                string name = "Pod" + Guid.NewGuid().ToString("N").Substring(0, 8);
                Part012_prideRaDataLayoutTests.Click(prideRa.makeTypical.psPalette, "btnMakeTypical", "dlg:txtbxNewTypicalName=" + name, "dlg:click btnSelect", "10,10", "100,10", "", "dlg:click btnInsertionPoint", "10,10", "dlg:click btnApply");
                Part012_prideRaDataLayoutTests.Pick(tree.Nodes.Find(name + ".dwg", true).Single());
                Part012_prideRaDataLayoutTests.Click(prideRa.makeTypical.psPalette, "btnPlace", "20,20", "0", "^C");
                Part012_prideRaDataLayoutTests.Pick(tree.Nodes[0]);

                Assert.Contains(Part012_prideRaDataLayoutTests.Inserts(AcadHost.Host.Listing(AcadTools.Db)), l => l.Contains("block=" + name + " at=(20,20,0) "));
            }
        }

        [Fact]
        public void DistanceInputOnTheMouseButtonMenuRunsItsDialog()
        {
            // in a host of its own, whose aCommon starts with the menu file ACAD.cuix (a new one) in its working folder
            string folder = Path.Combine(Path.GetTempPath(), "cui-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            string menu = Path.Combine(folder, "ACAD.cuix");
            File.WriteAllText(menu, "");
            string bin = Path.GetDirectoryName(typeof(aCommon.Methods).Assembly.Location);
            var start = new System.Diagnostics.ProcessStartInfo("mono", $"\"{Path.Combine(bin, "acadhost.exe")}\" \"{typeof(aCommon.Methods).Assembly.Location}\"") { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true, WorkingDirectory = folder };
            try
            {
                string output;
                using (var host = System.Diagnostics.Process.Start(start))
                {
                    host.StandardInput.WriteLine("'distanceInput");
                    host.StandardInput.Close();
                    output = host.StandardOutput.ReadToEnd();
                    Assert.True(host.WaitForExit(60000));
                }
                var item = new Autodesk.AutoCAD.Customization.CustomizationSection(menu).MenuGroup.MouseButtons[2].ButtonItems[0].MenuMacroReference.macro;

                Assert.Equal("Distance Input", item.Name);
                Assert.Equal("'distanceInput", item.Command);
                Assert.Contains("Command: 'distanceInput\n[dialog inputForm \"Distance Input\"]", output);
            }
            finally { Directory.Delete(folder, true); }
        }

        [Fact]
        public void HostEndsCleanlyAfterAMessageBoxClosedWithOk()
        {
            // in hosts of their own, several, since the finalizers at exit that ended the run come in no set order
            string other = Path.Combine(Path.GetTempPath(), "layers-" + Guid.NewGuid().ToString("N") + ".ini");
            File.WriteAllText(other, "");
            var start = new System.Diagnostics.ProcessStartInfo("mono", $"\"{Path.Combine(Path.GetDirectoryName(typeof(dordeLin.Commands).Assembly.Location), "acadhost.exe")}\" \"{typeof(dordeLin.Commands).Assembly.Location}\"") { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true };
            try
            {
                for (int i = 0; i < 10; i++)
                    using (var host = System.Diagnostics.Process.Start(start))
                    {
                        // the import's message box (not the file it asks for) answered with OK
                        host.StandardInput.Write("psSetLayers\ndlg:click btnImport\nfile:" + other + "\ndlg:ok\ndlg:cancel\n");
                        host.StandardInput.Close();
                        host.StandardOutput.ReadToEnd();
                        Assert.True(host.WaitForExit(60000));
                        Assert.Equal(0, host.ExitCode);
                    }
            }
            finally { File.Delete(other); }
        }

        [Fact]
        public void WallDialogShowsWhatItsApplyThrewAndStaysUp()
        {
            string output = AcadHost.Host.Run(new[] { typeof(dordeLin.Commands).Assembly },
                new[] { "psDrawWall", "dlg:cmbbxWidth=abc", "dlg:click btnApply", "dlg:cmbbxWidth=6", "dlg:click btnApply", "0,0", "240,0", "" });

            Assert.Contains("dlg:click btnApply\n\n; error: Exception: eInvalidInput\ndlg:cmbbxWidth=6", output);
            Assert.Contains(AcadTools.Entities(output), l => l.StartsWith("LINE") && l.Contains("(1000 wallSegment)"));
        }

        [Fact]
        public void BuilderHiddenForItsPrintPreviewComesBackOnceThePreviewCloses()
        {
            // a saved type (a 30" frame) that the builder opens at start
            string project = Path.Combine(Path.GetTempPath(), "pb-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(project);
            File.WriteAllText(Path.Combine(project, "T1.pty"), "[PanelBuilder Info]\nName=ProjectPanel for Selrilia Leverage\nPanel Type=T1\n[Panels]\nBase Height=30\nTotal Height=30\n" +
                "Total Stack Height=0\nCatalogCode=TLE\nTop Trim Special=False\nTop Trim=2\n0_trON_Complete=False\n0_trON_Counter=0\n0_trGtable_Counter=0\n0_Visible=True\n" +
                "0_pHeightSTR=30\n0_pType=2\n0_pColor=8421504\n0_pPartNumber=KPWT30xx\n0_pFlattened=True\n0_Special=False\n0_pFrameStyle=1\n0_pComplete=False\n" +
                "0_pONCounter=0\n0_pGtableCounter=0\n1_Visible=False\n2_Visible=False\n3_Visible=False\n");
            string ini = SelreBex.v8.cComm.iniPath("WELVOVO"), saved = File.ReadAllText(ini);
            var running = typeof(PBCAD.v8.PBCAD.v8.MyCommands).Assembly.GetType("PBCAD.v8.cDeclare").GetField("InstanceIsRuning", BindingFlags.NonPublic | BindingFlags.Static);
            bool previewed = false, back = false;
            string output;
            try
            {
                SelreBex.v8.cComm.INI_Write("WELVOVO", "Project Path", project, ini);
                SelreBex.v8.cComm.INI_Write("WELVOVO", "Current Selected Type", "T1", ini);
                Form seen = null;
                using (var timer = new Timer { Interval = 100 })
                {
                    timer.Tick += (s, e) =>
                    {
                        // the builder is acted on a tick after the host has seen it, from a message loop, not from inside its own code
                        // (it draws with DoEvents)
                        if (new System.Diagnostics.StackTrace().GetFrames().Any(f => f.GetMethod().DeclaringType == typeof(WELVOVO.v8.frmPanelBuilder))) return;
                        var builder = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Visible && f.Text.Contains("Panel Builder"));
                        if (builder == null || builder != seen) { seen = builder; return; }
                        seen = null;
                        Func<string, ToolStripItem> menu = name => (ToolStripItem)builder.GetType().GetProperty(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(builder);
                        // closed on a new type, so the next builder (whose project is "." again) opens none
                        if (previewed) { back = true; menu("mnuNew").PerformClick(); builder.Close(); return; }
                        previewed = true;
                        menu("mnuPreviewPanelType").PerformClick();
                    };
                    timer.Start();
                    // the builder left to the user (the timer), its preview closed, the builder back and left to the user
                    output = AcadHost.Host.Run(new[] { typeof(PBCAD.v8.PBCAD.v8.MyCommands).Assembly }, new[] { "WELVOVO", "dlg:wait", "dlg:cancel", "dlg:wait" });
                    // the command's watch frees the builder for the next WELVOVO on its next tick
                    while (back && (bool)running.GetValue(null)) { Application.DoEvents(); System.Threading.Thread.Sleep(10); }
                }
            }
            finally { File.WriteAllText(ini, saved); Directory.Delete(project, true); }

            Assert.Contains("[dialog PrintPreviewDialog \"Panel Type Preview\"]\ndlg:cancel\n[dialog frmPanelBuilder", output);
            Assert.True(back);
        }
    }
}
