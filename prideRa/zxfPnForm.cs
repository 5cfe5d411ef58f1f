/*
 * Lets the user pick a .zxf file, stores its path in psCommon.Methods.zxfPath, reads the file's
 * lines, and places each valid part line with outPN.outPnMethod while runZXF is true. The dialog
 * is hidden during placement and closes with OK afterwards, even when the file gave no lines.
 */
using System;
using System.Globalization;
using System.Windows.Forms;

using EnterpriseManagerControl.v8;

namespace prideRa
{
    /// <summary>
    /// ZXFLOAD's dialog: picks a planned-geometry (.zxf) file and places each part it lists. A
    /// part line holds outPN's values, comma-separated: enterprise, part number, catalog, x, y, z,
    /// angle and, optionally, tags 1 to 5 and the option string. Other lines are skipped.
    /// </summary>
    public class zxfPnForm : Form
    {
        /// <summary>
        /// True only while btnOK_Click is placing parts. The finally block resets it even if a
        /// placement throws.
        /// </summary>
        public static bool runZXF = false;
        /// <summary>The part information of the last catalog lookup made while placing.</summary>
        public static ManufactureInformation mfgInformation;

        private TextBox txtFileName;
        private Button btnBrowse;
        private Button btnOK;
        private Button btnCancel;

        public zxfPnForm()
        {
            Text = "Load ZXF File";
            ClientSize = new System.Drawing.Size(420, 80);
            txtFileName = new TextBox { Name = "txtFileName", Left = 10, Top = 12, Width = 320 };
            btnBrowse = new Button { Name = "btnBrowse", Text = "Browse", Left = 335, Top = 10, Width = 75 };
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 255, Top = 45, Width = 75 };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 335, Top = 45, Width = 75, DialogResult = DialogResult.Cancel };
            btnBrowse.Click += btnBrowse_Click;
            btnOK.Click += btnOK_Click;
            Controls.AddRange(new Control[] { txtFileName, btnBrowse, btnOK, btnCancel });
            CancelButton = btnCancel;
        }

        private void btnBrowse_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog ofd = new OpenFileDialog { Filter = "ZXF|*.zxf" })
            {
                if (ofd.ShowDialog() == DialogResult.OK)
                    txtFileName.Text = ofd.FileName;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // readZxfFile takes no argument, so the path must be stored in zxfPath before the
            // call.
            psCommon.Methods.zxfPath = txtFileName.Text;
            string[] lines = psCommon.Methods.readZxfFile();
            // Hidden before placing, so the dialog is off screen while parts are placed but stays
            // open to set DialogResult at the end.
            Hide();
            runZXF = true;
            try
            {
                if (lines != null)
                {
                    foreach (string line in lines)
                    {
                        string[] f = line.Split(',');
                        double x, y, z, angle;
                        // Lines with fewer than seven fields, or with an x, y, z or angle that
                        // isn't a number, are skipped. Numbers parse with the invariant culture,
                        // so a decimal comma would split the field instead. For example,
                        // "E1,P1,C1,1.5,2,0,90" gives x 1.5, y 2, z 0 and angle 90.
                        if (f.Length < 7 ||
                            !double.TryParse(f[3], NumberStyles.Float, CultureInfo.InvariantCulture, out x) ||
                            !double.TryParse(f[4], NumberStyles.Float, CultureInfo.InvariantCulture, out y) ||
                            !double.TryParse(f[5], NumberStyles.Float, CultureInfo.InvariantCulture, out z) ||
                            !double.TryParse(f[6], NumberStyles.Float, CultureInfo.InvariantCulture, out angle))
                            continue;
                        // Fields 7 to 12 become tags 1 to 5 and the option string. Missing fields
                        // become empty strings, and any field beyond the thirteenth is ignored.
                        string[] rest = new string[6];
                        for (int i = 0; i < rest.Length; i++)
                            rest[i] = f.Length > 7 + i ? f[7 + i].Trim() : "";
                        outPN.outPnMethod(f[0].Trim(), f[1].Trim(), f[2].Trim(), x, y, z, angle,
                                          rest[0], rest[1], rest[2], rest[3], rest[4], rest[5]);
                    }
                }
            }
            finally
            {
                runZXF = false;
            }
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// Keeps only the latest lookup, so each event overwrites the value left by the one before.
        /// </summary>
        public static void MfcInformationDataChanged(object sender, CatalogReaderControl.MfcInformationDataChangedEventArgs args)
        {
            mfgInformation = args.mfgInformation;
        }
    }
}
