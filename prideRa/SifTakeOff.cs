/*
 * Builds a small dialog in code and, on Save, turns the selection held since construction into a
 * SIF text file. The selected ids are narrowed to project symbols and read into psSymbol objects.
 * Those are grouped, each group is written as a block of key=value lines, and the Editor reports
 * how many entries were written. Browse only fills the file name box.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;

using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

using psAcCommon;

namespace prideRa
{
    /// <summary>
    /// SifOut's dialog: writes a SIF take-off of the selected project symbols, one entry per part
    /// number, catalog and option string, with the count as its quantity. The keys are the ones
    /// SIFTODWG reads back (PN, PD, MC for the catalog code, QT, TG, T3-T5, ON).
    /// </summary>
    public class SifTakeOff : Form
    {
        private readonly PromptSelectionResult selection;
        private TextBox txtFileName;
        private Button btnBrowse;
        private Button btnSave;
        private Button btnCancel;

        public SifTakeOff(PromptSelectionResult psr)
        {
            selection = psr;
            Text = "SIF Take-Off";
            ClientSize = new System.Drawing.Size(420, 80);
            txtFileName = new TextBox { Name = "txtFileName", Left = 10, Top = 12, Width = 320 };
            btnBrowse = new Button { Name = "btnBrowse", Text = "Browse", Left = 335, Top = 10, Width = 75 };
            btnSave = new Button { Name = "btnSave", Text = "Save", Left = 255, Top = 45, Width = 75 };
            // Giving this button DialogResult.Cancel and making it the CancelButton lets both a
            // click and the Esc key close the dialog without writing anything.
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 335, Top = 45, Width = 75, DialogResult = DialogResult.Cancel };
            btnBrowse.Click += btnBrowse_Click;
            btnSave.Click += btnSave_Click;
            Controls.AddRange(new Control[] { txtFileName, btnBrowse, btnSave, btnCancel });
            CancelButton = btnCancel;
        }

        private void btnBrowse_Click(object sender, EventArgs e)
        {
            using (SaveFileDialog sfd = new SaveFileDialog { Filter = "SIF|*.sif" })
            {
                if (sfd.ShowDialog() == DialogResult.OK)
                    txtFileName.Text = sfd.FileName;
            }
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            // If the file name fails this check, Save does nothing and the dialog stays open.
            if (!Common.valid.str(txtFileName.Text))
                return;
            List<psSymbol> symbols = new List<psSymbol>();
            foreach (ObjectId id in selection.Value.GetObjectIds())
            {
                if (psAcCommon.Methods.isThisAProjectSymbol(id))
                    symbols.Add(getPsSymbolMethods.getPsSymbol(id, null, false));
            }
            List<string> lines = new List<string>();
            // Symbols for which getPsSymbol returned null are dropped. The anonymous key compares
            // its three values, so symbols that differ only in options form separate entries:
            // three symbols sharing part number and catalog, two with options A and one with none,
            // give QT=2 and QT=1.
            foreach (var part in symbols.Where(s => s != null).GroupBy(s => new { s.partNumber, s.catalogCode, s.options }))
            {
                // Description and tags come only from the first symbol of each group.
                psSymbol ps = part.First();
                lines.Add("PN=" + ps.partNumber);
                lines.Add("PD=" + ps.description);
                lines.Add("MC=" + ps.catalogCode);
                lines.Add("QT=" + part.Count());
                lines.Add("TG=" + ps.tag1);
                lines.Add("T3=" + ps.tag3);
                lines.Add("T4=" + ps.tag4);
                lines.Add("T5=" + ps.tag5);
                // Options are split on backslashes with empty pieces dropped, so \,\A\B\ writes
                // ON=, then ON=A and ON=B.
                foreach (string option in (ps.options ?? "").Split(new[] { '\\' }, StringSplitOptions.RemoveEmptyEntries))
                    lines.Add("ON=" + option);
            }
            // WriteAllLines replaces any existing file, and a selection with no project symbols
            // still writes an empty file.
            File.WriteAllLines(txtFileName.Text, lines);
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(
                "\n{0} parts written to {1}", lines.Count(l => l.StartsWith("PN=")), txtFileName.Text);
            DialogResult = DialogResult.OK;
        }
    }
}
