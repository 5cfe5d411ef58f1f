/*
 * Shows five text boxes, prefilled from the tags of the first entry of PsAttributeModifier.pss,
 * and writes their text to the attributes of every entry in that list. Apply may be clicked any
 * number of times, and each click commits its own transaction on the active document. OK applies
 * once more and closes with OK, while Cancel closes without writing.
 */
using System;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;

using psAcCommon;

namespace prideRa
{
    /// <summary>
    /// psAttributeModifier's dialog: the tag values of the first symbol of
    /// PsAttributeModifier.pss (every placed symbol of one part number), applied to all of them.
    /// Cancel hands back to the command, which undoes what was applied.
    /// </summary>
    public class psAttributeModifierForm : Form
    {
        private TextBox[] txtTags = new TextBox[5];
        private Button btnApply;
        private Button btnOK;
        private Button btnCancel;

        public psAttributeModifierForm()
        {
            // Needs at least one entry in pss. The title shows that entry's part number and the
            // count, for example "Modify PN1 (3)".
            psSymbol first = PsAttributeModifier.pss[0];
            Text = "Modify " + first.partNumber + " (" + PsAttributeModifier.pss.Count + ")";
            ClientSize = new System.Drawing.Size(300, 200);
            string[] values = { first.tag1, first.tag2, first.tag3, first.tag4, first.tag5 };
            for (int i = 0; i < txtTags.Length; i++)
            {
                // Each label sits 4 pixels below its box so the text lines up. Each row is 30
                // pixels lower than the one before, so the fifth box starts at 130 and the buttons
                // at 165 clear it.
                Controls.Add(new Label { Text = "Tag " + (i + 1), Left = 10, Top = 14 + 30 * i, Width = 80 });
                txtTags[i] = new TextBox { Name = "txtTag" + (i + 1), Text = values[i], Left = 95, Top = 10 + 30 * i, Width = 195 };
                Controls.Add(txtTags[i]);
            }
            btnApply = new Button { Name = "btnApply", Text = "Apply", Left = 55, Top = 165, Width = 75 };
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 135, Top = 165, Width = 75 };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 215, Top = 165, Width = 75, DialogResult = DialogResult.Cancel };
            btnApply.Click += (s, e) => apply();
            btnOK.Click += (s, e) => { apply(); DialogResult = DialogResult.OK; };
            Controls.AddRange(new Control[] { btnApply, btnOK, btnCancel });
            CancelButton = btnCancel;
        }

        private void apply()
        {
            // The boxes are read at click time, so edits made after an earlier Apply are written
            // on the next one.
            string[] values = Array.ConvertAll(txtTags, t => t.Text);
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            using (Transaction tr = doc.TransactionManager.StartTransaction())
            {
                foreach (psSymbol ps in PsAttributeModifier.pss)
                {
                    // Entries whose id doesn't open as a BlockReference are skipped, and the other
                    // entries are still written.
                    BlockReference br = tr.GetObject(ps.id, OpenMode.ForWrite) as BlockReference;
                    if (br != null)
                        psAcCommon.Methods.setTagAttributeValues(tr, br, values);
                }
                tr.Commit();
            }
        }
    }
}
