/*
 * Runs a dialog that copies a source part's option codes onto other parts chosen by filters. The
 * left side shows the source part read-only. The right side lets the user switch part number,
 * catalog code and tag 1–5 filters on or off, enter their values, and choose the entire drawing or
 * a selection of parts. Load fills the controls from static members brought in by the using static
 * imports and restores saved switches from HKCU. The checkbox and radio handlers keep the matching
 * *Value fields and enabled states in step. Each button closes the form and records its outcome in
 * those shared fields; every button except Cancel also saves the switches through setToOnOff.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Microsoft.Win32;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.DatabaseServices;


using static prideRa.OptionCopy;

using static Common.valid;
using static Common.message;
using static Common.Methods;

using static dictionaryTools.dictionaryManualEntries.getDictionary;
using static dictionaryTools.dictionaryManualEntries.modifyDictionary;

using static blockTools.blocks;
using static selectionSetTools.selectSS;

using static psCommon.psColorProps.propControl;
using static psCommon.settings.readSettings;

namespace prideRa
{
    /// <summary>
    /// Summary description for optionCopyForm.
    /// </summary>
    public class optionCopyForm : Form
    {
        public static bool bPn;
        public static bool bCatCode;
        public static bool bTag1;
        public static bool bTag2;
        public static bool bTag3;
        public static bool bTag4;
        public static bool bTag5;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// The From controls below are disabled and only display the source part, while the To
        /// controls hold the filters and their values.
        /// </summary>
        private System.Windows.Forms.TextBox txtbxPartNumberFrom;
        private System.Windows.Forms.Label lblPartNumberFrom;
        private System.Windows.Forms.GroupBox grpBxSelectFrom;
        private System.Windows.Forms.Label lblCatalogCodeFrom;
        private System.Windows.Forms.TextBox txtBxCatalogCodeFrom;
        private Button btnViewAllPartDetails;
        private Button btnViewOptionDetails;
        private Label lblOptionCodes;
        private TextBox txtBxOptionCodesFrom;
        private Button btnApply;
        private Button btnCancel;
        private GroupBox grpBxSelectTo;
        private TextBox txtbxPartNumberTo;
        private CheckBox chkBxTag2To;
        private CheckBox chkBxTag1To;
        private CheckBox chkBxCatalogCodeTo;
        private CheckBox chkBxPartNumberTo;
        private ComboBox cmbBxTag5To;
        private CheckBox chkBxTag5To;
        private ComboBox cmbBxTag4To;
        private CheckBox chkBxTag4To;
        private ComboBox cmbBxTag3To;
        private CheckBox chkBxTag3To;
        private ComboBox cmbBxTag2To;
        private ComboBox cmbBxTag1To;
        private ComboBox cmbBxCatalogCodeTo;
        /// <summary>
        /// Small button beside the part number box; its click ends the dialog with
        /// optionCopyCaseSwitch = 1.
        /// </summary>
        private Button btnPartNumber;
        private GroupBox grpBxApply;
        private TextBox txtbxWildcards;
        private RadioButton rdBtnEntireDrawing;
        /// <summary>
        /// Shows the selected-part count as text and is disabled in Entire Drawing mode.
        /// </summary>
        private TextBox txtbxSelectedParts;
        private Button btnSelectPart;
        private RadioButton rdBtnSelectedParts;

        /// <summary>
        /// Only builds the controls; all data is filled in by the Load handler, so the shared
        /// fields it reads must be set before the form is shown.
        /// </summary>
        public optionCopyForm()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Order matters here: returnedMfg is resolved before the option loop, and the registry
        /// read comes before the checkbox setup that uses the *Value fields.
        /// </summary>
        private void optionCopyForm_Load(object sender, EventArgs e)
        {
            Text = title;

            // A part number that str rejects leaves the designer's empty text in place.
            if (psToCopy is not null && str(psToCopy.partNumber))
            {
                txtbxPartNumberFrom.Text = psToCopy.partNumber;
            }

            if (psToCopy is not null && str(psToCopy.catalogCode))
            {
                // For a catalog code C the box shows "C (C)".
                txtBxCatalogCodeFrom.Text = psToCopy.catalogCode + " (" + psToCopy.catalogCode + ")";
            }
            else if (psToCopy.catalogCode is not null)
            {
                // Reached when str rejects a catalog code that is still not null, which is then
                // shown as it is.
                txtBxCatalogCodeFrom.Text = psToCopy.catalogCode;
            }

            // Only null skips this; an empty options string is still copied into the box.
            if (psToCopy.options is not null)
            {
                txtBxOptionCodesFrom.Text = psToCopy.options;
            }

            #region toolTips
            // tooltip for viewing all enterprise part details                
            ToolTip ttViewAllPartDetails = new ToolTip();
            // Delays are in milliseconds: the tip appears after 1 s, stays 5 s, and takes 0.5 s
            // when moving to another control. ShowAlways shows it even when the form is not
            // active.
            ttViewAllPartDetails.AutoPopDelay = 5000;
            ttViewAllPartDetails.InitialDelay = 1000;
            ttViewAllPartDetails.ReshowDelay = 500;
            ttViewAllPartDetails.ShowAlways = true;

            // Built once at load, so the tooltip shows psToCopy as it was when the form opened.
            string viewAllDetails = "Part Number:\t" + psToCopy.partNumber + "\nPart Description:\t" + psToCopy.partDescription +
                "\nEnterprise:\t" + psToCopy.enterpriseName + "\nCatalog Code:\t" + psToCopy.catalogCode + "\nOptions:\t\t" + psToCopy.options +
                "\nTag 1:\t\t" + psToCopy.tag1 + "\nTag 2:\t\t" + psToCopy.tag2 + "\nTag 3:\t\t" + psToCopy.tag3 +
                "\nTag 4:\t\t" + psToCopy.tag4 + "\nTag 5:\t\t" + psToCopy.tag5 + "\niText 1:\t\t" + psToCopy.iText1 +
                "\niText 2:\t\t" + psToCopy.iText2 + "\niText 3:\t\t" + psToCopy.iText3 + "\niText 4:\t\t" + psToCopy.iText4 +
                "\niText 5:\t\t" + psToCopy.iText5 + "\niText 6:\t\t" + psToCopy.iText6 + "\nQuantity:\t" + psToCopy.quantity;

            // This button has no Click handler, so the tooltip is the only way it shows these
            // details.
            ttViewAllPartDetails.SetToolTip(btnViewAllPartDetails, viewAllDetails);

            // This must run before the option loop below, which reads returnedMfg.PartInformation.
            if (returnedMfg is null)
            {
                // An existing returnedMfg is kept; OptionView's value is taken only while the
                // shared one is still null.
                returnedMfg = OptionView.returnedMfg;
            }

            // The option details tooltip is built only when the options string is longer than 3
            // characters; otherwise the button is disabled. Each tooltip line holds one part
            // option as code, prompt, description and price separated by tabs.
            if (psToCopy is not null && psToCopy.options is not null && psToCopy.options.Length > 3)
            {
                // tooltip for viewing option details               
                ToolTip ttViewOptionDetails = new ToolTip();
                ttViewOptionDetails.AutoPopDelay = 5000;
                ttViewOptionDetails.InitialDelay = 1000;
                ttViewOptionDetails.ReshowDelay = 500;
                ttViewOptionDetails.ShowAlways = true;

                string viewOptionDetails = "";
                // Count() is the LINQ extension on PartOptions; each pass adds one line, so two
                // options give a two-line tooltip.
                for (int i = 0; i < returnedMfg.PartInformation.PartOptions.Count(); i++)
                {
                    // For an option with Code "A", Prompt "Color", Description "Red" and Price 10
                    // this appends "A\tColor\tRed\t10\n".
                    viewOptionDetails += returnedMfg.PartInformation.PartOptions[i].Code + "\t" +
                                         returnedMfg.PartInformation.PartOptions[i].Prompt + "\t" +
                                         returnedMfg.PartInformation.PartOptions[i].Description + "\t" +
                                         returnedMfg.PartInformation.PartOptions[i].Price + "\n";
                }

                ttViewOptionDetails.SetToolTip(btnViewOptionDetails, viewOptionDetails);
            }
            else
            {
                // An options string of 3 characters or fewer, such as "ABC", leaves the button
                // greyed out and without any tooltip.
                btnViewOptionDetails.Enabled = false;
            }
            #endregion

            // Each missing value defaults to 1, so a first run has every filter on and applies to
            // the entire drawing. If the key itself is absent, the *Value fields keep what they
            // already hold. The (int) casts expect DWORD values, which is what setToOnOff writes.
            RegistryKey opt = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regFolder);
            if (opt is not null)
            {
                // Each value is read separately, so a key that holds only some names still gets 1
                // for the missing ones.
                chkBxPartNumberToValue = (int)opt.GetValue("chkBxPartNumberTo", 1);
                chkBxCatalogCodeToValue = (int)opt.GetValue("chkBxCatalogCodeTo", 1);
                chkBxTag1ToValue = (int)opt.GetValue("chkBxTag1To", 1);
                chkBxTag2ToValue = (int)opt.GetValue("chkBxTag2To", 1);
                chkBxTag3ToValue = (int)opt.GetValue("chkBxTag3To", 1);
                chkBxTag4ToValue = (int)opt.GetValue("chkBxTag4To", 1);
                chkBxTag5ToValue = (int)opt.GetValue("chkBxTag5To", 1);

                // 1 means Entire Drawing and 0 Selected Parts, the same encoding the radio handler
                // and btnApply_Click write.
                rdBtnEntireDrawingValue = (int)opt.GetValue("rdBtnEntireDrawing", 1);
            }

            // Setting Checked raises CheckedChanged only when the value actually changes, and
            // every box starts unchecked from the designer. So the explicit set call is what
            // disables the paired input when the saved value is 0.
            if (chkBxPartNumberToValue == 1)
            {
                chkBxPartNumberTo.Checked = true;
                // When Checked flips to true the handler has already run this setter; it only
                // assigns, so the second call changes nothing.
                setChkBxPartNumberTo(true);
            }
            else
            {
                chkBxPartNumberTo.Checked = false;
                setChkBxPartNumberTo(false);
            }

            if (chkBxCatalogCodeToValue == 1)
            {
                chkBxCatalogCodeTo.Checked = true;
                setChkBxCatalogCodeTo(true);
            }
            else
            {
                // The combo boxes start enabled in the designer, so without this call a saved 0
                // would leave an enabled box beside an unchecked filter.
                chkBxCatalogCodeTo.Checked = false;
                setChkBxCatalogCodeTo(false);
            }

            if (chkBxTag1ToValue == 1)
            {
                chkBxTag1To.Checked = true;
                setChkBxTag1To(true);
            }
            else
            {
                chkBxTag1To.Checked = false;
                setChkBxTag1To(false);
            }

            if (chkBxTag2ToValue == 1)
            {
                chkBxTag2To.Checked = true;
                setChkBxTag2To(true);
            }
            else
            {
                chkBxTag2To.Checked = false;
                setChkBxTag2To(false);
            }

            if (chkBxTag3ToValue == 1)
            {
                chkBxTag3To.Checked = true;
                setChkBxTag3To(true);
            }
            else
            {
                chkBxTag3To.Checked = false;
                setChkBxTag3To(false);
            }

            if (chkBxTag4ToValue == 1)
            {
                chkBxTag4To.Checked = true;
                setChkBxTag4To(true);
            }
            else
            {
                chkBxTag4To.Checked = false;
                setChkBxTag4To(false);
            }

            if (chkBxTag5ToValue == 1)
            {
                chkBxTag5To.Checked = true;
                setChkBxTag5To(true);
            }
            else
            {
                chkBxTag5To.Checked = false;
                setChkBxTag5To(false);
            }

            // A part number chosen earlier (selectedPartPn) wins; the source part's own number is
            // used only when str rejects it.
            if (!str(selectedPartPn))
            {
                txtbxPartNumberTo.Text = psToCopy.partNumber;
            }
            else
            {
                txtbxPartNumberTo.Text = selectedPartPn;
            }

            // Contains compares items with Equals, so for strings the match is exact and
            // case-sensitive.
            cmbBxCatalogCodeTo.Items.AddRange(attCatalogCodeValues);
            // The catalog code is preselected only when it is one of the listed values.
            if (cmbBxCatalogCodeTo.Items.Contains(psToCopy.catalogCode))
            {
                cmbBxCatalogCodeTo.Text = psToCopy.catalogCode;
            }
            else
            {
                // With no match the text stays empty and only TabIndex changes.
                cmbBxCatalogCodeTo.TabIndex = 0;
            }

            cmbBxTag1To.Items.AddRange(attTag1Values);
            // Same rule for each tag: preselect only when str accepts the tag and it appears among
            // the listed values.
            if (str(psToCopy.tag1) && cmbBxTag1To.Items.Contains(psToCopy.tag1))
            {
                cmbBxTag1To.Text = psToCopy.tag1;
            }
            else
            {
                cmbBxTag1To.TabIndex = 0;
            }

            cmbBxTag2To.Items.AddRange(attTag2Values);
            if (str(psToCopy.tag2) && cmbBxTag2To.Items.Contains(psToCopy.tag2))
            {
                cmbBxTag2To.Text = psToCopy.tag2;
            }
            else
            {
                cmbBxTag2To.TabIndex = 0;
            }

            cmbBxTag3To.Items.AddRange(attTag3Values);
            if (str(psToCopy.tag3) && cmbBxTag3To.Items.Contains(psToCopy.tag3))
            {
                cmbBxTag3To.Text = psToCopy.tag3;
            }
            else
            {
                cmbBxTag3To.TabIndex = 0;
            }

            cmbBxTag4To.Items.AddRange(attTag4Values);
            if (str(psToCopy.tag4) && cmbBxTag4To.Items.Contains(psToCopy.tag4))
            {
                cmbBxTag4To.Text = psToCopy.tag4;
            }
            else
            {
                cmbBxTag4To.TabIndex = 0;
            }

            cmbBxTag5To.Items.AddRange(attTag5Values);
            if (str(psToCopy.tag5) && cmbBxTag5To.Items.Contains(psToCopy.tag5))
            {
                cmbBxTag5To.Text = psToCopy.tag5;
            }
            else
            {
                cmbBxTag5To.TabIndex = 0;
            }

            if (rdBtnEntireDrawingValue == 1)
            {
                rdBtnEntireDrawing.Checked = true;
            }
            else
            {
                // Selected Parts has no CheckedChanged handler, so this line alone leaves the
                // dependent controls as the designer set them.
                rdBtnSelectedParts.Checked = true;
            }

            // Checking rdBtnSelectedParts unchecks rdBtnEntireDrawing, but that raises no
            // CheckedChanged because neither radio button starts checked. This block sets the
            // dependent controls directly for both modes.
            if (rdBtnEntireDrawingValue == 1)
            {
                rdBtnEntireDrawing.Checked = true;
                btnSelectPart.Enabled = false;
                txtbxSelectedParts.Enabled = false;
                btnApply.Enabled = true;
            }
            else
            {
                // Selected Parts mode enables the selection controls and lets the selection count
                // decide whether Apply is enabled.
                btnSelectPart.Enabled = true;
                txtbxSelectedParts.Enabled = true;

                // Shows the count from an earlier selection, e.g. 3 parts gives "3 of Parts
                // Selected". With none, the designer text "0 of Parts Selected" stays.
                if (applyToSelectedParts is not null && applyToSelectedParts.Count() > 0)
                {
                    txtbxSelectedParts.Text = applyToSelectedParts.Count().ToString() + " of Parts Selected";
                }

                updateApplyButton();
            }
        }

        /// <summary>
        /// Passes the new Checked state to the setter, which Load also calls directly.
        /// </summary>
        private void chkBxPartNumberTo_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxPartNumberTo.Checked)
            {
                setChkBxPartNumberTo(true);
            }
            else
            {
                setChkBxPartNumberTo(false);
            }
        }
        /// <summary>
        /// Keeps chkBxPartNumberToValue in step with the box, and enables the part number text box
        /// and its button only while the filter is on.
        /// </summary>
        private void setChkBxPartNumberTo(bool v)
        {
            // Stored as 1 or 0 rather than bool because setToOnOff writes ints to the registry and
            // Load compares against 1.
            chkBxPartNumberToValue = v ? 1 : 0;
            txtbxPartNumberTo.Enabled = v;
            // Disabling btnPartNumber blocks the case-1 close while the part number filter is off.
            btnPartNumber.Enabled = v;
        }
        /// <summary>
        /// Saves the filter choices, closes the dialog, and leaves optionCopyCaseSwitch = 1 with
        /// keepGoing = true as its result.
        /// </summary>
        private void btnPartNumber_Click(object sender, EventArgs e)
        {
            // Saved before closing so the next Load restores the switches as they are now.
            setToOnOff();

            // Close does not end this handler, so the two assignments below still run.
            Close();

            // 1 marks a part-number close, 2 Select Parts and 3 Apply; Cancel leaves this field as
            // it was.
            optionCopyCaseSwitch = 1;
            keepGoing = true;
        }

        private void chkBxCatalogCodeTo_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxCatalogCodeTo.Checked)
            {
                setChkBxCatalogCodeTo(true);
            }
            else
            {
                setChkBxCatalogCodeTo(false);
            }
        }
        /// <summary>
        /// Same pattern for the catalog code filter; the tag setters below follow it too.
        /// </summary>
        private void setChkBxCatalogCodeTo(bool v)
        {
            chkBxCatalogCodeToValue = v ? 1 : 0;
            cmbBxCatalogCodeTo.Enabled = v;
        }

        private void chkBxTag1To_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxTag1To.Checked)
            {
                setChkBxTag1To(true);
            }
            else
            {
                setChkBxTag1To(false);
            }
        }
        private void setChkBxTag1To(bool v)
        {
            chkBxTag1ToValue = v ? 1 : 0;
            cmbBxTag1To.Enabled = v;
        }

        private void chkBxTag2To_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxTag2To.Checked)
            {
                setChkBxTag2To(true);
            }
            else
            {
                setChkBxTag2To(false);
            }
        }
        private void setChkBxTag2To(bool v)
        {
            chkBxTag2ToValue = v ? 1 : 0;
            cmbBxTag2To.Enabled = v;
        }

        private void chkBxTag3To_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxTag3To.Checked)
            {
                setChkBxTag3To(true);
            }
            else
            {
                setChkBxTag3To(false);
            }
        }
        private void setChkBxTag3To(bool v)
        {
            chkBxTag3ToValue = v ? 1 : 0;
            cmbBxTag3To.Enabled = v;
        }

        private void chkBxTag4To_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxTag4To.Checked)
            {
                setChkBxTag4To(true);
            }
            else
            {
                setChkBxTag4To(false);
            }
        }
        private void setChkBxTag4To(bool v)
        {
            chkBxTag4ToValue = v ? 1 : 0;
            cmbBxTag4To.Enabled = v;
        }

        private void chkBxTag5To_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBxTag5To.Checked)
            {
                setChkBxTag5To(true);
            }
            else
            {
                setChkBxTag5To(false);
            }
        }
        private void setChkBxTag5To(bool v)
        {
            chkBxTag5ToValue = v ? 1 : 0;
            cmbBxTag5To.Enabled = v;
        }

        /// <summary>
        /// Only Entire Drawing has a handler. The two radio buttons share grpBxApply, so unchecking
        /// this one means Selected Parts mode.
        /// </summary>
        private void rdBtnEntireDrawing_CheckedChanged(object sender, EventArgs e)
        {
            // Entire Drawing is cleared whenever Selected Parts is checked, because both share
            // grpBxApply, so that is when 0 is stored.
            if (rdBtnEntireDrawing.Checked)
            {
                rdBtnEntireDrawingValue = 1;

                btnSelectPart.Enabled = false;
                txtbxSelectedParts.Enabled = false;
                // The entire drawing needs no selection, so Apply is enabled in this mode whatever
                // applyToSelectedParts holds.
                btnApply.Enabled = true;
            }
            else
            {
                rdBtnEntireDrawingValue = 0;
                btnSelectPart.Enabled = true;
                txtbxSelectedParts.Enabled = true;

                updateApplyButton();
            }
        }

        /// <summary>
        /// In Selected Parts mode Apply stays disabled until at least one part has been chosen.
        /// </summary>
        private void updateApplyButton()
        {
            // Null and an empty collection both count as no selection.
            if (applyToSelectedParts is not null && applyToSelectedParts.Count() > 0)
            {
                btnApply.Enabled = true;
            }
            else
            {
                btnApply.Enabled = false;
            }
        }

        /// <summary>
        /// Same as the part number button but with optionCopyCaseSwitch = 2, used when choosing the
        /// parts to apply to.
        /// </summary>
        private void btnSelectPart_Click(object sender, EventArgs e)
        {
            setToOnOff();

            Close();

            optionCopyCaseSwitch = 2;
            keepGoing = true;
        }

        /// <summary>
        /// Closes without calling setToOnOff, so filter changes made in this session are not
        /// written to the registry.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // keepGoing = false is the only outcome Cancel records; optionCopyCaseSwitch and
            // bApply keep their earlier values.
            Close();

            keepGoing = false;
        }

        /// <summary>
        /// Re-reads every filter from the controls rather than relying on the values kept by the
        /// change handlers, so what is saved matches what is on screen at Apply.
        /// </summary>
        private void btnApply_Click(object sender, EventArgs e)
        {
            chkBxPartNumberToValue = chkBxPartNumberTo.Checked ? 1 : 0;
            chkBxCatalogCodeToValue = chkBxCatalogCodeTo.Checked ? 1 : 0; ;
            chkBxTag1ToValue = chkBxTag1To.Checked ? 1 : 0; ;
            chkBxTag2ToValue = chkBxTag2To.Checked ? 1 : 0; ;
            chkBxTag3ToValue = chkBxTag3To.Checked ? 1 : 0; ;
            chkBxTag4ToValue = chkBxTag4To.Checked ? 1 : 0; ;
            chkBxTag5ToValue = chkBxTag5To.Checked ? 1 : 0; ;

            rdBtnEntireDrawingValue = rdBtnEntireDrawing.Checked ? 1 : 0; ;

            // Text is captured for every filter, checked or not, and may hold wildcards typed by
            // the user. The chk*Value fields say which of them apply.
            applyPn = txtbxPartNumberTo.Text;
            // Text is whatever is typed or chosen, so a value that is not in the list still passes
            // through.
            applyCatalogCode = cmbBxCatalogCodeTo.Text;
            applyTag1 = cmbBxTag1To.Text;
            applyTag2 = cmbBxTag2To.Text;
            applyTag3 = cmbBxTag3To.Text;
            applyTag4 = cmbBxTag4To.Text;
            applyTag5 = cmbBxTag5To.Text;

            // Runs after the fields above are refreshed, so the registry receives the on-screen
            // switches.
            setToOnOff();

            Close();

            // bApply and optionCopyCaseSwitch = 3 mark this close as an apply.
            bApply = true;
            optionCopyCaseSwitch = 3;
        }

        /// <summary>
        /// Persists the filter and scope choices under HKCU so the next load restores them. Values
        /// are written as ints, stored as DWORD, matching the casts in load.
        /// </summary>
        private void setToOnOff()
        {
            // Opened writable because SetValue on a read-only key throws. A missing key is created
            // instead.
            RegistryKey opt = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regFolder, true);

            if (opt is null)
            {
                opt = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regFolder);
            }

            // If CreateSubKey also yields null, nothing is written and the switches live only in
            // the shared fields.
            if (opt is not null)
            {
                Common.Methods.deleteRegistrySubKeys(opt, "chkBxPartNumberTo");

                opt.SetValue("chkBxPartNumberTo", chkBxPartNumberToValue);
                opt.SetValue("chkBxCatalogCodeTo", chkBxCatalogCodeToValue);
                opt.SetValue("chkBxTag1To", chkBxTag1ToValue);
                opt.SetValue("chkBxTag2To", chkBxTag2ToValue);
                opt.SetValue("chkBxTag3To", chkBxTag3ToValue);
                opt.SetValue("chkBxTag4To", chkBxTag4ToValue);
                opt.SetValue("chkBxTag5To", chkBxTag5ToValue);

                opt.SetValue("rdBtnEntireDrawing", rdBtnEntireDrawingValue);
            }
        }

        /// <summary>
        /// The empty handler means that closing with the title bar button sets no outcome:
        /// optionCopyCaseSwitch, keepGoing and bApply keep whatever they held.
        /// </summary>
        private void optionCopyForm_FormClosing(object sender, FormClosingEventArgs e)
        {
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is false on the finalizer path, and then the managed components are left
            // alone.
            if (disposing)
            {
                if (components is not null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Equal minimum and maximum sizes fix the dialog size. AcceptButton and CancelButton make
        /// Enter trigger Apply and Esc trigger Cancel.
        /// </summary>
        private void InitializeComponent()
        {
            this.txtbxPartNumberFrom = new System.Windows.Forms.TextBox();
            this.lblPartNumberFrom = new System.Windows.Forms.Label();
            this.grpBxSelectFrom = new System.Windows.Forms.GroupBox();
            this.btnViewOptionDetails = new System.Windows.Forms.Button();
            this.lblOptionCodes = new System.Windows.Forms.Label();
            this.txtBxOptionCodesFrom = new System.Windows.Forms.TextBox();
            this.btnViewAllPartDetails = new System.Windows.Forms.Button();
            this.lblCatalogCodeFrom = new System.Windows.Forms.Label();
            this.txtBxCatalogCodeFrom = new System.Windows.Forms.TextBox();
            this.btnApply = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.grpBxSelectTo = new System.Windows.Forms.GroupBox();
            this.grpBxApply = new System.Windows.Forms.GroupBox();
            this.txtbxSelectedParts = new System.Windows.Forms.TextBox();
            this.btnSelectPart = new System.Windows.Forms.Button();
            this.rdBtnSelectedParts = new System.Windows.Forms.RadioButton();
            this.rdBtnEntireDrawing = new System.Windows.Forms.RadioButton();
            this.txtbxWildcards = new System.Windows.Forms.TextBox();
            this.btnPartNumber = new System.Windows.Forms.Button();
            this.cmbBxTag5To = new System.Windows.Forms.ComboBox();
            this.chkBxTag5To = new System.Windows.Forms.CheckBox();
            this.cmbBxTag4To = new System.Windows.Forms.ComboBox();
            this.chkBxTag4To = new System.Windows.Forms.CheckBox();
            this.cmbBxTag3To = new System.Windows.Forms.ComboBox();
            this.chkBxTag3To = new System.Windows.Forms.CheckBox();
            this.cmbBxTag2To = new System.Windows.Forms.ComboBox();
            this.cmbBxTag1To = new System.Windows.Forms.ComboBox();
            this.cmbBxCatalogCodeTo = new System.Windows.Forms.ComboBox();
            this.chkBxTag2To = new System.Windows.Forms.CheckBox();
            this.chkBxTag1To = new System.Windows.Forms.CheckBox();
            this.chkBxCatalogCodeTo = new System.Windows.Forms.CheckBox();
            this.chkBxPartNumberTo = new System.Windows.Forms.CheckBox();
            this.txtbxPartNumberTo = new System.Windows.Forms.TextBox();
            this.grpBxSelectFrom.SuspendLayout();
            this.grpBxSelectTo.SuspendLayout();
            this.grpBxApply.SuspendLayout();
            this.SuspendLayout();
            // 
            // txtbxPartNumberFrom
            // 
            this.txtbxPartNumberFrom.BackColor = System.Drawing.SystemColors.ControlLight;
            this.txtbxPartNumberFrom.Enabled = false;
            this.txtbxPartNumberFrom.Location = new System.Drawing.Point(76, 19);
            this.txtbxPartNumberFrom.Name = "txtbxPartNumberFrom";
            this.txtbxPartNumberFrom.Size = new System.Drawing.Size(200, 23);
            this.txtbxPartNumberFrom.TabIndex = 3;
            // 
            // lblPartNumberFrom
            // 
            this.lblPartNumberFrom.AutoSize = true;
            this.lblPartNumberFrom.Location = new System.Drawing.Point(3, 22);
            this.lblPartNumberFrom.Margin = new System.Windows.Forms.Padding(0);
            this.lblPartNumberFrom.Name = "lblPartNumberFrom";
            this.lblPartNumberFrom.Size = new System.Drawing.Size(75, 15);
            this.lblPartNumberFrom.TabIndex = 2;
            this.lblPartNumberFrom.Text = "Part Number";
            // 
            // grpBxSelectFrom
            // 
            this.grpBxSelectFrom.Controls.Add(this.btnViewOptionDetails);
            this.grpBxSelectFrom.Controls.Add(this.lblOptionCodes);
            this.grpBxSelectFrom.Controls.Add(this.txtBxOptionCodesFrom);
            this.grpBxSelectFrom.Controls.Add(this.btnViewAllPartDetails);
            this.grpBxSelectFrom.Controls.Add(this.lblCatalogCodeFrom);
            this.grpBxSelectFrom.Controls.Add(this.txtBxCatalogCodeFrom);
            this.grpBxSelectFrom.Controls.Add(this.lblPartNumberFrom);
            this.grpBxSelectFrom.Controls.Add(this.txtbxPartNumberFrom);
            this.grpBxSelectFrom.Location = new System.Drawing.Point(12, 11);
            this.grpBxSelectFrom.Name = "grpBxSelectFrom";
            this.grpBxSelectFrom.Size = new System.Drawing.Size(286, 270);
            this.grpBxSelectFrom.TabIndex = 4;
            this.grpBxSelectFrom.TabStop = false;
            this.grpBxSelectFrom.Text = "Selected Part (From)";
            // 
            // btnViewOptionDetails
            // 
            this.btnViewOptionDetails.Location = new System.Drawing.Point(76, 156);
            this.btnViewOptionDetails.Name = "btnViewOptionDetails";
            this.btnViewOptionDetails.Size = new System.Drawing.Size(200, 23);
            this.btnViewOptionDetails.TabIndex = 9;
            this.btnViewOptionDetails.Text = "View Option Details";
            this.btnViewOptionDetails.UseVisualStyleBackColor = true;
            // 
            // lblOptionCodes
            // 
            this.lblOptionCodes.AutoSize = true;
            this.lblOptionCodes.Location = new System.Drawing.Point(3, 133);
            this.lblOptionCodes.Margin = new System.Windows.Forms.Padding(0);
            this.lblOptionCodes.Name = "lblOptionCodes";
            this.lblOptionCodes.Size = new System.Drawing.Size(80, 15);
            this.lblOptionCodes.TabIndex = 7;
            this.lblOptionCodes.Text = "Option Codes";
            // 
            // txtBxOptionCodesFrom
            // 
            this.txtBxOptionCodesFrom.BackColor = System.Drawing.SystemColors.ControlLight;
            this.txtBxOptionCodesFrom.Enabled = false;
            this.txtBxOptionCodesFrom.Location = new System.Drawing.Point(76, 130);
            this.txtBxOptionCodesFrom.Name = "txtBxOptionCodesFrom";
            this.txtBxOptionCodesFrom.Size = new System.Drawing.Size(200, 23);
            this.txtBxOptionCodesFrom.TabIndex = 8;
            // 
            // btnViewAllPartDetails
            // 
            this.btnViewAllPartDetails.Location = new System.Drawing.Point(76, 71);
            this.btnViewAllPartDetails.Name = "btnViewAllPartDetails";
            this.btnViewAllPartDetails.Size = new System.Drawing.Size(200, 23);
            this.btnViewAllPartDetails.TabIndex = 6;
            this.btnViewAllPartDetails.Text = "View All Part Details";
            this.btnViewAllPartDetails.UseVisualStyleBackColor = true;
            // 
            // lblCatalogCodeFrom
            // 
            this.lblCatalogCodeFrom.AutoSize = true;
            this.lblCatalogCodeFrom.Location = new System.Drawing.Point(3, 48);
            this.lblCatalogCodeFrom.Margin = new System.Windows.Forms.Padding(0);
            this.lblCatalogCodeFrom.Name = "lblCatalogCodeFrom";
            this.lblCatalogCodeFrom.Size = new System.Drawing.Size(79, 15);
            this.lblCatalogCodeFrom.TabIndex = 4;
            this.lblCatalogCodeFrom.Text = "Catalog Code";
            // 
            // txtBxCatalogCodeFrom
            // 
            this.txtBxCatalogCodeFrom.BackColor = System.Drawing.SystemColors.ControlLight;
            this.txtBxCatalogCodeFrom.Enabled = false;
            this.txtBxCatalogCodeFrom.Location = new System.Drawing.Point(76, 45);
            this.txtBxCatalogCodeFrom.Name = "txtBxCatalogCodeFrom";
            this.txtBxCatalogCodeFrom.Size = new System.Drawing.Size(200, 23);
            this.txtBxCatalogCodeFrom.TabIndex = 5;
            // 
            // btnApply
            // 
            this.btnApply.Image = global::prideRa.Properties.Resources.Apply;
            this.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnApply.Location = new System.Drawing.Point(212, 287);
            this.btnApply.Margin = new System.Windows.Forms.Padding(0);
            this.btnApply.Name = "btnApply";
            this.btnApply.Size = new System.Drawing.Size(86, 40);
            this.btnApply.TabIndex = 33;
            this.btnApply.Text = "Apply";
            this.btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnApply.UseVisualStyleBackColor = true;
            this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Image = global::prideRa.Properties.Resources.Cancel;
            this.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnCancel.Location = new System.Drawing.Point(12, 287);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(86, 40);
            this.btnCancel.TabIndex = 32;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // grpBxSelectTo
            // 
            this.grpBxSelectTo.Controls.Add(this.grpBxApply);
            this.grpBxSelectTo.Controls.Add(this.txtbxWildcards);
            this.grpBxSelectTo.Controls.Add(this.btnPartNumber);
            this.grpBxSelectTo.Controls.Add(this.cmbBxTag5To);
            this.grpBxSelectTo.Controls.Add(this.chkBxTag5To);
            this.grpBxSelectTo.Controls.Add(this.cmbBxTag4To);
            this.grpBxSelectTo.Controls.Add(this.chkBxTag4To);
            this.grpBxSelectTo.Controls.Add(this.cmbBxTag3To);
            this.grpBxSelectTo.Controls.Add(this.chkBxTag3To);
            this.grpBxSelectTo.Controls.Add(this.cmbBxTag2To);
            this.grpBxSelectTo.Controls.Add(this.cmbBxTag1To);
            this.grpBxSelectTo.Controls.Add(this.cmbBxCatalogCodeTo);
            this.grpBxSelectTo.Controls.Add(this.chkBxTag2To);
            this.grpBxSelectTo.Controls.Add(this.chkBxTag1To);
            this.grpBxSelectTo.Controls.Add(this.chkBxCatalogCodeTo);
            this.grpBxSelectTo.Controls.Add(this.chkBxPartNumberTo);
            this.grpBxSelectTo.Controls.Add(this.txtbxPartNumberTo);
            this.grpBxSelectTo.Location = new System.Drawing.Point(304, 12);
            this.grpBxSelectTo.Name = "grpBxSelectTo";
            this.grpBxSelectTo.Size = new System.Drawing.Size(304, 315);
            this.grpBxSelectTo.TabIndex = 10;
            this.grpBxSelectTo.TabStop = false;
            this.grpBxSelectTo.Text = "Copy Options Using Selected Filters (To)";
            // 
            // grpBxApply
            // 
            this.grpBxApply.Controls.Add(this.txtbxSelectedParts);
            this.grpBxApply.Controls.Add(this.btnSelectPart);
            this.grpBxApply.Controls.Add(this.rdBtnSelectedParts);
            this.grpBxApply.Controls.Add(this.rdBtnEntireDrawing);
            this.grpBxApply.Location = new System.Drawing.Point(6, 244);
            this.grpBxApply.Name = "grpBxApply";
            this.grpBxApply.Size = new System.Drawing.Size(291, 65);
            this.grpBxApply.TabIndex = 38;
            this.grpBxApply.TabStop = false;
            this.grpBxApply.Text = "Apply Options using selected filters to:";
            // 
            // txtbxSelectedParts
            // 
            this.txtbxSelectedParts.BackColor = System.Drawing.SystemColors.Menu;
            this.txtbxSelectedParts.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtbxSelectedParts.Enabled = false;
            this.txtbxSelectedParts.Location = new System.Drawing.Point(182, 21);
            this.txtbxSelectedParts.Multiline = true;
            this.txtbxSelectedParts.Name = "txtbxSelectedParts";
            this.txtbxSelectedParts.Size = new System.Drawing.Size(103, 37);
            this.txtbxSelectedParts.TabIndex = 39;
            this.txtbxSelectedParts.Text = "0 of Parts Selected";
            this.txtbxSelectedParts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // btnSelectPart
            // 
            this.btnSelectPart.Image = global::prideRa.Properties.Resources.selectEntities;
            this.btnSelectPart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnSelectPart.Location = new System.Drawing.Point(103, 19);
            this.btnSelectPart.Margin = new System.Windows.Forms.Padding(0);
            this.btnSelectPart.Name = "btnSelectPart";
            this.btnSelectPart.Size = new System.Drawing.Size(76, 40);
            this.btnSelectPart.TabIndex = 36;
            this.btnSelectPart.Text = "Select Parts";
            this.btnSelectPart.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnSelectPart.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage;
            this.btnSelectPart.UseVisualStyleBackColor = true;
            this.btnSelectPart.Click += new System.EventHandler(this.btnSelectPart_Click);
            // 
            // rdBtnSelectedParts
            // 
            this.rdBtnSelectedParts.AutoSize = true;
            this.rdBtnSelectedParts.Location = new System.Drawing.Point(6, 42);
            this.rdBtnSelectedParts.Name = "rdBtnSelectedParts";
            this.rdBtnSelectedParts.Size = new System.Drawing.Size(98, 19);
            this.rdBtnSelectedParts.TabIndex = 1;
            this.rdBtnSelectedParts.TabStop = true;
            this.rdBtnSelectedParts.Text = "Selected Parts";
            this.rdBtnSelectedParts.UseVisualStyleBackColor = true;
            // 
            // rdBtnEntireDrawing
            // 
            this.rdBtnEntireDrawing.AutoSize = true;
            this.rdBtnEntireDrawing.Location = new System.Drawing.Point(6, 19);
            this.rdBtnEntireDrawing.Name = "rdBtnEntireDrawing";
            this.rdBtnEntireDrawing.Size = new System.Drawing.Size(102, 19);
            this.rdBtnEntireDrawing.TabIndex = 0;
            this.rdBtnEntireDrawing.TabStop = true;
            this.rdBtnEntireDrawing.Text = "Entire Drawing";
            this.rdBtnEntireDrawing.UseVisualStyleBackColor = true;
            this.rdBtnEntireDrawing.CheckedChanged += new System.EventHandler(this.rdBtnEntireDrawing_CheckedChanged);
            // 
            // txtbxWildcards
            // 
            this.txtbxWildcards.BackColor = System.Drawing.SystemColors.Menu;
            this.txtbxWildcards.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtbxWildcards.Location = new System.Drawing.Point(97, 209);
            this.txtbxWildcards.Multiline = true;
            this.txtbxWildcards.Name = "txtbxWildcards";
            this.txtbxWildcards.Size = new System.Drawing.Size(200, 32);
            this.txtbxWildcards.TabIndex = 37;
            this.txtbxWildcards.Text = "Note: Wildcards can be utilized in each of the values above.";
            this.txtbxWildcards.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // btnPartNumber
            // 
            this.btnPartNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnPartNumber.Location = new System.Drawing.Point(269, 13);
            this.btnPartNumber.Margin = new System.Windows.Forms.Padding(0);
            this.btnPartNumber.Name = "btnPartNumber";
            this.btnPartNumber.Size = new System.Drawing.Size(28, 28);
            this.btnPartNumber.TabIndex = 36;
            this.btnPartNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnPartNumber.UseVisualStyleBackColor = true;
            this.btnPartNumber.Click += new System.EventHandler(this.btnPartNumber_Click);
            // 
            // cmbBxTag5To
            // 
            this.cmbBxTag5To.FormattingEnabled = true;
            this.cmbBxTag5To.Location = new System.Drawing.Point(97, 182);
            this.cmbBxTag5To.Name = "cmbBxTag5To";
            this.cmbBxTag5To.Size = new System.Drawing.Size(200, 23);
            this.cmbBxTag5To.TabIndex = 22;
            // 
            // chkBxTag5To
            // 
            this.chkBxTag5To.AutoSize = true;
            this.chkBxTag5To.Location = new System.Drawing.Point(6, 182);
            this.chkBxTag5To.Name = "chkBxTag5To";
            this.chkBxTag5To.Size = new System.Drawing.Size(54, 19);
            this.chkBxTag5To.TabIndex = 21;
            this.chkBxTag5To.Text = "Tag 5";
            this.chkBxTag5To.UseVisualStyleBackColor = true;
            this.chkBxTag5To.CheckedChanged += new System.EventHandler(this.chkBxTag5To_CheckedChanged);
            // 
            // cmbBxTag4To
            // 
            this.cmbBxTag4To.FormattingEnabled = true;
            this.cmbBxTag4To.Location = new System.Drawing.Point(97, 155);
            this.cmbBxTag4To.Name = "cmbBxTag4To";
            this.cmbBxTag4To.Size = new System.Drawing.Size(200, 23);
            this.cmbBxTag4To.TabIndex = 20;
            // 
            // chkBxTag4To
            // 
            this.chkBxTag4To.AutoSize = true;
            this.chkBxTag4To.Location = new System.Drawing.Point(6, 155);
            this.chkBxTag4To.Name = "chkBxTag4To";
            this.chkBxTag4To.Size = new System.Drawing.Size(54, 19);
            this.chkBxTag4To.TabIndex = 19;
            this.chkBxTag4To.Text = "Tag 4";
            this.chkBxTag4To.UseVisualStyleBackColor = true;
            this.chkBxTag4To.CheckedChanged += new System.EventHandler(this.chkBxTag4To_CheckedChanged);
            // 
            // cmbBxTag3To
            // 
            this.cmbBxTag3To.FormattingEnabled = true;
            this.cmbBxTag3To.Location = new System.Drawing.Point(97, 128);
            this.cmbBxTag3To.Name = "cmbBxTag3To";
            this.cmbBxTag3To.Size = new System.Drawing.Size(200, 23);
            this.cmbBxTag3To.TabIndex = 18;
            // 
            // chkBxTag3To
            // 
            this.chkBxTag3To.AutoSize = true;
            this.chkBxTag3To.Location = new System.Drawing.Point(6, 128);
            this.chkBxTag3To.Name = "chkBxTag3To";
            this.chkBxTag3To.Size = new System.Drawing.Size(54, 19);
            this.chkBxTag3To.TabIndex = 17;
            this.chkBxTag3To.Text = "Tag 3";
            this.chkBxTag3To.UseVisualStyleBackColor = true;
            this.chkBxTag3To.CheckedChanged += new System.EventHandler(this.chkBxTag3To_CheckedChanged);
            // 
            // cmbBxTag2To
            // 
            this.cmbBxTag2To.FormattingEnabled = true;
            this.cmbBxTag2To.Location = new System.Drawing.Point(97, 100);
            this.cmbBxTag2To.Name = "cmbBxTag2To";
            this.cmbBxTag2To.Size = new System.Drawing.Size(200, 23);
            this.cmbBxTag2To.TabIndex = 16;
            // 
            // cmbBxTag1To
            // 
            this.cmbBxTag1To.FormattingEnabled = true;
            this.cmbBxTag1To.Location = new System.Drawing.Point(97, 73);
            this.cmbBxTag1To.Name = "cmbBxTag1To";
            this.cmbBxTag1To.Size = new System.Drawing.Size(200, 23);
            this.cmbBxTag1To.TabIndex = 15;
            // 
            // cmbBxCatalogCodeTo
            // 
            this.cmbBxCatalogCodeTo.FormattingEnabled = true;
            this.cmbBxCatalogCodeTo.Location = new System.Drawing.Point(97, 45);
            this.cmbBxCatalogCodeTo.Name = "cmbBxCatalogCodeTo";
            this.cmbBxCatalogCodeTo.Size = new System.Drawing.Size(200, 23);
            this.cmbBxCatalogCodeTo.TabIndex = 14;
            // 
            // chkBxTag2To
            // 
            this.chkBxTag2To.AutoSize = true;
            this.chkBxTag2To.Location = new System.Drawing.Point(6, 100);
            this.chkBxTag2To.Name = "chkBxTag2To";
            this.chkBxTag2To.Size = new System.Drawing.Size(54, 19);
            this.chkBxTag2To.TabIndex = 13;
            this.chkBxTag2To.Text = "Tag 2";
            this.chkBxTag2To.UseVisualStyleBackColor = true;
            this.chkBxTag2To.CheckedChanged += new System.EventHandler(this.chkBxTag2To_CheckedChanged);
            // 
            // chkBxTag1To
            // 
            this.chkBxTag1To.AutoSize = true;
            this.chkBxTag1To.Location = new System.Drawing.Point(6, 73);
            this.chkBxTag1To.Name = "chkBxTag1To";
            this.chkBxTag1To.Size = new System.Drawing.Size(54, 19);
            this.chkBxTag1To.TabIndex = 11;
            this.chkBxTag1To.Text = "Tag 1";
            this.chkBxTag1To.UseVisualStyleBackColor = true;
            this.chkBxTag1To.CheckedChanged += new System.EventHandler(this.chkBxTag1To_CheckedChanged);
            // 
            // chkBxCatalogCodeTo
            // 
            this.chkBxCatalogCodeTo.AutoSize = true;
            this.chkBxCatalogCodeTo.Location = new System.Drawing.Point(6, 47);
            this.chkBxCatalogCodeTo.Name = "chkBxCatalogCodeTo";
            this.chkBxCatalogCodeTo.Size = new System.Drawing.Size(98, 19);
            this.chkBxCatalogCodeTo.TabIndex = 10;
            this.chkBxCatalogCodeTo.Text = "Catalog Code";
            this.chkBxCatalogCodeTo.UseVisualStyleBackColor = true;
            this.chkBxCatalogCodeTo.CheckedChanged += new System.EventHandler(this.chkBxCatalogCodeTo_CheckedChanged);
            // 
            // chkBxPartNumberTo
            // 
            this.chkBxPartNumberTo.AutoSize = true;
            this.chkBxPartNumberTo.Location = new System.Drawing.Point(6, 21);
            this.chkBxPartNumberTo.Name = "chkBxPartNumberTo";
            this.chkBxPartNumberTo.Size = new System.Drawing.Size(94, 19);
            this.chkBxPartNumberTo.TabIndex = 9;
            this.chkBxPartNumberTo.Text = "Part Number";
            this.chkBxPartNumberTo.UseVisualStyleBackColor = true;
            this.chkBxPartNumberTo.CheckedChanged += new System.EventHandler(this.chkBxPartNumberTo_CheckedChanged);
            // 
            // txtbxPartNumberTo
            // 
            this.txtbxPartNumberTo.BackColor = System.Drawing.SystemColors.Window;
            this.txtbxPartNumberTo.Enabled = false;
            this.txtbxPartNumberTo.Location = new System.Drawing.Point(97, 19);
            this.txtbxPartNumberTo.Name = "txtbxPartNumberTo";
            this.txtbxPartNumberTo.Size = new System.Drawing.Size(169, 23);
            this.txtbxPartNumberTo.TabIndex = 3;
            // 
            // optionCopyForm
            // 
            this.AcceptButton = this.btnApply;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(622, 338);
            this.Controls.Add(this.grpBxSelectTo);
            this.Controls.Add(this.btnApply);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.grpBxSelectFrom);
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(638, 377);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(638, 377);
            this.Name = "optionCopyForm";
            this.ShowIcon = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.optionCopyForm_FormClosing);
            this.Load += new System.EventHandler(this.optionCopyForm_Load);
            this.grpBxSelectFrom.ResumeLayout(false);
            this.grpBxSelectFrom.PerformLayout();
            this.grpBxSelectTo.ResumeLayout(false);
            this.grpBxSelectTo.PerformLayout();
            this.grpBxApply.ResumeLayout(false);
            this.grpBxApply.PerformLayout();
            this.ResumeLayout(false);

        }
    }
}
