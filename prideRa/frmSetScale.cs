/*
 * Builds a small scale dialog in code, prefilled with the current DIMSCALE, and on OK writes the
 * chosen factor to DIMSCALE and LTSCALE together.
 */
using System;
using System.Globalization;
using System.Windows.Forms;

namespace prideRa
{
    /// <summary>
    /// SETSCALE's dialog: the drawing scale factor (such as 48 for 1/4" = 1'-0"), set as DIMSCALE
    /// and LTSCALE.
    /// </summary>
    public class frmSetScale : Form
    {
        private ComboBox cmbScale;
        private Button btnOK;
        private Button btnCancel;

        public frmSetScale()
        {
            Text = "Set Scale";
            ClientSize = new System.Drawing.Size(260, 75);
            cmbScale = new ComboBox { Name = "cmbScale", Left = 10, Top = 10, Width = 240 };
            // The list offers common factors, but the box also accepts typed values, which OK
            // parses.
            cmbScale.Items.AddRange(new object[] { "1", "12", "16", "24", "32", "48", "64", "96", "128", "192" });
            // Formatting with the invariant culture gives a decimal point that the invariant parse
            // in btnOK_Click can read back.
            cmbScale.Text = Convert.ToString(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DIMSCALE"), CultureInfo.InvariantCulture);
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 95, Top = 42, Width = 75 };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 175, Top = 42, Width = 75, DialogResult = DialogResult.Cancel };
            btnOK.Click += btnOK_Click;
            Controls.AddRange(new Control[] { cmbScale, btnOK, btnCancel });
            CancelButton = btnCancel;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            double scale;
            // Text that is not a number, or is zero or negative, leaves the form open after the
            // message. For example, 48 passes and sets both variables to 48.0.
            if (!double.TryParse(cmbScale.Text, NumberStyles.Float, CultureInfo.InvariantCulture, out scale) || scale <= 0)
            {
                MessageBox.Show("The scale must be a number above 0.");
                return;
            }
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("DIMSCALE", scale);
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("LTSCALE", scale);
            DialogResult = DialogResult.OK;
        }
    }
}
