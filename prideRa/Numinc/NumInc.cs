/*
 * A settings window. The constructor places every control at fixed coordinates and gives it its
 * default. GetFormData then copies whatever the controls hold into a new NumIncObj and works out
 * two flags from them: whether a border is needed and whether the text height comes from the
 * style. OK and Cancel carry DialogResult values, which close the form when it is shown modally.
 * GetFormData does not check which button was used.
 */
using System;
using System.Windows.Forms;

namespace prideRa.Numinc
{
    /// <summary>
    /// NumInc's settings dialog: the label's prefix, middle and suffix, which of them step and by
    /// how much, the border (its offset from the text or its fixed size, a polygon's sides) and the
    /// text height. GetFormData hands them on as a NumIncObj.
    /// </summary>
    public class NumInc : Form
    {
        private TextBox txtPrefix, txtMiddle, txtSuffix;
        private CheckBox chkPrefix, chkMiddle, chkSuffix;
        private NumericUpDown nudIncrement, nudTextHeight, nudBorderOffset, nudBorderWidth, nudBorderHeight, nudPolygonSides;
        private RadioButton rdoBorderOffset, rdoBorderFixed;
        private ComboBox cmbBorder;
        private Button btnOK, btnCancel;

        public NumInc()
        {
            Text = "Numeric Increment";
            ClientSize = new System.Drawing.Size(300, 310);
            txtPrefix = new TextBox { Name = "txtPrefix", Left = 95, Top = 10, Width = 120 };
            txtMiddle = new TextBox { Name = "txtMiddle", Text = "1", Left = 95, Top = 40, Width = 120 };
            txtSuffix = new TextBox { Name = "txtSuffix", Left = 95, Top = 70, Width = 120 };
            chkPrefix = new CheckBox { Name = "chkPrefix", Text = "Step", Left = 225, Top = 10, Width = 65 };
            // The Middle box starts as "1" with its Step box checked, and the increment below
            // defaults to 1. An untouched dialog therefore gives a plain counter starting at 1.
            chkMiddle = new CheckBox { Name = "chkMiddle", Text = "Step", Left = 225, Top = 40, Width = 65, Checked = true };
            chkSuffix = new CheckBox { Name = "chkSuffix", Text = "Step", Left = 225, Top = 70, Width = 65 };
            // The increment ranges from -1000 to 1000, so a negative value counts down. Zero is
            // also accepted.
            nudIncrement = new NumericUpDown { Name = "nudIncrement", Left = 95, Top = 100, Width = 120, Minimum = -1000, Maximum = 1000, Value = 1 };
            cmbBorder = new ComboBox { Name = "cmbBorder", Left = 95, Top = 130, Width = 120, DropDownStyle = ComboBoxStyle.DropDownList };
            // The items are exactly the enum names, and DropDownList stops the user from typing
            // other text. Together with the None selection below, Enum.Parse in GetFormData
            // receives one of these names.
            cmbBorder.Items.AddRange(Enum.GetNames(typeof(BorderType)));
            cmbBorder.SelectedItem = BorderType.None.ToString();
            // Both radio buttons sit directly on the form, so checking one unchecks the other.
            // Offset is the default.
            rdoBorderOffset = new RadioButton { Name = "rdoBorderOffset", Text = "Offset", Left = 10, Top = 160, Width = 80, Checked = true };
            // Minimum keeps its default of 0, so the offset runs from 0 to 100 with two decimals
            // and starts at 1.
            nudBorderOffset = new NumericUpDown { Name = "nudBorderOffset", Left = 95, Top = 160, Width = 120, DecimalPlaces = 2, Maximum = 100, Value = 1 };
            rdoBorderFixed = new RadioButton { Name = "rdoBorderFixed", Text = "Fixed size", Left = 10, Top = 190, Width = 80 };
            nudBorderWidth = new NumericUpDown { Name = "nudBorderWidth", Left = 95, Top = 190, Width = 58, DecimalPlaces = 2, Maximum = 10000 };
            nudBorderHeight = new NumericUpDown { Name = "nudBorderHeight", Left = 157, Top = 190, Width = 58, DecimalPlaces = 2, Maximum = 10000 };
            // Polygon sides are limited to 3 through 64 and start at 6.
            nudPolygonSides = new NumericUpDown { Name = "nudPolygonSides", Left = 95, Top = 220, Width = 120, Minimum = 3, Maximum = 64, Value = 6 };
            // Value and Minimum stay at their default of 0. An untouched height therefore reads as
            // "by style" in GetFormData.
            nudTextHeight = new NumericUpDown { Name = "nudTextHeight", Left = 95, Top = 250, Width = 120, DecimalPlaces = 2, Maximum = 10000 };
            // Entry i is drawn at Top 14 + 30 * i, beside the control row at 10 + 30 * i. For
            // example, i = 7 gives 224, next to the polygon sides box at 220. The two nulls leave
            // rows 5 and 6 to the radio buttons, which carry their own text.
            string[] labels = { "Prefix", "Middle", "Suffix", "Increment", "Border", null, null, "Polygon sides", "Text height" };
            for (int i = 0; i < labels.Length; i++)
                if (labels[i] != null)
                    Controls.Add(new Label { Text = labels[i], Left = 10, Top = 14 + 30 * i, Width = 80 });
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 135, Top = 280, Width = 75, DialogResult = DialogResult.OK };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 215, Top = 280, Width = 75, DialogResult = DialogResult.Cancel };
            Controls.AddRange(new Control[] { txtPrefix, txtMiddle, txtSuffix, chkPrefix, chkMiddle, chkSuffix, nudIncrement, cmbBorder, rdoBorderOffset, nudBorderOffset,
                rdoBorderFixed, nudBorderWidth, nudBorderHeight, nudPolygonSides, nudTextHeight, btnOK, btnCancel });
            // Enter clicks OK and Escape clicks Cancel.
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
            // Every choice other than None counts as needing a border.
            no.IsBorderNeeded = no.BorderOption != BorderType.None;
            // These two flags come from the paired radio buttons, so exactly one of them is true.
            no.IsBorderOffsetRequired = rdoBorderOffset.Checked;
            no.BorderOffset = (double)nudBorderOffset.Value;
            no.IsBorderOfFixedWidth = rdoBorderFixed.Checked;
            no.BorderFixedWidth = (double)nudBorderWidth.Value;
            no.BorderFixedHeight = (double)nudBorderHeight.Value;
            no.PolygonSides = (int)nudPolygonSides.Value;
            // A height of 0 sets the by-style flag, and TextHeight still carries the 0. Any
            // positive value is an explicit height.
            no.IsTextHeightByStyle = nudTextHeight.Value == 0;
            no.TextHeight = (double)nudTextHeight.Value;
            return no;
        }
    }
}
