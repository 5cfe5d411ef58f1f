/*
 * Shows the old path as a label and a box prefilled with defPath, which can be typed in or filled
 * from a folder browser. OK copies the box into the static newPath and closes the dialog.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace prideRa
{
    /// <summary>
    /// Asks for the new folder of one type path. The answer is left in newPath, empty when the
    /// user cancels.
    /// </summary>
    public class updateTypePathsIndividualForm : Form
    {
        public static string newPath = "";

        private TextBox txtBxNewPath;
        private Button btnBrowse;
        private Button btnOK;
        private Button btnCancel;

        public updateTypePathsIndividualForm(string path, string defPath)
        {
            // Cleared on every construction, so an answer from an earlier dialog is never read
            // after a cancel.
            newPath = "";
            ClientSize = new System.Drawing.Size(420, 110);
            Controls.Add(new Label { Name = "lblOldPath", Text = path, Left = 10, Top = 10, Width = 400 });
            txtBxNewPath = new TextBox { Name = "txtBxNewPath", Text = defPath, Left = 10, Top = 40, Width = 320 };
            btnBrowse = new Button { Name = "btnBrowse", Text = "Browse", Left = 335, Top = 38, Width = 75 };
            btnOK = new Button { Name = "btnOK", Text = "OK", Left = 255, Top = 75, Width = 75 };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Left = 335, Top = 75, Width = 75, DialogResult = DialogResult.Cancel };
            btnBrowse.Click += btnBrowse_Click;
            btnOK.Click += btnOK_Click;
            Controls.AddRange(new Control[] { txtBxNewPath, btnBrowse, btnOK, btnCancel });
            CancelButton = btnCancel;
        }

        private void btnBrowse_Click(object sender, EventArgs e)
        {
            using (FolderBrowserDialog fbd = new FolderBrowserDialog())
            {
                // The browser starts at the typed folder only when that folder exists; otherwise
                // it opens at its own default.
                if (Directory.Exists(txtBxNewPath.Text))
                    fbd.SelectedPath = txtBxNewPath.Text;
                if (fbd.ShowDialog(this) == DialogResult.OK)
                    txtBxNewPath.Text = fbd.SelectedPath;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // The text is taken as typed, without checking that the folder exists. An empty box
            // gives the same empty newPath as a cancel.
            newPath = txtBxNewPath.Text;
            DialogResult = DialogResult.OK;
        }
    }
}
