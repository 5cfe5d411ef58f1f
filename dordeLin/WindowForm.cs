/*
 * Builds a fixed dialog of eight label-and-input rows, plus OK and Cancel buttons. Each box is
 * filled with recent values read from regFolder, with defaults from OpeningDraw and JambClass. On
 * a validated OK, the chosen values are written into OpeningDraw's static window fields. The apply
 * flag records whether OK succeeded. The FormClosed handler zeroes head height, width and height
 * when it did not, so callers can treat zero sizes as a cancelled dialog.
 */
using System;
using System.Windows.Forms;

namespace dordeLin
{
    /// <summary>
    /// Window settings for OpeningDraw: head height, width, height, panes and jambs. Apply writes
    /// them into OpeningDraw's window fields and keeps the recent values; Cancel sets the sizes to 0.
    /// </summary>
    public class WindowForm : Form
    {
        /// <summary>
        /// Key path under Software, made from the company name and the command's software name. It
        /// is passed to every load and save call in this form, so the values offered are read from
        /// the same place they are saved to.
        /// </summary>
        public static string regFolder = string.Format(@"Software\{0}\{1}",
            psCommon.Methods.companyName, Commands.psDrawWindowsSoftwareName);

        /// <summary>
        /// Set only after all five values validate. WindowForm_FormClosed reads it, and that
        /// handler runs however the form closes.
        /// </summary>
        private bool apply = false;

        private ComboBox cmbbxHeader = new ComboBox { Name = "cmbbxHeader" };
        private ComboBox cmbbxWidth = new ComboBox { Name = "cmbbxWidth" };
        private ComboBox cmbbxHeight = new ComboBox { Name = "cmbbxHeight" };
        private CheckBox chkbxOnePane = new CheckBox { Name = "chkbxOnePane", Text = "One pane" };
        private ComboBox cmbbxPanes = new ComboBox { Name = "cmbbxPanes" };
        private CheckBox chkbxDrawJambs = new CheckBox { Name = "chkbxDrawJambs", Text = "Draw jambs" };
        private ComboBox cmbbxJambWidth = new ComboBox { Name = "cmbbxJambWidth" };
        private ComboBox cmbbxJambDepth = new ComboBox { Name = "cmbbxJambDepth" };
        private Button btnApply = new Button { Name = "btnApply", Text = "OK", Image = Properties.Resources.CheckMarkGreen32, ImageAlign = System.Drawing.ContentAlignment.MiddleLeft, TextAlign = System.Drawing.ContentAlignment.MiddleRight };
        private Button btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Image = Properties.Resources.RedXMark32, ImageAlign = System.Drawing.ContentAlignment.MiddleLeft, TextAlign = System.Drawing.ContentAlignment.MiddleRight };

        public WindowForm()
        {
            Text = "Draw Windows";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            ClientSize = new System.Drawing.Size(300, 300);
            // The labels and fields arrays pair up by index and must keep the same length and
            // order. The two empty labels sit beside the check boxes, which show their own text.
            string[] labels = { "Head Height", "Width", "Height", "", "Panes", "", "Jamb Width", "Jamb Depth" };
            Control[] fields = { cmbbxHeader, cmbbxWidth, cmbbxHeight, chkbxOnePane, cmbbxPanes, chkbxDrawJambs, cmbbxJambWidth, cmbbxJambDepth };
            for (int i = 0; i < fields.Length; i++)
            {
                // Each row is 30 px lower than the one before, and labels sit 3 px below their
                // field. For example, row 7 (Jamb Depth) has its field at y = 12 + 7·30 = 222,
                // just above the buttons at 250.
                Controls.Add(new Label { Text = labels[i], Location = new System.Drawing.Point(12, 15 + i * 30), AutoSize = true });
                fields[i].Location = new System.Drawing.Point(120, 12 + i * 30);
                fields[i].Width = 160;
                Controls.Add(fields[i]);
            }
            btnCancel.SetBounds(110, 250, 86, 40);
            btnApply.SetBounds(202, 250, 86, 40);
            Controls.Add(btnCancel);
            Controls.Add(btnApply);
            AcceptButton = btnApply;
            CancelButton = btnCancel;
            btnApply.Click += btnApply_Click;
            // Cancel has no DialogResult, so this handler closes the form. A modal form closed
            // this way reports DialogResult.Cancel.
            btnCancel.Click += (s, e) => Close();
            // These handlers fire only when the checked state changes.
            chkbxOnePane.CheckedChanged += (s, e) => cmbbxPanes.Enabled = !chkbxOnePane.Checked;
            chkbxDrawJambs.CheckedChanged += (s, e) => cmbbxJambWidth.Enabled = cmbbxJambDepth.Enabled = chkbxDrawJambs.Checked;
            FormClosed += WindowForm_FormClosed;

            Methods.loadLastFive(regFolder, cmbbxHeader, OpeningDraw.defaultWindowHeaders);
            Methods.loadLastFive(regFolder, cmbbxWidth, OpeningDraw.defaultWindowWidths);
            Methods.loadLastFive(regFolder, cmbbxHeight, OpeningDraw.defaultWindowHeigths);
            Methods.loadLastFive(regFolder, cmbbxPanes, OpeningDraw.defaultWindowPanes);
            Methods.loadLastFive(regFolder, cmbbxJambWidth, JambClass.defaultJambWidths);
            Methods.loadLastFiveWithWallWidth(regFolder, cmbbxJambDepth, JambClass.defaultJambDepths);
            // Any stored value other than "0", null included, counts as checked.
            chkbxOnePane.Checked = Common.Methods.readLast(regFolder, chkbxOnePane.Name) != "0";
            // Set by hand because CheckedChanged does not fire when the loaded state equals the
            // initial unchecked state.
            cmbbxPanes.Enabled = !chkbxOnePane.Checked;
            Methods.setDrawJambs(regFolder, chkbxDrawJambs, cmbbxJambWidth, cmbbxJambDepth);
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            // Evaluation short-circuits, so checking stops at the first value that fails. The jamb
            // sizes are checked even when Draw jambs is off.
            if (Methods.validateValue(cmbbxHeader.Text, "window head height") &&
                Methods.validateValue(cmbbxWidth.Text, "window width") &&
                Methods.validateValue(cmbbxHeight.Text, "window height") &&
                Methods.validateValue(cmbbxJambWidth.Text, "jamb width") &&
                Methods.validateValue(cmbbxJambDepth.Text, "jamb depth"))
            {
                // Set before Close below, so FormClosed keeps the values written here instead of
                // zeroing them.
                apply = true;
                OpeningDraw.windowHeader = Methods.saveLastFive(cmbbxHeader, OpeningDraw.defaultWindowHeaders, regFolder);
                OpeningDraw.windowWidth = Methods.saveLastFive(cmbbxWidth, OpeningDraw.defaultWindowWidths, regFolder);
                OpeningDraw.windowHeight = Methods.saveLastFive(cmbbxHeight, OpeningDraw.defaultWindowHeigths, regFolder);
                OpeningDraw.windowOnePane = chkbxOnePane.Checked;
                Common.Methods.saveLast(regFolder, chkbxOnePane.Name, chkbxOnePane.Checked ? "1" : "0");
                // One pane forces 1 and skips saving the panes box. For example, checked gives
                // windowPanes = 1, whatever cmbbxPanes shows.
                OpeningDraw.windowPanes = chkbxOnePane.Checked ? 1 : Methods.saveLastFive(cmbbxPanes, OpeningDraw.defaultWindowPanes, regFolder);
                // The current drawJambs value is passed in together with the check box. The result
                // decides whether the jamb sizes below are saved or set to 0.
                OpeningDraw.drawJambs = Methods.saveDrawJambs(chkbxDrawJambs, OpeningDraw.drawJambs, regFolder);
                // With jambs off, both jamb sizes become 0 and their boxes are not saved.
                OpeningDraw.jambWidth = OpeningDraw.drawJambs ? Methods.saveLastFive(cmbbxJambWidth, JambClass.defaultJambWidths, regFolder) : 0;
                OpeningDraw.jambDepth = OpeningDraw.drawJambs ? Methods.saveLastFiveWithWallWidth(cmbbxJambDepth, JambClass.defaultJambDepths, regFolder) : 0;
                DialogResult = DialogResult.OK;
                Close();
            }
        }

        private void WindowForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            // This also runs after btnApply_Click's Close, so only the apply flag tells OK apart
            // from cancel. Pane, one-pane and jamb fields are left as they were.
            if (!apply)
            {
                OpeningDraw.windowHeader = 0;
                OpeningDraw.windowWidth = 0;
                OpeningDraw.windowHeight = 0;
            }
        }
    }
}
