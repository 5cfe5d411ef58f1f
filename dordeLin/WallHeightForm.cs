/*
 * A fixed-size modal dialog with one editable height box and OK/Cancel buttons. The constructor
 * fills the box through Methods.loadWallHeights, using Wall2.regFolder and the heights passed in.
 * OK keeps the dialog open until Methods.validateValue accepts the text, then stores the value
 * returned by Methods.saveWallHeights. Cancel leaves wallHeight at 0, which WallHeightMethod reads
 * as no height.
 */
using System;
using System.Windows.Forms;

namespace dordeLin
{
    /// <summary>
    /// Asks for one wall height, offering the heights passed in first, then the recent and default
    /// heights. OK leaves the chosen height in wallHeight.
    /// </summary>
    public class WallHeightForm : Form
    {
        /// <summary>
        /// Stays 0 unless OK passes validation, so callers check DialogResult as well as this
        /// value.
        /// </summary>
        public double wallHeight = 0;
        private ComboBox cmbbxHeight = new ComboBox { Name = "cmbbxHeight", Location = new System.Drawing.Point(100, 12), Width = 144 };

        public WallHeightForm(double[] wallHeights)
        {
            // OK has no DialogResult of its own, so a click or Enter only runs btnApply_Click, and
            // the result is set there once the text is valid.
            Button btnApply = new Button { Name = "btnApply", Text = "OK", Image = Properties.Resources.CheckMarkGreen32, Location = new System.Drawing.Point(158, 44), Size = new System.Drawing.Size(86, 40) };
            Button btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Image = Properties.Resources.RedXMark32, DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(66, 44), Size = new System.Drawing.Size(86, 40) };
            Controls.AddRange(new Control[] { new Label { Text = "Wall Height", Location = new System.Drawing.Point(12, 15), AutoSize = true }, cmbbxHeight, btnApply, btnCancel });
            Text = "Wall Height";
            ClientSize = new System.Drawing.Size(256, 96);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            AcceptButton = btnApply;
            CancelButton = btnCancel;
            btnApply.Click += btnApply_Click;
            Methods.loadWallHeights(Wall2.regFolder, cmbbxHeight, wallHeights);
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            // On invalid text nothing changes and the dialog stays open.
            if (Methods.validateValue(cmbbxHeight.Text, "wall height"))
            {
                wallHeight = Methods.saveWallHeights(Wall2.regFolder, cmbbxHeight);
                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
