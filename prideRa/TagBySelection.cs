/*
 * Asks for a tag number, then a value, then a selection of project symbol inserts, and writes the
 * value into that tag attribute on each selected insert within one transaction. A cancel at any
 * prompt, or an empty selection, ends the command before anything is changed.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    /// <summary>
    /// tagBySelection: sets one tag (1 to 5) of the project symbols the user selects to a typed
    /// value.
    /// </summary>
    public static class TagBySelection
    {
        public static void tagBySelectionMethod()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            PromptIntegerOptions pio = new PromptIntegerOptions("\nTag number (1-5): ");
            // The limits keep the number within 1 to 5, so pir.Value - 1 always indexes the
            // five-entry table below.
            pio.LowerLimit = 1;
            pio.UpperLimit = 5;
            PromptIntegerResult pir = ed.GetInteger(pio);
            if (pir.Status != PromptStatus.OK)
                return;
            PromptStringOptions pso = new PromptStringOptions($"\nTag {pir.Value} value: ");
            // AllowSpaces lets the value contain spaces instead of ending input at the first one.
            pso.AllowSpaces = true;
            PromptResult pr = ed.GetString(pso);
            if (pr.Status != PromptStatus.OK)
                return;
            ObjectIdCollection ids = psAcCommon.Selection.ssGetPsInserts("Select ProjectSymbols to tag: ");
            if (ids == null || ids.Count == 0)
                return;
            System.Func<Transaction, BlockReference, AttributeReference>[] tags = { psAcCommon.Methods.getTag1Attribute, psAcCommon.Methods.getTag2Attribute, psAcCommon.Methods.getTag3Attribute, psAcCommon.Methods.getTag4Attribute, psAcCommon.Methods.getTag5Attribute };
            int count = 0;
            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                foreach (ObjectId id in ids)
                {
                    // A null attribute means the insert has no such tag, so it is skipped and not
                    // counted.
                    AttributeReference ar = tags[pir.Value - 1](tr, (BlockReference)tr.GetObject(id, OpenMode.ForRead));
                    if (ar != null)
                    {
                        ar.UpgradeOpen();
                        ar.TextString = pr.StringResult;
                        count++;
                    }
                }
                // Without Commit, the text changes would be discarded when the transaction is
                // disposed.
                tr.Commit();
            }
            ed.WriteMessage($"\n{count} symbols tagged.");
        }
    }
}
