// Drives a plug-in command through the AutoCAD stand-in's host, with scripted answers, and reads the drawing back.
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Xunit;

public class AutoCADHostTests
{
    [Fact]
    public void TestCreateLayer_RunFromTheScript_AddsTheTypedLayerToTheDrawing()
    {
        var output = AcadHost.Host.Run(new[] { typeof(layerTools.Commands).Assembly }, new[] { "testCreateLayer", "Walls Ext" });

        Assert.Contains("Enter name of new layer to be created: Walls Ext", output);
        var db = Application.DocumentManager.MdiActiveDocument.Database;
        using (var tr = db.TransactionManager.StartTransaction())
        {
            var layers = (LayerTable)tr.GetObject(db.LayerTableId, OpenMode.ForRead);
            Assert.True(layers.Has("Walls Ext"));
            var layer = (LayerTableRecord)tr.GetObject(layers["Walls Ext"], OpenMode.ForRead);
            Assert.Equal(7, layer.Color.ColorIndex);
            Assert.Equal("Continuous", ((LinetypeTableRecord)tr.GetObject(layer.LinetypeObjectId, OpenMode.ForRead)).Name);
        }
    }
}
