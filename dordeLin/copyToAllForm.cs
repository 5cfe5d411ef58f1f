/*
 * Fills a drop-down with each row label from LayersSetArchForm.allUCs, in list order. On OK, the
 * chosen row's layer selection, colour and linetype are copied into every other row, as chosen by
 * three check boxes. Colour and linetype are applied through LayersSetArchForm.setColor and
 * setLinetype. Layer copying starts off, while colour and linetype start on.
 */
using System;
using System.Windows.Forms;

namespace dordeLin
{
    /// <summary>
    /// Copies the layer, colour and/or linetype of one row of the layer settings dialog
    /// (LayersSetArchForm.allUCs) to every other row.
    /// </summary>
    public class copyToAllForm : Form
    {
        private ComboBox cmbBxFrom = new ComboBox { Name = "cmbBxFrom", DropDownStyle = ComboBoxStyle.DropDownList, Location = new System.Drawing.Point(12, 12), Width = 232 };
        private CheckBox chkBxLayer = new CheckBox { Name = "chkBxLayer", Text = "Layer", Location = new System.Drawing.Point(12, 44), AutoSize = true };
        private CheckBox chkBxColor = new CheckBox { Name = "chkBxColor", Text = "Color", Checked = true, Location = new System.Drawing.Point(90, 44), AutoSize = true };
        private CheckBox chkBxLinetype = new CheckBox { Name = "chkBxLinetype", Text = "Linetype", Checked = true, Location = new System.Drawing.Point(168, 44), AutoSize = true };

        public copyToAllForm()
        {
            Button btnApply = new Button { Name = "btnApply", Text = "OK", Location = new System.Drawing.Point(158, 76), Size = new System.Drawing.Size(86, 30) };
            Button btnCancel = new Button { Name = "btnCancel", Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(66, 76), Size = new System.Drawing.Size(86, 30) };
            // Items are added in allUCs order, so the drop-down index maps straight to an allUCs
            // entry in btnApply_Click. The list must not change while this form is open.
            foreach (layerUC uc in LayersSetArchForm.allUCs)
            {
                cmbBxFrom.Items.Add(uc.lblContent.Text);
            }
            // Setting index 0 throws ArgumentOutOfRangeException when allUCs is empty, so the form
            // needs at least one row.
            cmbBxFrom.SelectedIndex = 0;
            Controls.AddRange(new Control[] { cmbBxFrom, chkBxLayer, chkBxColor, chkBxLinetype, btnApply, btnCancel });
            Text = "Copy To All";
            ClientSize = new System.Drawing.Size(256, 118);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            AcceptButton = btnApply;
            CancelButton = btnCancel;
            btnApply.Click += btnApply_Click;
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            layerUC from = LayersSetArchForm.allUCs[cmbBxFrom.SelectedIndex];
            foreach (layerUC uc in LayersSetArchForm.allUCs)
            {
                // Rows are compared by reference, so the source row is skipped even if another row
                // shares its label.
                if (uc == from) continue;
                if (chkBxLayer.Checked) uc.cmbBxLayerName.SelectedItem = from.cmbBxLayerName.SelectedItem;
                // A source row whose clr is still null is skipped for colour. Otherwise the colour
                // is passed as strings of its method, index and R, G, B parts.
                if (chkBxColor.Checked && null != from.clr) LayersSetArchForm.setColor(uc, from.clr.ColorMethod.ToString(), from.clr.ColorIndex.ToString(), from.clr.ColorValue.R.ToString(), from.clr.ColorValue.G.ToString(), from.clr.ColorValue.B.ToString());
                // Linetype is copied by name, and only when the source row has a linetype record.
                if (chkBxLinetype.Checked && from.ltr != null) LayersSetArchForm.setLinetype(uc, from.ltr.Name);
            }
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
