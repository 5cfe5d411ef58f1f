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
    }
}
