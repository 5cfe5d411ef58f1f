/*
 * Builds three drop-down lists over UText.attTags, each preselected from the current
 * uTextAttTag1-3, and on OK copies the chosen indexes back to those fields.
 */
using System;
using System.Windows.Forms;

namespace prideRa
{
    /// <summary>
    /// uText's dialog: chooses which symbol value (UText.attTags) each of the three user text
    /// labels shows. OK leaves the choices in UText.uTextAttTag1-3; Cancel leaves them at -1.
    /// </summary>
    public class uTextForm : Form
    {
        private ComboBox[] cmbBxLabels = new ComboBox[3];
        private Button btnOK;
        private Button btnCancel;

        public uTextForm()
        {
            Text = UText.title + " " + UText.version;
            ClientSize = new System.Drawing.Size(300, 145);
            int[] current = { UText.uTextAttTag1, UText.uTextAttTag2, UText.uTextAttTag3 };
            for (int i = 0; i < cmbBxLabels.Length; i++)
            {
                Controls.Add(new Label { Text = "User Text " + (i + 1), Left = 10, Top = 14 + 30 * i, Width = 80 });
                cmbBxLabels[i] = new ComboBox { Name = "cmbBxLabel" + (i + 1), Left = 95, Top = 10 + 30 * i, Width = 195, DropDownStyle = ComboBoxStyle.DropDownList };
                cmbBxLabels[i].Items.AddRange(UText.attTags);
                // Unset or out-of-range indexes fall back to the last tag. For example, with four
                // tags a stored 7 or -1 selects index 3.
                cmbBxLabels[i].SelectedIndex = current[i] > -1 && current[i] < UText.attTags.Length ? current[i] : UText.attTags.Length - 1;
                Controls.Add(cmbBxLabels[i]);
            }
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 135, Top = 110, Width = 75 };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 215, Top = 110, Width = 75, DialogResult = DialogResult.Cancel };
            btnOK.Click += btnOK_Click;
            Controls.AddRange(new Control[] { btnOK, btnCancel });
            CancelButton = btnCancel;
            // This runs after the old values were copied into current, so the lists still show
            // them while the fields read -1. Closing the dialog any way other than OK therefore
            // leaves all three at -1.
            UText.uTextAttTag1 = UText.uTextAttTag2 = UText.uTextAttTag3 = -1;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // Each index is a position in attTags, because the items were added from that array in
            // order.
            UText.uTextAttTag1 = cmbBxLabels[0].SelectedIndex;
            UText.uTextAttTag2 = cmbBxLabels[1].SelectedIndex;
            UText.uTextAttTag3 = cmbBxLabels[2].SelectedIndex;
            DialogResult = DialogResult.OK;
        }
    }
}
