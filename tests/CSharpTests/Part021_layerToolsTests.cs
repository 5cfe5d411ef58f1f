/*
 * Tests for the layer commands, the entity list dialog and its merge dialog. Each test runs a
 * script through AcadTools.Run on a drawing built by the walls prefix, appends its own command
 * tokens, and reads the LAYERS: and entity lines from the host's output. The list dialog tests
 * first reset that dialog's registry folder with SelectInListDialog, so they start from known
 * saved choices. The merge test drives its form directly after building the drawing. The export
 * test runs in a fresh working folder and deletes it afterwards.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 021 layerTools: the all-layers and selected-layer commands, the listings, the list dialog
    /// and its merge dialog.
    /// </summary>
    public class Part021_layerToolsTests
    {
        /// <summary>Layer WALLS with the marker polyline on it; the callout stays on 0, which is current.</summary>
        static readonly string[] walls = AcadTools.Script(AcadTools.Callout,
            new[] { "testCreateLayer", "WALLS", "testCreateLayer", "DOORS", "CLAYER", "WALLS" }, AcadTools.Marker, new[] { "CLAYER", "0" });

        /// <summary>
        /// Keeps every LAYERS: line in output order, where AcadTools.Layers keeps only the last.
        /// Index i is the state after the (i+1)th LIST, and the index after the last LIST is the
        /// listing the host prints once the script ends.
        /// </summary>
        static string[] LayerLines(string output) => output.Split('\n').Where(l => l.StartsWith("LAYERS:")).ToArray();

        [Fact]
        public void AllLayersAreSwitchedTogether()
        {
            // The three LIST commands snapshot the layers after all off, after all frozen, and
            // after all thawed. The unlock and xref-freeze steps only show up in the closing
            // listing.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "layersAllOff", "LIST", "layersAllOn", "layersAllFreeze", "LIST", "layersAllThaw", "LIST", "layersAllUnlock", "layersAllFreezeXref" }));

            var lines = LayerLines(output);
            // Layer 0 carries no flag: the walls prefix leaves it current, and only WALLS and
            // DOORS are switched.
            Assert.Equal("LAYERS: 0 WALLS[off] DOORS[off]", lines[0]);
            Assert.Equal("LAYERS: 0 WALLS[frozen] DOORS[frozen]", lines[1]);
            Assert.Equal("LAYERS: 0 WALLS DOORS", lines[2]);
            // This is the closing listing, which follows the fourth and last script step, since
            // only three LIST commands ran. Freezing xref layers leaves these plain layers
            // unflagged.
            Assert.Equal("LAYERS: 0 WALLS DOORS", lines[3]);
        }

        [Fact]
        public void LayerOfTheSelectedEntityIsTurnedOffFrozenOrLocked()
        {
            // Each selected-layer command is answered with L, which picks the last entity made:
            // the marker polyline on WALLS. ^C then cancels the command's next prompt. layersAllOn
            // and layersAllThaw undo each step, so every snapshot shows one flag.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "layersOffSelected", "L", "^C", "LIST", "layersAllOn",
                "layersFreezeSelected", "L", "^C", "LIST", "layersAllThaw", "layersLockSelected", "L", "^C" }));

            var lines = LayerLines(output);
            Assert.Equal("LAYERS: 0 WALLS[off] DOORS", lines[0]);
            Assert.Equal("LAYERS: 0 WALLS[frozen] DOORS", lines[1]);
            // Only two LIST commands ran, so index 2 is the closing listing after the lock.
            Assert.Equal("LAYERS: 0 WALLS[locked] DOORS", lines[2]);
        }

        [Fact]
        public void LayersAndTheBlocksUsingLayerZeroAreListed()
        {
            // Lists all layer names, the blocks holding entities on layer 0, and the layer table
            // with state, colour and linetype columns.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "testAllLayers", "testAllBlocksWithLayer", "listAllLayers" }));

            // The names follow the blank line in the order 0, DOORS, WALLS, which differs from the
            // LAYERS: line's creation order.
            Assert.Contains("Command: testAllLayers\n\n0\nDOORS\nWALLS\n", output);
            // Model space holds the callout insert on layer 0; the other names are symbol blocks
            // made by testMakeSymbolsBlocks.
            Assert.Contains("*Model_Space\ncallout\ncalloutArrow\ndetailCutArrow\n", output);
            Assert.Contains("WALLS                On     7      Continuous", output);
        }

        [Fact]
        public void CancelAtTheNewLayerNameEndsCreateLayer()
        {
            // ^C answers the new layer name prompt of testCreateLayer.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "testCreateLayer", "^C", "testAllLayers" }));

            // the line after the cancel runs as a command, not as the name of a new layer
            Assert.Contains("Command: testAllLayers\n\n0\nDOORS\nWALLS\n", output);
            // No fourth layer exists, so the cancelled prompt created nothing.
            Assert.Equal("LAYERS: 0 WALLS DOORS", AcadTools.Layers(output));
        }

        [Fact]
        public void CurrentLayerIsShown()
        {
            // CLAYER DOORS makes DOORS current just before testCurrentLayer runs.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "CLAYER", "DOORS", "testCurrentLayer" }));

            // the host closes the message box; what it shows is the current layer's name
            Assert.Contains("Command: testCurrentLayer\n[dialog MessageBoxForm]", output);
            // Read after Run returns, from the drawing the script left active, so it still sees
            // DOORS as current.
            Assert.Equal("DOORS", layerTools.Methods.currentLayer());
        }

        [Fact]
        public void BlockAllLayersWritesTheEntitiesOfEachLayerToItsOwnDrawing()
        {
            // A GUID in the name gives each run its own temp folder.
            string folder = Path.Combine(Path.GetTempPath(), "layers-" + Guid.NewGuid().ToString("N"));
            // the command makes its fixed output folder, which does not exist yet
            string dwgs = Path.Combine(folder, "C:", "Users", "lorderio", "Documents", "My Dwgs");
            try
            {
                AcadTools.RunInFolder(folder, AcadTools.Script(walls, new[] { "testBlockAllLayers" }));

                // DOORS holds no entities in the walls drawing, so only layer 0 (the callout) and
                // WALLS (the marker) get a drawing each.
                Assert.Equal(new[] { "0.dwg", "WALLS.dwg" }, Directory.GetFiles(dwgs).Select(Path.GetFileName).OrderBy(n => n).ToArray());
            }
            finally
            {
                // Recursive delete removes the nested output folders, and the finally block runs
                // it even when the assertion fails.
                Directory.Delete(folder, true);
            }
        }

        static void SelectInListDialog(string layers)
        {
            // Passing false means a missing folder raises no exception. Wiping the folder keeps
            // earlier tests' saved choices, such as rdBtnErase or chkBxPurge, out of this run.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(layerTools.ListEntitiesOnLayer.regFolder, false);
            // Saves the layer list under previousSelected in the freshly cleared folder.
            Common.Methods.saveLast(layerTools.ListEntitiesOnLayer.regFolder, "previousSelected", layers);
        }

        [Fact]
        public void ListDialogListsSummarisesAndErasesTheEntitiesOnTheSelectedLayer()
        {
            SelectInListDialog("WALLS");
            // Both list and summary are chosen together with erase, then OK confirms.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "listEntitiesOnLayer", "dlg:rdBtnBoth=1", "dlg:rdBtnErase=1", "dlg:click btnOK" }));

            Assert.Contains("[dialog listEntitiesOnLayerForm", output);
            // The summary counts the one polyline on WALLS. The callout insert sits on layer 0, so
            // no INSERT count appears.
            Assert.Contains("\nLWPOLYLINE: 1", output);
            Assert.DoesNotContain("INSERT: 1", output);
            // The last listing lacks the polyline, so it was erased; the insert on layer 0
            // remains.
            Assert.DoesNotContain(AcadTools.Entities(output), l => l.StartsWith("LWPOLYLINE"));
            Assert.Single(AcadTools.Entities(output), l => l.StartsWith("INSERT"));
            // OK stores the chosen erase button as "1" in the registry.
            Assert.Equal("1", Common.Methods.readLast(layerTools.ListEntitiesOnLayer.regFolder, "rdBtnErase"));
        }

        [Fact]
        public void ListDialogWithNoActionChosenDoesNotMakeEraseTheDefault()
        {
            SelectInListDialog("WALLS");
            // Only the summary button is set; no action button is chosen.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "listEntitiesOnLayer", "dlg:rdBtnSummary=1", "dlg:click btnOK" }));

            Assert.Contains("\nLWPOLYLINE: 1", output);
            Assert.Single(AcadTools.Entities(output), l => l.StartsWith("LWPOLYLINE"));
            // SelectInListDialog cleared the folder beforehand, so null means OK wrote no erase
            // value at all.
            Assert.Null(Common.Methods.readLast(layerTools.ListEntitiesOnLayer.regFolder, "rdBtnErase"));
        }

        [Fact]
        public void ListDialogPurgesTheLayersAndBlocksLeftUnusedAfterErasing()
        {
            SelectInListDialog("WALLS");
            // Erase and purge are both ticked in the dialog before OK.
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "listEntitiesOnLayer", "dlg:rdBtnErase=1", "dlg:chkBxPurge=1", "dlg:click btnOK" }));

            Assert.Contains("Deleting layer \"WALLS\".", output);
            // DOORS goes too: it had no entities, so purging leaves only layer 0.
            Assert.Equal("LAYERS: 0", AcadTools.Layers(output));
            Assert.Single(AcadTools.Entities(output), l => l.StartsWith("INSERT") && l.Contains("block=callout"));
            // Searching from the last LAYERS: line limits the check to the final listing. The
            // callout block survives because its insert still uses it.
            Assert.Contains("\nBLOCK callout ", output.Substring(output.LastIndexOf("LAYERS:")));
        }

        [Fact]
        public void ListDialogPurgesWhenThePurgeBoxWasSavedChecked()
        {
            SelectInListDialog("WALLS");
            // The purge box is ticked only through the saved registry value, not by the script.
            Common.Methods.saveLast(layerTools.ListEntitiesOnLayer.regFolder, "chkBxPurge", "1");
            string output = AcadTools.Run(AcadTools.Script(walls, new[] { "listEntitiesOnLayer", "dlg:rdBtnErase=1", "dlg:click btnOK" }));

            Assert.Contains("Deleting layer \"WALLS\".", output);
            Assert.Equal("LAYERS: 0", AcadTools.Layers(output));
        }

        [Fact]
        public void MergeDialogMovesTheEntitiesToTheChosenLayer()
        {
            // Builds the drawing. Run leaves it as the active document, which the form then works
            // on.
            AcadTools.Run(walls);
            // the list dialog opens it for the selected layers (in the host its nested dialog is driven directly)
            using (var merge = new layerTools.mergeLayerDialog(new System.Drawing.Size(300, 300), new System.Drawing.Point(0, 0), false, "WALLS", false))
            {
                // Show is non-modal, so the test keeps control to set the selection and click OK
                // itself.
                merge.Show();
                // The merge targets are the other layers; WALLS, the layer being merged, is not
                // offered.
                Assert.Equal(new[] { "0", "DOORS" }, merge.lstBxMergeTo.Items.Cast<string>().ToArray());
                merge.lstBxMergeTo.SelectedItem = "DOORS";
                merge.btnOK.PerformClick();
                Assert.Equal(System.Windows.Forms.DialogResult.OK, merge.DialogResult);
            }

            // No script runs after the form, so the listing is taken straight from the database.
            // The polyline has moved to DOORS and is still closed.
            Assert.Contains("layer=DOORS closed", AcadTools.Entities(AcadHost.Host.Listing(AcadTools.Db)).Single(l => l.StartsWith("LWPOLYLINE")));
        }

        [Fact]
        public void CommaStringGivesEveryLayerName()
        {
            // Each comma-separated part becomes one element.
            Assert.Equal(new[] { "A", "B", "C" }, layerTools.Methods.commaStrToArray("A,B,C"));
        }
    }
}
