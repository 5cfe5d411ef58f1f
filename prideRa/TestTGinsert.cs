using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    /// <summary>
    /// testTGinsert: places OUT's test part at a picked point with its tags (TG) filled in, to try
    /// the tagged insert.
    /// </summary>
    public static class TestTGinsert
    {
        public static void testTGinsertMethod()
        {
            Editor ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            PromptPointResult ppr = ed.GetPoint("\nInsertion point: ");
            if (ppr.Status != PromptStatus.OK)
                return;
            outPN.outPnMethod("TEK", "NSAMF1FP", "TST", ppr.Value.X, ppr.Value.Y, ppr.Value.Z, 0.0, "TG1", "TG2", "TG3", "TG4", "TG5", "");
        }
    }
}
