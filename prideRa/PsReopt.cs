/*
 * Picks a symbol and reads new codes, keeping the old options as the default. It builds a
 * ManufactureInformation from the symbol's enterprise, catalog and part number plus those codes.
 * That object goes through the catalog reader control's change handler while
 * OptionView.runOptionView is forced true. Unless the handler marks an error, the string the
 * handler leaves in CatalogPaletteControl.Options is written to the symbol in one transaction.
 */
using System;
using System.Collections.Generic;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

using EnterpriseManagerControl.v8;
using psAcCommon;

namespace prideRa
{
    /// <summary>
    /// PSREOPT: gives a placed project symbol a new set of option codes. The part is priced again
    /// by the catalog with those codes, and the option string the palette reads back is written to
    /// the symbol's options attribute.
    /// </summary>
    public class PsReopt
    {
        public static void PsReoptBlock()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            psSymbol ps = getPsSymbolMethods.selectPsSymbol("Select ProjectSymbol to re-option: ");
            // A null result or a null id means nothing usable was selected.
            if (ps == null || ps.id.IsNull)
                return;

            // The current options appear in angle brackets as the default. With AllowSpaces off, a
            // space ends the input just as Enter does.
            PromptStringOptions pso = new PromptStringOptions(string.Format("\nNew option codes, separated by \\ <{0}>: ", ps.options));
            pso.AllowSpaces = false;
            PromptResult pr = ed.GetString(pso);
            if (pr.Status != PromptStatus.OK)
                return;
            // When Common.valid.str rejects the reply, the symbol's current options are used.
            string codes = Common.valid.str(pr.StringResult) ? pr.StringResult : ps.options;

            // The handler below belongs to the palette's reader control, so the palette is created
            // on demand and kept hidden.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }

            ManufactureInformation mfgInformation = new ManufactureInformation();
            mfgInformation.Code = ps.enterpriseCode;
            mfgInformation.CatalogInfo.Code = ps.catalogCode;
            mfgInformation.PartInformation.Name = ps.partNumber;
            mfgInformation.PartInformation.UpdateDescription = true;
            mfgInformation.PartInformation.PartOptions = new List<PartOptions>();
            // The codes are split on backslashes and empty pieces are dropped. For example, A\B\\C
            // gives A, B and C, and a null string gives no options.
            foreach (string code in (codes ?? "").Split(new[] { '\\' }, StringSplitOptions.RemoveEmptyEntries))
                mfgInformation.PartInformation.PartOptions.Add(new PartOptions { Code = code });

            CatalogReaderControl.MfcInformationDataChangedEventArgs args = new CatalogReaderControl.MfcInformationDataChangedEventArgs();
            args.Count = 1;
            args.mfgInformation = mfgInformation;
            // Re-optioning only refreshes the palette's part data (as optionView's Re-Option does),
            // so the palette places no new part.
            bool runOptionView = OptionView.runOptionView;
            // The previous flag value is restored in the finally block, so an exception in the
            // handler does not leave it forced on.
            OptionView.runOptionView = true;
            try
            {
                CatalogPaletteControl.catalogReaderControl1.c_MfgInformationChanged(mfgInformation, args);
            }
            finally
            {
                OptionView.runOptionView = runOptionView;
            }
            // Only the code "ERROR" stops the command, and in that case the attributes are left
            // untouched.
            if (mfgInformation.ErrorInformation != null && mfgInformation.ErrorInformation.Code == "ERROR")
            {
                ed.WriteMessage("\n" + mfgInformation.ErrorInformation.Message);
                return;
            }

            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                // This writes whatever string the handler left in CatalogPaletteControl.Options.
                psAcCommon.Methods.setOptionAttributeValues(tr, ps.id, CatalogPaletteControl.Options);
                tr.Commit();
            }
            ed.WriteMessage("\n{0} re-optioned: {1}", ps.partNumber, CatalogPaletteControl.Options);
        }
    }
}
