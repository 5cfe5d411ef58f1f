/*
 * Lets the user choose replacement folders for a list of type paths and writes old and new path
 * pairs into the caller's array. The constructor stores the paths and the two-column result array
 * in static fields. Load fills the list and restores the last radio choice and folder from the
 * registry. OK saves those values back, then fills each row either with one shared folder or by
 * showing one individual dialog per path. UpdateTypePaths.cont tells the caller whether OK or
 * Cancel closed the form.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.IO;

using Microsoft.Win32;

using Common;

using psCommon;
using psAcCommon;

using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    public partial class updateTypePathsMainForm : Form
    {
        public static string regFolder = @"Software\" + psCommon.Methods.companyName + @"\" + UpdateTypePaths.softwareName;
        /// <summary>
        /// Opened read-only once, when the class's static fields are initialized, and null if the
        /// key does not exist yet; btnOK_Click opens its own writable key.
        /// </summary>
        public static RegistryKey key = Registry.CurrentUser.OpenSubKey(regFolder);
        public static string[] paths;
        public static string[,] oldNewPaths;
        /// <summary>
        /// Arrays are references, so rows written into oldNewPaths later land in the caller's
        /// array; it needs at least as many rows as _paths has entries.
        /// </summary>
        public updateTypePathsMainForm(string[] _paths, string[,] _oldNewPaths)
        {
            InitializeComponent();
            paths = _paths;
            oldNewPaths = _oldNewPaths;
        }

        private void updateTypePathsMainForm_Load(object sender, EventArgs e)
        {
            foreach (string p in paths)
                lstBxPaths.Items.Add(p);

            if (key != null)
            {
                try
                {
                    // A missing value makes GetValue return null and ToString throw, which the
                    // catch turns into the rdBtnAll default.
                    string s = key.GetValue("pathOption").ToString();
                    if (@"rdBtnAll" == s)
                        rdBtnAll.Checked = true;
                    else
                        rdBtnIndividual.Checked = true;
                }
                catch
                {
                    rdBtnAll.Checked = true;
                }

                try
                {
                    // A missing newPath value leaves the text box empty.
                    txtBxNewPath.Text = key.GetValue("newPath").ToString();
                }
                catch
                {
                }
            }
            else
            {
                rdBtnAll.Checked = true;
            }

            // OK starts disabled unless the restored choice is already valid.
            if (areValuesValid())
                acceptEnable();
            else
                acceptDisable();
        }

        /// <summary>
        /// The two radio buttons share panel1, so this handler also runs when choosing
        /// rdBtnIndividual unchecks rdBtnAll.
        /// </summary>
        private void rdBtnAll_CheckedChanged(object sender, EventArgs e)
        {
            enableTextBox();

            if (areValuesValid())
                acceptEnable();
            else
                acceptDisable();
        }

        private void btnNewPathBrowse_Click(object sender, EventArgs e)
        {
            if (valid.str(txtBxNewPath.Text) && Directory.Exists(txtBxNewPath.Text))
                fldrBrwsrNewPath.SelectedPath = txtBxNewPath.Text;

            if (fldrBrwsrNewPath.ShowDialog(this) == DialogResult.OK)
            {
                string newPath = fldrBrwsrNewPath.SelectedPath;
                if (valid.str(newPath))
                    txtBxNewPath.Text = newPath;
            }

            if (areValuesValid())
                acceptEnable();
            else
                acceptDisable();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Tells the caller to stop; oldNewPaths is left as it was.
            UpdateTypePaths.cont = false;
            this.Close();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            UpdateTypePaths.cont = true;

            // Created when missing, so the choices persist from the first run on.
            RegistryKey key = Registry.CurrentUser.OpenSubKey(regFolder, true);
            if (key == null)
            {
                key = Registry.CurrentUser.CreateSubKey(regFolder);
            }
            if (key != null)
            {

                // save the values to the registry
                // radio button
                if (rdBtnAll.Checked)
                    key.SetValue("pathOption", "rdBtnAll");
                else
                    key.SetValue("pathOption", "rdBtnIndividual");

                // new path
                if (valid.str(txtBxNewPath.Text))
                    key.SetValue("newPath", txtBxNewPath.Text);

                // Example with three paths and folder F in the box: rows 0 to 2 each get their own
                // old path paired with F.
                if (rdBtnAll.Checked)
                {
                    string newPath = txtBxNewPath.Text;
                    for (int i = 0; i < paths.Length; i++)
                    {
                        oldNewPaths[i, 0] = paths[i];
                        oldNewPaths[i, 1] = newPath;
                    }
                }
                else if (rdBtnIndividual.Checked)
                {
                    // The typed folder is offered as a default only when it exists; otherwise an
                    // empty string is passed.
                    string defPath;

                    if (valid.str(txtBxNewPath.Text) && Directory.Exists(txtBxNewPath.Text))
                        defPath = txtBxNewPath.Text;
                    else
                        defPath = "";

                    int i = 0;
                    foreach (string path in paths)
                    {
                        updateTypePathsIndividualForm utpIf = new updateTypePathsIndividualForm(path, defPath);
                        utpIf.Text = "Update Individual Type Path " + (1 + i).ToString() + " of " + paths.Length.ToString();
                        utpIf.StartPosition = FormStartPosition.CenterParent;
                        Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, utpIf, false);

                        // The result comes from the individual form's static newPath. If it fails
                        // valid.str, the loop stops and later rows stay untouched; with three
                        // paths, stopping at the second fills only row 0.
                        if (!valid.str(updateTypePathsIndividualForm.newPath))
                            break;
                        oldNewPaths[i, 0] = path;
                        oldNewPaths[i, 1] = updateTypePathsIndividualForm.newPath;
                        ++i;
                    }
                }
            }

            this.Close();
        }

        private void enableTextBox()
        {
            if (rdBtnAll.Checked)
            {
                txtBxNewPath.Enabled = true;
                btnNewPathBrowse.Enabled = true;
            }
            else
            {
                txtBxNewPath.Enabled = false;
                btnNewPathBrowse.Enabled = false;
            }
        }
        private void acceptDisable()
        {
            btnOK.Enabled = false;
            // Borrows the browse button's colour so the disabled OK button loses its green.
            btnOK.BackColor = btnNewPathBrowse.BackColor;
        }

        private void acceptEnable()
        {
            btnOK.Enabled = true;
            btnOK.BackColor = Color.DarkSeaGreen;
        }

        /// <summary>
        /// Individual mode is always valid because each path gets its own dialog; all mode needs a
        /// non-empty folder that exists on disk.
        /// </summary>
        private bool areValuesValid()
        {
            bool result = false;
            if (rdBtnIndividual.Checked)
                result = true;
            else if (rdBtnAll.Checked && valid.str(txtBxNewPath.Text) && Directory.Exists(txtBxNewPath.Text))
                result = true;

            return result;
        }
    }
}
