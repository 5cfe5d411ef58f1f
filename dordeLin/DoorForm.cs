/*
 * Shows a fixed-size dialog for choosing between a bare opening and a door, with the door's size,
 * swing angle, double-door flag and jamb dimensions. The constructor fills each control from the
 * current user's registry key at regFolder, falling back to defaults when values are missing. The
 * Draw button validates four size texts, then writes each choice into the static fields of
 * OpeningDraw and back to the registry before closing. Closing without a successful Draw zeroes
 * OpeningDraw's door height and width. The CheckedChanged handlers enable or disable the dependent
 * groups, so the controls follow the loaded values.
 */
using psCommon;
using System;
using System.Windows.Forms;
using Microsoft.Win32;

namespace dordeLin
{
    public partial class DoorForm : Form
    {
        /// <summary>
        /// Registry path under HKEY_CURRENT_USER, read by every load and save method here. It is
        /// public and static, so the same key is reachable without a form instance.
        /// </summary>
        public static string regFolder = string.Format(@"Software\{0}\{1}",
            psCommon.Methods.companyName, Commands.psDrawDoorsSoftwareName);

        /// <summary>
        /// Set to true only after all four values validate in btnApply_Click. DoorForm_FormClosed
        /// reads it to tell a completed Draw from any other close.
        /// </summary>
        private bool apply = false;

        public DoorForm()
        {
            // Controls must exist before the loaders run, because each loader writes directly into
            // a combo box, radio button or check box.
            InitializeComponent();
            loadDoorHeigths();
            loadDoorWidths();
            loadJambWidths();
            loadJambDepths();
            // Setting the radio buttons here raises their CheckedChanged handlers. These run
            // manageWhatToDrawStatus, so the group boxes and images already match the stored mode
            // when the form first shows.
            setOpeningOrDoor();
            setDoorOpeningAngle();
            setDrawDoubleDoors();
            // Sets the jamb checkbox and its combos from the same registry folder. Its
            // CheckedChanged handler then applies the enabled state to the jamb controls.
            Methods.setDrawJambs(regFolder, chkbxDrawJambs, cmbbxJambWidth, cmbbxJambDepth);
            this.Text = Commands.psDrawDoorsTitle;
        }

        private void optbtnDrawOpening_CheckedChanged(object sender, EventArgs e)
        {
            manageWhatToDrawStatus();
        }

        private void optbtnDrawDoor_CheckedChanged(object sender, EventArgs e)
        {
            manageWhatToDrawStatus();
        }

        private void chkbxDrawJambs_CheckedChanged(object sender, EventArgs e)
        {
            manageDrawJambsStatus();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            // The && chain stops at the first value that fails, so later fields are not checked on
            // that click. Nothing is saved unless all four pass.
            if (Methods.validateValue(cmbbxHeight.Text, "door height") &&
                Methods.validateValue(cmbbxWidth.Text, "door width") &&
                Methods.validateValue(cmbbxJambWidth.Text, "jamb width") &&
                Methods.validateValue(cmbbxJambDepth.Text, "jamb depth"))
            {
                apply = true;

                saveDoorHeights();
                saveDoorWidths();
                saveOpeningOrDoor();
                saveDoorOpeningAngle();
                saveDrawDoubleDoors();
                // This must run before saveJambWidths and saveJambDepths, because both read
                // OpeningDraw.drawJambs to decide whether to store the jamb sizes or zero them.
                OpeningDraw.drawJambs = Methods.saveDrawJambs(chkbxDrawJambs, OpeningDraw.drawJambs, regFolder);
                saveJambWidths();
                saveJambDepths();

                Close();
            }
        }

        private void DoorForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Covers Cancel, the window's close box and any other close before a valid Draw. In
            // each case the door size fields are left at 0.
            if (!apply)
            {
                Close();

                OpeningDraw.doorHeight = 0;
                OpeningDraw.doorWidth = 0;
            }
        }

        private void loadDoorHeigths()
        {
            Methods.loadLastFive(regFolder, cmbbxHeight, OpeningDraw.defaultDoorHeigths);
        }

        private void loadDoorWidths()
        {
            Methods.loadLastFive(regFolder, cmbbxWidth, OpeningDraw.defaultDoorWidths);
        }

        private void setOpeningOrDoor()
        {
            // Opened read-only. A null result means the folder does not exist yet, as on a first
            // run.
            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder);

            // if key exists
            if (rk != null)
            {
                try
                {
                    // A missing value makes GetValue return null, so ToString throws. Text other
                    // than "true" or "false" makes Convert.ToBoolean throw, and it ignores case.
                    // Both cases land in the catch and fall back to Draw Door.
                    if (Convert.ToBoolean(rk.GetValue("optbtnDrawDoor").ToString()))
                    {
                        optbtnDrawOpening.Checked = false;
                        optbtnDrawDoor.Checked = true;
                    }
                    else
                    {
                        optbtnDrawOpening.Checked = true;
                        optbtnDrawDoor.Checked = false;
                    }
                }
                catch
                {
                    optbtnDrawOpening.Checked = false;
                    optbtnDrawDoor.Checked = true;
                }

                return;
            }

            // With no registry folder the default is also Draw Door. Both radios are set
            // explicitly, so exactly one is checked.
            optbtnDrawOpening.Checked = false;
            optbtnDrawDoor.Checked = true;
        }

        private void setDoorOpeningAngle()
        {
            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder);

            // if key exists
            if (rk != null)
            {
                try
                {
                    // Values use the zero-padded form written by saveDoorOpeningAngle ("045",
                    // "090", "170").
                    string angle = rk.GetValue("optbtnDoorOpeningAngle").ToString();

                    // Only "090" and "170" return early. "045", any other text, a missing value or
                    // an exception all fall through to the 45-degree default below.
                    if (angle == "090")
                    {
                        optbtn45.Checked = false;
                        optbtn90.Checked = true;
                        optbtn170.Checked = false;

                        return;
                    }

                    else if (angle == "170")
                    {
                        optbtn45.Checked = false;
                        optbtn90.Checked = false;
                        optbtn170.Checked = true;

                        return;
                    }
                }
                catch { }
            }

            optbtn45.Checked = true;
            optbtn90.Checked = false;
            optbtn170.Checked = false;
        }

        private void setDrawDoubleDoors()
        {
            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder);

            // if key exists
            if (rk != null)
            {
                try
                {
                    // Only a stored value parsing as true checks the box. False, missing or
                    // unparsable values all leave it unchecked.
                    if (Convert.ToBoolean(rk.GetValue("chkbxDrawDoubleDoors").ToString()))
                    {
                        chkbxDrawDoubleDoors.Checked = true;
                        return;
                    }
                }
                catch { }
            }

            chkbxDrawDoubleDoors.Checked = false;
        }

        private void setDrawJambs()
        {
            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder);

            // if key exists
            if (rk != null)
            {
                try
                {
                    if (Convert.ToBoolean(rk.GetValue("chkbxDrawJambs").ToString()))
                    {
                        chkbxDrawJambs.Checked = true;
                        return;
                    }
                }
                catch { }
            }

            chkbxDrawJambs.Checked = false;
        }

        private void loadJambWidths()
        {
            Methods.loadLastFive(regFolder, cmbbxJambWidth, JambClass.defaultJambWidths);
        }

        private void loadJambDepths()
        {
            // Jamb depth uses a separate load routine from the other three combos.
            Methods.loadLastFiveWithWallWidth(regFolder, cmbbxJambDepth, JambClass.defaultJambDepths);
        }

        private void saveDoorHeights()
        {
            // The parsed result becomes the door height that the drawing code reads. The combo
            // text is also kept in the registry history.
            OpeningDraw.doorHeight = Methods.saveLastFive(cmbbxHeight, OpeningDraw.defaultDoorHeigths, regFolder);
        }

        private void saveDoorWidths()
        {
            OpeningDraw.doorWidth = Methods.saveLastFive(cmbbxWidth, OpeningDraw.defaultDoorWidths, regFolder);
        }

        private void saveJambWidths()
        {
            // Depends on drawJambs having been set earlier in btnApply_Click. With jambs off, the
            // width becomes 0 and the combo's history is not saved.
            if (OpeningDraw.drawJambs)
            {
                OpeningDraw.jambWidth = Methods.saveLastFive(cmbbxJambWidth, JambClass.defaultJambWidths, regFolder);
                return;
            }

            OpeningDraw.jambWidth = 0;
        }

        private void saveJambDepths()
        {
            if (OpeningDraw.drawJambs)
            {
                OpeningDraw.jambDepth = Methods.saveLastFiveWithWallWidth(cmbbxJambDepth, JambClass.defaultJambDepths, regFolder);
                return;
            }

            // A depth of 0 goes with drawJambs false, mirroring saveJambWidths.
            OpeningDraw.jambDepth = 0;
        }

        private void saveOpeningOrDoor()
        {
            if (optbtnDrawDoor.Checked)
            {
                OpeningDraw.drawDoor = true;
            }
            else
            {
                OpeningDraw.drawDoor = false;
            }

            // Opened writable. If the folder is absent, CreateSubKey makes it so the value can be
            // stored on the first run.
            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder, true);

            if (rk == null)
            {
                rk = Registry.CurrentUser.CreateSubKey(regFolder);
            }

            // if key exists
            if (rk != null)
            {
                Common.Methods.deleteRegistrySubKeys(rk, "optbtnDrawDoor");
                // Stored as lowercase "true" or "false", which setOpeningOrDoor reads back with
                // Convert.ToBoolean.
                rk.SetValue("optbtnDrawDoor", OpeningDraw.drawDoor ? "true" : "false");
            }
        }

        private void saveDoorOpeningAngle()
        {
            string angle;

            // If none of the three is checked, the angle becomes "170". Normally one radio is
            // always checked because setDoorOpeningAngle sets one at load.
            if (optbtn45.Checked) angle = "045";
            else if (optbtn90.Checked) angle = "090";
            else angle = "170";

            // The drawing side receives the same three-character string that goes into the
            // registry, for example "090" for the middle option.
            OpeningDraw.doorOpenAngle = angle;

            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder, true);

            if (rk == null)
            {
                rk = Registry.CurrentUser.CreateSubKey(regFolder);
            }

            // if key exists
            if (rk != null)
            {
                rk.SetValue("optbtnDoorOpeningAngle", angle);
            }
        }

        private void saveDrawDoubleDoors()
        {
            if (chkbxDrawDoubleDoors.Checked)
            {
                OpeningDraw.drawDoubleDoors = true;
            }
            else
            {
                OpeningDraw.drawDoubleDoors = false;
            }

            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder, true);

            if (rk == null)
            {
                rk = Registry.CurrentUser.CreateSubKey(regFolder);
            }

            // if key exists
            if (rk != null)
            {
                Common.Methods.deleteRegistrySubKeys(rk, "chkbxDrawDoubleDoors");
                // Written in the same "true"/"false" form that setDrawDoubleDoors parses.
                rk.SetValue("chkbxDrawDoubleDoors", OpeningDraw.drawDoubleDoors ? "true" : "false");
            }
        }

        private void saveDrawJambs()
        {
            if (chkbxDrawJambs.Checked)
            {
                OpeningDraw.drawJambs = true;
            }
            else
            {
                OpeningDraw.drawJambs = false;
            }

            RegistryKey rk = Registry.CurrentUser.OpenSubKey(regFolder, true);

            if (rk == null)
            {
                rk = Registry.CurrentUser.CreateSubKey(regFolder);
            }

            // if key exists
            if (rk != null)
            {
                Common.Methods.deleteRegistrySubKeys(rk, "doorDrawJambs");
                rk.SetValue("doorDrawJambs", OpeningDraw.drawJambs ? "true" : "false");
            }
        }

        private void manageWhatToDrawStatus()
        {
            // In opening mode both group boxes are disabled, which also disables every control
            // inside them, including the swing radios and the jamb combos.
            if (optbtnDrawDoor.Checked)
            {
                frmDoorProperties.Enabled = true;
                frmJambDimensions.Enabled = true;
                picbx045.Image = Properties.Resources.dr045;
                picbx090.Image = Properties.Resources.dr090;
                picbx170.Image = Properties.Resources.dr170;

            }
            else
            {
                frmDoorProperties.Enabled = false;
                frmJambDimensions.Enabled = false;
                // The pictures switch to the dr...g resources so they change along with the
                // disabled group. Draw Door mode restores the normal dr045, dr090 and dr170
                // images.
                picbx045.Image = Properties.Resources.dr045g;
                picbx090.Image = Properties.Resources.dr090g;
                picbx170.Image = Properties.Resources.dr170g;
            }
        }

        private void manageDrawJambsStatus()
        {
            // Only the labels and combos are toggled. The checkbox itself stays usable, so jambs
            // can be turned back on.
            if (chkbxDrawJambs.Checked)
            {
                lblJambWidth.Enabled = true;
                cmbbxJambWidth.Enabled = true;
                lblJambDepth.Enabled = true;
                cmbbxJambDepth.Enabled = true;
            }
            else
            {
                lblJambWidth.Enabled = false;
                cmbbxJambWidth.Enabled = false;
                lblJambDepth.Enabled = false;
                cmbbxJambDepth.Enabled = false;
            }
        }
    }
}
