/*
 * Dialogs for typing or picking a distance, or a distance and an angle, at a transparent prompt,
 * plus a message box that closes itself. The base form lays out one row for each ComboBox through
 * addRow, which places each row using the rows counter. The angle subclass raises rows to 2 before
 * adding its row, and the Shown handler runs placeButtons again so the buttons end up below the
 * last row. On OK the distance text must parse; then valueString builds the returned text and
 * saveValues stores the recent lists before the dialog closes.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace aCommon {
    /// <summary>
    /// Distance dialog of the 'distanceInput transparent command: a distance typed or picked from
    /// the saved ones. OK checks the distance, saves it first in the list and hands it back in
    /// passBackString.
    /// </summary>
    public class inputForm : Form {
        public string passBackString;
        protected ComboBox cmbbxDistance = new ComboBox();
        protected Button btnOK = new Button();
        protected Button btnCancel = new Button();
        /// <summary>
        /// addRow reads this before adding a row, so a subclass must set it to the new row's number
        /// before calling addRow.
        /// </summary>
        protected int rows = 1;

        public inputForm(string[] previousDistances) {
            Text = Properties.Settings.Default.sDistanceInputName;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterScreen;
            MinimizeBox = MaximizeBox = false;
            cmbbxDistance.Name = "cmbbxDistance";
            addRow("Distance:", cmbbxDistance, previousDistances);
            btnOK.Text = "OK";
            btnOK.Name = "btnOK";
            btnCancel.Text = "Cancel";
            btnCancel.Name = "btnCancel";
            btnCancel.DialogResult = DialogResult.Cancel;
            btnOK.Click += btnOK_Click;
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            Controls.Add(btnOK);
            Controls.Add(btnCancel);
            Shown += (sender, e) => placeButtons();
            // This call sizes the form for one row. Subclass constructors run after it, so the
            // Shown handler repeats it once any added rows exist.
            placeButtons();
        }

        protected void addRow(string label, ComboBox cmbbx, string[] items) {
            // Rows sit 30 pixels apart from a top margin of 12: row 1 at 12, row 2 at 42.
            int top = 12 + (rows - 1) * 30;
            Controls.Add(new Label { Text = label, Location = new Point(12, top + 3), AutoSize = true });
            cmbbx.Location = new Point(80, top);
            cmbbx.Width = 160;
            // Saved entries that fail Common.valid.str are dropped, and the first remaining one
            // becomes the starting text.
            cmbbx.Items.AddRange(items.Where(Common.valid.str).ToArray());
            if (cmbbx.Items.Count > 0)
                cmbbx.Text = cmbbx.Items[0].ToString();
            Controls.Add(cmbbx);
        }

        void placeButtons() {
            // The buttons go one row below the last. For example, rows = 2 gives top = 72 and a
            // client height of 107.
            int top = 12 + rows * 30;
            btnOK.Location = new Point(80, top);
            btnCancel.Location = new Point(165, top);
            ClientSize = new Size(252, top + 35);
        }

        /// <summary>
        /// The text of the dialog's values as typed at a point or distance prompt.
        /// </summary>
        protected virtual string valueString() {
            return cmbbxDistance.Text.Trim();
        }

        protected virtual void saveValues() {
            saveList(DistanceInput.distanceRegistryName, cmbbxDistance);
        }

        protected void saveList(string name, ComboBox cmbbx) {
            // The typed text goes first, then the existing items. Distinct keeps the first copy,
            // so an entry picked again moves to the front, and at most 10 are stored, joined by
            // semicolons.
            string[] list = new[] { cmbbx.Text.Trim() }.Concat(cmbbx.Items.Cast<object>().Select(o => o.ToString()))
                .Where(Common.valid.str).Distinct().Take(10).ToArray();
            Common.Methods.saveLast(DistanceInput.regFolder, name, string.Join(";", list));
        }

        void btnOK_Click(object sender, EventArgs e) {
            try {
                // The parsed value is discarded; a throw is the only signal used. Only the
                // distance is checked, never the angle.
                Methods.DistanceStringTo(cmbbxDistance.Text.Trim());
            }
            catch (System.Exception) {
                MessageBox.Show(string.Format("\"{0}\" is not a distance.", cmbbxDistance.Text), Text);
                return;
            }
            passBackString = valueString();
            saveValues();
            DialogResult = DialogResult.OK;
            Close();
        }
    }

    /// <summary>
    /// Distance and angle dialog: hands back the relative polar point "@distance&lt;angle".
    /// </summary>
    public class distanceInputForm : inputForm {
        ComboBox cmbbxAngle = new ComboBox();

        public distanceInputForm(string[] previousDistances, string[] previousAngles) : base(previousDistances) {
            rows = 2;
            cmbbxAngle.Name = "cmbbxAngle";
            addRow("Angle:", cmbbxAngle, previousAngles);
            // When no saved angle survives the filter, the angle starts at 0.
            if (cmbbxAngle.Text.Length == 0)
                cmbbxAngle.Text = "0";
        }

        protected override string valueString() {
            // Example: distance 5 and angle 45 give "@5<45".
            return string.Format("@{0}<{1}", cmbbxDistance.Text.Trim(), cmbbxAngle.Text.Trim());
        }

        protected override void saveValues() {
            base.saveValues();
            saveList(DistanceInput.angleRegistryName, cmbbxAngle);
        }
    }

    /// <summary>
    /// A message box that closes itself after the given milliseconds; the text is its caption
    /// too.
    /// </summary>
    public static class MessageBoxEx {
        public static DialogResult Show(string text, int milliseconds) {
            using (Form form = new Form { Text = text, FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterScreen,
                                          MinimizeBox = false, MaximizeBox = false, AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink,
                                          Padding = new Padding(20) })
            using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = Math.Max(1, milliseconds) }) {
                form.Controls.Add(new Label { Text = text, AutoSize = true });
                timer.Tick += (sender, e) => { timer.Stop(); form.Close(); };
                // Starting the timer on Shown makes the delay count from when the box appears. The
                // Tick handler stops the timer first, so it closes the form only once.
                form.Shown += (sender, e) => timer.Start();
                return Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(form);
            }
        }
    }
}
