/*
 * A window that shows a caller-filled grid above a bottom label with a formatted total. GetView
 * hands the grid out, and TotalListPrice sets the label.
 */
using System.Windows.Forms;

namespace prideRa
{
    /// <summary>
    /// EQC's report: the specification database's rows in a grid, with the total list price
    /// under it.
    /// </summary>
    public class DisplayFromDB : Form
    {
        private DataGridView dgvSpecification;
        private Label lblTotalListPrice;

        public DisplayFromDB()
        {
            Text = "Specification";
            ClientSize = new System.Drawing.Size(900, 500);
            dgvSpecification = new DataGridView { Name = "dgvSpecification", Dock = DockStyle.Fill };
            lblTotalListPrice = new Label { Name = "lblTotalListPrice", Dock = DockStyle.Bottom, Height = 24, TextAlign = System.Drawing.ContentAlignment.MiddleRight };
            // The Fill grid is added before the Bottom label. WinForms docks controls from the
            // last added back to the first, so the label takes its strip first and the grid fills
            // the rest.
            Controls.Add(dgvSpecification);
            Controls.Add(lblTotalListPrice);
        }

        public DataGridView GetView()
        {
            return dgvSpecification;
        }

        public void TotalListPrice(double total)
        {
            // N2 formats in the current culture with group separators and two decimals; in en-US,
            // 1234.5 shows as "1,234.50".
            lblTotalListPrice.Text = "Total List Price: " + total.ToString("N2");
        }
    }
}
