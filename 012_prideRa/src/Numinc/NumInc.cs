using System;
using System.Windows.Forms;

namespace prideRa.Numinc
{
    /// <summary>
    /// NumInc's settings dialog: the label's prefix, middle and suffix, which of them step and by
    /// how much, the border and the text height. GetFormData hands them on as a NumIncObj.
    /// </summary>
    public class NumInc : Form
    {
        private TextBox txtPrefix, txtMiddle, txtSuffix;
        private CheckBox chkPrefix, chkMiddle, chkSuffix;
        private NumericUpDown nudIncrement, nudTextHeight;
        private ComboBox cmbBorder;
        private Button btnOK, btnCancel;

        public NumInc()
        {
            Text = "Numeric Increment";
            ClientSize = new System.Drawing.Size(300, 220);
            txtPrefix = new TextBox { Name = "txtPrefix", Left = 95, Top = 10, Width = 120 };
            txtMiddle = new TextBox { Name = "txtMiddle", Text = "1", Left = 95, Top = 40, Width = 120 };
            txtSuffix = new TextBox { Name = "txtSuffix", Left = 95, Top = 70, Width = 120 };
            chkPrefix = new CheckBox { Name = "chkPrefix", Text = "Step", Left = 225, Top = 10, Width = 65 };
            chkMiddle = new CheckBox { Name = "chkMiddle", Text = "Step", Left = 225, Top = 40, Width = 65, Checked = true };
            chkSuffix = new CheckBox { Name = "chkSuffix", Text = "Step", Left = 225, Top = 70, Width = 65 };
            nudIncrement = new NumericUpDown { Name = "nudIncrement", Left = 95, Top = 100, Width = 120, Minimum = -1000, Maximum = 1000, Value = 1 };
            cmbBorder = new ComboBox { Name = "cmbBorder", Left = 95, Top = 130, Width = 120, DropDownStyle = ComboBoxStyle.DropDownList };
            cmbBorder.Items.AddRange(Enum.GetNames(typeof(BorderType)));
            cmbBorder.SelectedItem = BorderType.None.ToString();
            nudTextHeight = new NumericUpDown { Name = "nudTextHeight", Left = 95, Top = 160, Width = 120, DecimalPlaces = 2, Maximum = 10000 };
            string[] labels = { "Prefix", "Middle", "Suffix", "Increment", "Border", "Text height" };
            for (int i = 0; i < labels.Length; i++)
                Controls.Add(new Label { Text = labels[i], Left = 10, Top = 14 + 30 * i, Width = 80 });
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 135, Top = 190, Width = 75, DialogResult = DialogResult.OK };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 215, Top = 190, Width = 75, DialogResult = DialogResult.Cancel };
            Controls.AddRange(new Control[] { txtPrefix, txtMiddle, txtSuffix, chkPrefix, chkMiddle, chkSuffix, nudIncrement, cmbBorder, nudTextHeight, btnOK, btnCancel });
            AcceptButton = btnOK;
            CancelButton = btnCancel;
        }

        public NumIncObj GetFormData()
        {
            NumIncObj no = new NumIncObj();
            no.Prefix = txtPrefix.Text;
            no.Middle = txtMiddle.Text;
            no.Suffix = txtSuffix.Text;
            no.PrefixIncrement = chkPrefix.Checked;
            no.MiddleIncrement = chkMiddle.Checked;
            no.SuffixIncrement = chkSuffix.Checked;
            no.Increment = (int)nudIncrement.Value;
            no.BorderOption = (BorderType)Enum.Parse(typeof(BorderType), (string)cmbBorder.SelectedItem);
            no.IsBorderNeeded = no.BorderOption != BorderType.None;
            no.IsTextHeightByStyle = nudTextHeight.Value == 0;
            no.TextHeight = (double)nudTextHeight.Value;
            return no;
        }
    }
}
