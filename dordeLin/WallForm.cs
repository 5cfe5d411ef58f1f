/*
 * Shows a dialog that fills its controls from saved wall settings under the registry key
 * Wall2.regFolder. When Draw is pressed, it validates the thickness, writes every choice back to
 * that key and to the static Wall2 fields, and closes with DialogResult.OK. The private apply flag
 * links the Draw handler to the FormClosed handler. Any close that does not pass through a
 * successful Draw leaves Wall2.wallWidth and Wall2.wallHeight at 0. Each load method uses the same
 * numeric codes as its save counterpart, so the two must change together.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Microsoft.Win32;
using System.Windows.Forms;
using aCommon;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace dordeLin
{
    public partial class WallForm : Form
    {
        public WallForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs once when the form is shown; each load method reads the registry itself and falls
        /// back to a default choice if the key is missing.
        /// </summary>
        private void WallForm_Load(object sender, EventArgs e)
        {
            loadWallWidths();
            Methods.loadWallHeights(Wall2.regFolder, cmbbxHeight, null);
            loadWallJusification();
            loadWallEndCaps();
            loadBreakAtIntersections();
            // The caption from Commands replaces the designer caption "Draw Walls".
            Text = Commands.psDrawWallsTitle;
        }

        private void chkbxBreak_CheckedChanged(object sender, EventArgs e)
        {
            // The radius label and track bar are usable only while breaking is checked;
            // loadBreakAtIntersections calls this directly because assigning Checked its current
            // value raises no event.
            if(chkbxBreak.Checked == true)
            {
                lblAdjacentWallLocatorRadius.Enabled = true;
                trkBrPickSize.Enabled = true;
            }
            else
            {
                lblAdjacentWallLocatorRadius.Enabled = false;
                trkBrPickSize.Enabled = false;
            }
        }

        /// <summary>
        /// Set to true only after the thickness passes validation in btnApply_Click; it stays false
        /// for Cancel, Esc (btnCancel is the CancelButton) and the title bar close.
        /// </summary>
        private bool apply = false;
        //--- Close the form ---
        private void WallForm_FormClosed( object sender, FormClosedEventArgs e )
        {
            // Every close without a validated Draw ends here with width and height zeroed, even
            // after btnCancel_Click has already zeroed them.
            if( apply == false )
            {
                Close();
                Wall2.wallWidth = 0;
                Wall2.wallHeight = 0;
            }
        }

        private void btnCancel_Click( object sender, EventArgs e )
        {
            Close();
            Wall2.wallWidth = 0;
            Wall2.wallHeight = 0;
        }

        private void btnApply_Click( object sender, EventArgs e )
        {
            // If validation fails, nothing is saved, apply stays false and the form stays open for
            // another try.
            if( Methods.validateValue( cmbbxWidth.Text, "wall thickness" ) == true )
            {
                apply = true;
                #region save settings

                // Saving also sets Wall2.wallWidth and the other Wall fields. This must happen
                // before Close, because FormClosed checks apply.
                saveWallWidths();
                Methods.saveWallHeights(Wall2.regFolder, cmbbxHeight);
                saveWallJusification();
                saveWallEndCaps();
                saveBreakAtIntersections();

                #endregion
                // Tells the caller the settings were accepted; FormClosed then sees apply true and
                // keeps the saved Wall2 values.
                DialogResult = DialogResult.OK;
                Close();
            }
        }

        private void loadWallWidths()
        {
            String[] s = Common.Methods.readLast05(Wall2.regFolder, "cmbbxWidth");
            double[] cmbbxWidths = new double[s.Length];

            for (int i = 0; i < s.Length; i++)
            {
                cmbbxWidths[i] = Convert.ToDouble(s[i]);
            }

            // Create a dynamic array for the width values.
            double[] cmbbxWidthValues = new double[0];

            // Add the stored widths.
            for (int i = 0; i < cmbbxWidths.Length; i++)
            {
                // Resize the array.
                cmbbxWidthValues = (double[])Common.Methods.ResizeArray(
                     cmbbxWidthValues, cmbbxWidthValues.Length + 1);
                // Update the Last Value.
                cmbbxWidthValues[cmbbxWidthValues.Length - 1] = cmbbxWidths[i];
            }

            // Update missing values from Default Values.
            for (int i = 0; i < Wall2.defaultWallWidths.Length; i++)
            {
                // If the width is not in the widths array.
                if (cmbbxWidthValues.Contains(Wall2.defaultWallWidths[i]) == false)
                {
                    // Resize the array.
                    cmbbxWidthValues = (double[])Common.Methods.ResizeArray(
                         cmbbxWidthValues, cmbbxWidthValues.Length + 1);
                    // Update the Last Value.
                    cmbbxWidthValues[cmbbxWidthValues.Length - 1] = Wall2.defaultWallWidths[i];
                }
            }

            // Builds the display text. Stored widths come first and defaults follow only when not
            // already present (exact double match). For example, stored {5.5} with defaults
            // {4.875, 5.5} gives items 5.5 then 4.875.
            String[] strWidths = new string[cmbbxWidthValues.Length];
            for(int i = 0; i < cmbbxWidthValues.Length; i++)
            {
                // A preset width gets its label appended; only the first matching preset group in
                // this order labels it, and removeWallWidthSuffix strips the same labels on save.
                String str = aCommon.Methods.ToDistance(cmbbxWidthValues[i]);

                if (Wall2.halfInchDrywall.Contains(cmbbxWidthValues[i]))
                {
                    str = str + Wall2.halfInchDrywallLabel;
                }
                else if (Wall2.fiveEighthDrywall.Contains(cmbbxWidthValues[i]))
                {
                    str = str + Wall2.fiveEighthDrywallLabel;
                }
                else if (Wall2.fourInchBlock.Contains(cmbbxWidthValues[i]))
                {
                    str = str + Wall2.fourInchBlockLabel;
                }
                else if (Wall2.sixInchBlock.Contains(cmbbxWidthValues[i]))
                {
                    str = str + Wall2.sixInchBlockLabel;
                }
                else if (Wall2.eightInchBlock.Contains(cmbbxWidthValues[i]))
                {
                    str = str + Wall2.eightInchBlockLabel;
                }
                // SelectedIndex 0 below needs at least one stored or default width, otherwise the
                // assignment throws.
                strWidths[i] = str;
            }

            // Add the widths to the combobox.
            cmbbxWidth.Items.AddRange(strWidths);
            // Select the first index.
            cmbbxWidth.SelectedIndex = 0;
        }

        private void loadWallJusification()
        {
            // A null key, meaning the folder was never saved, selects Left. A missing value
            // converts from null to 0, which also selects Left.
            RegistryKey tsk = Registry.CurrentUser.OpenSubKey(Wall2.regFolder);

            if (tsk != null)
            {
                // The value is saved as a string such as "1", which Convert.ToInt16 parses; codes
                // 0, 1 and 2 must match saveWallJusification.
                int i = Convert.ToInt16(tsk.GetValue("rdBtnJustify"));
                switch (i)
                {
                    case 0:
                        {
                            rdBtnJustifyLeft.Checked = true;
                            break;
                        }
                    case 1:
                        {
                            rdBtnJustifyCenter.Checked = true;
                            break;
                        }
                    case 2:
                        {
                            rdBtnJustifyRight.Checked = true;
                            break;
                        }
                    default:
                        {
                            rdBtnJustifyLeft.Checked = true;
                            break;
                        }
                }
            }
            else
            {
                rdBtnJustifyLeft.Checked = true;
            }
        }

        private void loadWallEndCaps()
        {
            // Same scheme as justification: a missing key or missing value selects None, and codes
            // 0 to 4 must match saveWallEndCaps.
            RegistryKey tsk = Registry.CurrentUser.OpenSubKey(Wall2.regFolder);
           
            if (tsk != null)
            {
                int i = Convert.ToInt16(tsk.GetValue("rdBtnEndCaps"));
                switch (i)
                {
                    case 0:
                        {
                            rdBtnEndCapNone.Checked = true;
                            break;
                        }
                    case 1:
                        {
                            rdBtnEndCapStart.Checked = true;
                            break;
                        }
                    case 2:
                        {
                            rdBtnEndCapEnd.Checked = true;
                            break;
                        }
                    case 3:
                        {
                            rdBtnEndCapBoth.Checked = true;
                            break;
                        }
                    case 4:
                        {
                            rdBtnEndCapAuto.Checked = true;
                            break;
                        }
                    default:
                        {
                            rdBtnEndCapNone.Checked = true;
                            break;
                        }
                }
            }
            else
            {
                rdBtnEndCapNone.Checked = true;
            }
        }

        private void loadBreakAtIntersections()
        {
            RegistryKey tsk = Registry.CurrentUser.OpenSubKey(Wall2.regFolder);

            if (tsk != null)
            {
                // Only a stored "1" checks the box; a missing or other value unchecks it.
                if (Convert.ToInt16(tsk.GetValue("chkbxBreak")) == 1)
                {
                    chkbxBreak.Checked = true;
                }
                else
                {
                    chkbxBreak.Checked = false;
                }
                // Needed so the radius controls match the box state even when Checked did not
                // change and no event fired.
                chkbxBreak_CheckedChanged(chkbxBreak, EventArgs.Empty);

                // Get the value of the trackbar.
                int i = Convert.ToInt16(tsk.GetValue("trkBrPickSize"));
                // The designer sets no Minimum or Maximum, so the track bar keeps its range of 0
                // to 10; a stored value outside it makes this assignment throw, and a missing
                // value gives 0.
                trkBrPickSize.Value = i;
            }
            else
            {
                // With no key, checking the box fires CheckedChanged from its unchecked start,
                // which enables the radius controls; the track bar keeps its designer value.
                chkbxBreak.Checked = true;
            }
        }

        /// <summary>
        /// Builds the list to persist: the typed width goes first, so saveLast05 receives it as the
        /// current value, followed by the custom widths already in the combo box. Preset widths are
        /// skipped here, because loadWallWidths adds them back from Wall2.defaultWallWidths.
        /// </summary>
        private void saveWallWidths()
        {
            double cmbbxValue;

            // Create a dynamic array for the width values.
            double[] wallWidths = new double[0];

            // Get the combobox text, strip its the text of any units, and convert to a number.
            string cmbbxWallThickness = cmbbxWidth.Text;
            // Lets a picked item such as a labelled preset be parsed as a plain distance.
            cmbbxWallThickness = removeWallWidthSuffix(cmbbxWallThickness);
            // A value of 0 or less is not stored and leaves Wall2.wallWidth unchanged.
            cmbbxValue = aCommon.Methods.DistanceStringTo(cmbbxWallThickness);

            // If the width is a number, set the wall width.
            if (cmbbxValue > 0)
            {
                // The typed value is kept even when it equals a preset, so it always goes first in
                // the saved list; only the loop below filters out presets.
                Wall2.wallWidth = cmbbxValue;

                // Resize the array.
                wallWidths = (double[])Common.Methods.ResizeArray(
                    wallWidths, wallWidths.Length + 1);
                // Update the Last Value.
                wallWidths[wallWidths.Length - 1] = cmbbxValue;
            }

            // From ComboBoxItems, get the current loaded widths.
            for (int i = 0; i < cmbbxWidth.Items.Count; i++)
            {
                cmbbxWallThickness = cmbbxWidth.Items[i].ToString();
                // Presets come back as -1 and are skipped, because loadWallWidths adds them back
                // from the defaults anyway.
                cmbbxValue = getUserWallWidth(cmbbxWallThickness);

                // If the width is a number.
                if (cmbbxValue > 0)
                {
                    // Resize the array.
                    wallWidths = (double[])Common.Methods.ResizeArray(
                        wallWidths, wallWidths.Length + 1);
                    // Update the Last Value.
                    wallWidths[wallWidths.Length - 1] = cmbbxValue;
                }
            }

            String[] strWidths = new String[wallWidths.Length];
            for (int i = 0; i < wallWidths.Length; i++)
            {
                strWidths[i] = wallWidths[i].ToString();
            }

            // There must be at least one item in the list.
            if (strWidths != null && strWidths.Count() > 0)
            {
                // Runs only if the typed width or some custom width is positive; otherwise the
                // saved list is left as it was.
                Common.Methods.saveLast05(Wall2.regFolder, "cmbbxWidth", strWidths[0], strWidths);
            }
        }

        //If user inputs value with known suffix, remove suffix from value.
        public static String removeWallWidthSuffix(String cmbbxText)
        {
            // At most one label is removed, the first one that matches in this order; text ending
            // in no known label is returned unchanged.
            if (cmbbxText.EndsWith(Wall2.halfInchDrywallLabel))
            {
                cmbbxText = cmbbxText.Substring(0, cmbbxText.Length - Wall2.halfInchDrywallLabel.Length);
            }
            else if (cmbbxText.EndsWith(Wall2.fiveEighthDrywallLabel))
            {
                cmbbxText = cmbbxText.Substring(0, cmbbxText.Length - Wall2.fiveEighthDrywallLabel.Length);
            }
            else if (cmbbxText.EndsWith(Wall2.fourInchBlockLabel))
            {
                cmbbxText = cmbbxText.Substring(0, cmbbxText.Length - Wall2.fourInchBlockLabel.Length);
            }
            else if (cmbbxText.EndsWith(Wall2.sixInchBlockLabel))
            {
                cmbbxText = cmbbxText.Substring(0, cmbbxText.Length - Wall2.sixInchBlockLabel.Length);
            }
            else if (cmbbxText.EndsWith(Wall2.eightInchBlockLabel))
            {
                cmbbxText = cmbbxText.Substring(0, cmbbxText.Length - Wall2.eightInchBlockLabel.Length);
            }

            return cmbbxText;
        }

        /// <summary>
        /// Returns the width only for custom widths; -1 marks a preset, and the caller treats any
        /// value of 0 or less as "do not store".
        /// </summary>
        private double getUserWallWidth(String cmbbxText)
        {
            cmbbxText = removeWallWidthSuffix(cmbbxText);

            double cmbbxValue = aCommon.Methods.DistanceStringTo(cmbbxText);
            // Only widths that are not one of the labelled presets are returned.
            if( !Wall2.halfInchDrywall.Contains(cmbbxValue) && 
                !Wall2.fiveEighthDrywall.Contains(cmbbxValue) &&
                !Wall2.fourInchBlock.Contains(cmbbxValue) &&
                !Wall2.sixInchBlock.Contains(cmbbxValue) &&
                !Wall2.eightInchBlock.Contains(cmbbxValue))
            {
                return cmbbxValue;
            }
            return -1;
        }

        private void saveWallJusification()
        {
            // Opened for writing. If the key does not exist, nothing is saved and
            // Wall2.wallJustification is not set.
            RegistryKey tsk = Registry.CurrentUser.OpenSubKey(Wall2.regFolder, true);

            if (tsk != null)
            {
                // -1 means no radio button is checked; nothing is then saved and
                // Wall2.wallJustification keeps its old value.
                int i = -1;
                if (rdBtnJustifyLeft.Checked)
                {
                    i = 0;
                }
                else if (rdBtnJustifyCenter.Checked)
                {
                    i = 1;
                }
                else if (rdBtnJustifyRight.Checked)
                {
                    i = 2;
                }

                if (i >= 0)
                {
                    Wall2.wallJustification = i;
                    tsk.SetValue("rdBtnJustify", i.ToString());
                }
            }
        }

        private void saveWallEndCaps()
        {
            // Opened writable; if the key is missing, neither the registry nor Wall2.wallEndCap is
            // updated.
            RegistryKey tsk = Registry.CurrentUser.OpenSubKey(Wall2.regFolder, true);

            if (tsk != null)
            {
                // Codes follow the load order None, Start, End, Both, Auto as 0 to 4.
                int i = -1;
                if (rdBtnEndCapNone.Checked)
                {
                    i = 0;
                }
                else if (rdBtnEndCapStart.Checked)
                {
                    i = 1;
                }
                else if (rdBtnEndCapEnd.Checked)
                {
                    i = 2;
                }
                else if (rdBtnEndCapBoth.Checked)
                {
                    i = 3;
                }
                else if (rdBtnEndCapAuto.Checked)
                {
                    i = 4;
                }

                if (i >= 0)
                {
                    Wall2.wallEndCap = i;
                    tsk.SetValue("rdBtnEndCaps", i.ToString());
                }
            }
        }

        private void saveBreakAtIntersections()
        {
            // Unlike the other two save methods, this sets the Wall2 fields before the registry
            // check, so they update even when the key is missing.
            Wall2.wallIntersections = chkbxBreak.Checked;
            Wall2.wallPickSize = trkBrPickSize.Value;
            RegistryKey tsk = Registry.CurrentUser.OpenSubKey(Wall2.regFolder, true);

            if (tsk != null)
            {
                int i = -1;
                if (chkbxBreak.Checked)
                {
                    i = 1;
                }
                else
                {
                    i = 0;
                }

                if (i >= 0)
                {
                    tsk.SetValue("chkbxBreak", i.ToString());
                }
                // The pick size is stored as a string and parsed with Convert.ToInt16 by
                // loadBreakAtIntersections.
                tsk.SetValue("trkBrPickSize", trkBrPickSize.Value.ToString());
            }
        }
    }
}
