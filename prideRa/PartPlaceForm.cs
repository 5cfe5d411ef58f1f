/*
 * The user types three codes. Place hides the form, asks in the drawing editor for a point and
 * then an angle, and hands the values to outPN.outPnMethod with runPN raised for that call only.
 * It then sets DialogResult to OK. The static handler lets a catalog reader's change event
 * overwrite mfgInformation with the latest part data.
 */
using System;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;

using EnterpriseManagerControl.v8;

namespace prideRa
{
    /// <summary>
    /// PN's dialog: one door, window or millwork piece by enterprise, catalog and part number,
    /// placed at a picked point and angle through outPN.
    /// </summary>
    public class PartPlaceForm : Form
    {
        /// <summary>Set while PN, or OUT (its test), places through outPN, so the palette starts no placement of its own.</summary>
        public static bool runPN = false;
        /// <summary>The part information of the last catalog lookup raised while dropping or placing.</summary>
        public static ManufactureInformation mfgInformation;

        private TextBox txtEnterprise;
        private TextBox txtCatalog;
        private TextBox txtPartNumber;
        private Button btnPlace;
        private Button btnCancel;

        public PartPlaceForm()
        {
            Text = "Part Place";
            ClientSize = new System.Drawing.Size(300, 140);
            Controls.Add(new Label { Text = "Enterprise", Left = 10, Top = 14, Width = 80 });
            Controls.Add(new Label { Text = "Catalog", Left = 10, Top = 44, Width = 80 });
            Controls.Add(new Label { Text = "Part Number", Left = 10, Top = 74, Width = 80 });
            txtEnterprise = new TextBox { Name = "txtEnterprise", Left = 95, Top = 10, Width = 195 };
            txtCatalog = new TextBox { Name = "txtCatalog", Left = 95, Top = 40, Width = 195 };
            txtPartNumber = new TextBox { Name = "txtPartNumber", Left = 95, Top = 70, Width = 195 };
            btnPlace = new Button { Name = "btnPlace", Text = "Place", Left = 135, Top = 105, Width = 75 };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 215, Top = 105, Width = 75, DialogResult = DialogResult.Cancel };
            btnPlace.Click += btnPlace_Click;
            Controls.AddRange(new Control[] { txtEnterprise, txtCatalog, txtPartNumber, btnPlace, btnCancel });
            CancelButton = btnCancel;
        }

        private void btnPlace_Click(object sender, EventArgs e)
        {
            // Hiding the form frees the drawing window, so the user can pick points while the
            // prompts run.
            Hide();
            Editor ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            PromptPointResult ppr = ed.GetPoint("\nInsertion point: ");
            // If the point prompt is cancelled, nothing is placed, but the form still closes with
            // OK below.
            if (ppr.Status == PromptStatus.OK)
            {
                // Using the picked point as the base point lets the angle be shown and picked
                // relative to the insertion point.
                PromptDoubleResult pdr = ed.GetAngle(new PromptAngleOptions("\nRotation angle: ") { BasePoint = ppr.Value, UseBasePoint = true });
                // GetAngle returns radians, and outPN receives degrees; for example, π/2 becomes
                // 90. A cancelled or failed angle prompt places the part at 0.
                double angle = pdr.Status == PromptStatus.OK ? pdr.Value * 180.0 / Math.PI : 0.0;
                runPN = true;
                // The text boxes are passed exactly as typed. The part number comes before the
                // catalog in this argument order.
                outPN.outPnMethod(txtEnterprise.Text, txtPartNumber.Text, txtCatalog.Text, ppr.Value.X, ppr.Value.Y, ppr.Value.Z, angle, "", "", "", "", "", "");
                runPN = false;
            }
            // Setting DialogResult closes a modal form, whether or not a part was placed.
            DialogResult = DialogResult.OK;
        }

        public static void MfcInformationDataChanged1(object sender, CatalogReaderControl.MfcInformationDataChangedEventArgs args)
        {
            // Each event replaces the previous value, so only the most recent lookup is kept.
            mfgInformation = args.mfgInformation;
        }
    }
}
