// Drives a plug-in command through the AutoCAD stand-in's host, with scripted answers, and reads the drawing back.
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using CSharpTests;
using Xunit;

/// <summary>
/// Each test runs a script in the host and asserts on its echoed output, its entity listing or the
/// drawing itself; a script line answers the next prompt, and lines prefixed dlg: act on the dialog
/// that is open.
/// </summary>
public class AutoCADHostTests
{
    [Fact]
    public void TestCreateLayer_RunFromTheScript_AddsTheTypedLayerToTheDrawing()
    {
        // The second script line answers the command's name prompt, and the whole line, space
        // included, becomes the layer name.
        var output = AcadHost.Host.Run(new[] { typeof(layerTools.Commands).Assembly }, new[] { "testCreateLayer", "Walls Ext" });

        Assert.Contains("Enter name of new layer to be created: Walls Ext", output);
        // The layer is checked in the drawing that is left as the active document after Run
        // returns, read in its own transaction.
        var db = Application.DocumentManager.MdiActiveDocument.Database;
        using (var tr = db.TransactionManager.StartTransaction())
        {
            var layers = (LayerTable)tr.GetObject(db.LayerTableId, OpenMode.ForRead);
            Assert.True(layers.Has("Walls Ext"));
            var layer = (LayerTableRecord)tr.GetObject(layers["Walls Ext"], OpenMode.ForRead);
            // Besides the name, the new layer must have colour index 7 and the Continuous
            // linetype.
            Assert.Equal(7, layer.Color.ColorIndex);
            Assert.Equal("Continuous", ((LinetypeTableRecord)tr.GetObject(layer.LinetypeObjectId, OpenMode.ForRead)).Name);
        }
    }

    [Fact]
    public void KeywordsTypedDuringADragReachTheJig()
    {
        // CLose during 026's wall drag closes the room at its start point
        string output = Part026_dordeLinTests.Run(AcadTools.Script(Part026_dordeLinTests.settings, new[] { "20,20", "260,20", "260,140", "20,140", "CL" }));
        Assert.Contains(output.Split('\n'), l => l.Contains("from=(20,140,0) to=(20,20,0)"));
        // Swing during the door's drag turns it to the next swing
        output = Part026_dordeLinTests.Run(AcadTools.Script(Part026_dordeLinTests.wall, new[] { "psDrawDoor", "dlg:click btnApply", "120,0", "S", "100,0" }));
        Assert.Contains("(1000 DoorLR)", output);
    }

    [Fact]
    public void NumIncCentresTheCircleOnItsText()
    {
        // With text height 2 placed at 10,10, the circle's centre is at (12.4,11): x is 10 + 2.4,
        // the same as the radius, and y is 10 + 1, half the text height.
        string output = AcadHost.Host.Run(new[] { typeof(prideRa.Commands).Assembly }, new[] { "NumInc", "dlg:txtPrefix=A-", "dlg:cmbBorder=Circle", "dlg:nudTextHeight=2", "dlg:click btnOK", "10,10", "" });
        Assert.Contains(" center=(12.4,11,0) r=2.4", output);
    }

    [Fact]
    public void PsSetLayersReopenedUnchangedShowsNoColorConflict()
    {
        // The layer dialog is applied unchanged twice, and the second run must not raise the
        // colour conflict message.
        string output = Part026_dordeLinTests.Run("psSetLayers", "dlg:click btnApply", "psSetLayers", "dlg:click btnApply");
        Assert.DoesNotContain("Layer Color Conflict", output);
    }

    [Fact]
    public void WindowsAndCrossingsSelectBlockReferencesByTheirContents()
    {
        // The window from 4,4 to 6,6 encloses the callout at 5,5, the empty line ends the
        // selection and 2 is the scale, so the callout's insert must end at scale 2 on all axes.
        string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "ssGetAtPoint2", "5,5", "scaleBlocks", "W 4,4 6,6", "", "2" }));
        Assert.Contains("Entitys at point selected: 2", output);
        Assert.Contains("block=callout at=(5,5,0) rot=0 scale=2,2,2", output);
    }

    [Fact]
    public void ThreeDTo2DsCopyLeavesTheOriginalItsAttributes()
    {
        using (new Part012_prideRaTests())
        {
            // 2DTO3D in place, then 3DTO2D on a copy moved by 100,0: the copy is erased and replaced by a 2D symbol
            string output = Part012_prideRaTests.WithMessageBoxAnswers(new[] { "No", "Yes", "Yes" }, AcadTools.Script(Part012_prideRaTests.placed,
                new[] { "2DTO3D", "L", "", "dlg:wait", "dlg:wait", "LIST", "3DTO2D", "L", "", "dlg:wait", "0,0", "100,0" }));
            // The one 2D insert sits at (110,10,0), moved by the 100,0 displacement.
            Assert.Contains("at=(110,10,0)", Assert.Single(Part012_prideRaTests.Inserts(output, "NSAMF1FP-2D")));
            string[] original = Part012_prideRaTests.Inserts(output, "NSAMF1FP-3D-3");
            Assert.Equal(2, original.Length);
            Assert.Contains("PARTNUMB=", original[1]);
            // Both listed lines for the 3D block must match, and the second carries PARTNUMB=, so
            // converting the copy leaves the original's attributes as they were.
            Assert.Equal(original[0], original[1]);
        }
    }

    [Fact]
    public void PsUpgradeDwgRebuildsTheSymbolsOnTheConversionLayer()
    {
        using (new Part012_prideRaTests())
        {
            // L selects the last entity and the empty line ends the selection.
            string output = Part012_prideRaTests.Run(AcadTools.Script(Part012_prideRaTests.placed, new[] { "psUpgradeDwg", "L", "" }));
            Assert.Contains("layer=PM_CONVERTED", Assert.Single(Part012_prideRaTests.Inserts(output, "NSAMF1FP-2D")));
        }
    }
}
