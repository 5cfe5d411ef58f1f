/*
 * Shows one placed part in a fixed-size dialog: its manufacturer data, options, tags, iText,
 * position, rotation and scale. Button clicks become flags and values on the static OptionView
 * class. Load fills the controls from OptionView.returnedMfg and OptionView.ps, but prefers any
 * tag, iText, rotation and scale text that getCurrentValues saved on an earlier pass. Re-Option
 * and Move save the grid edits, set optionViewCaseSwitch and keepGoing and then leave the form,
 * while Option Copy and Tag by Selection only set the switch. Apply compares each edited value
 * with the part's own value and records only the changes, with update flags, in OptionView's new*
 * fields; Cancel clears keepGoing.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Common;

namespace prideRa
{
    public partial class optionViewForm : System.Windows.Forms.Form
    {
        /// <summary>
        /// Read once from psCommon.registry.pmDebugMessagesValueGet when the type is first
        /// initialized, and shared by every instance of the form.
        /// </summary>
        public static bool dev = psCommon.registry.pmDebugMessagesValueGet();

        /// <summary>
        /// Static, so it outlives the form: grphbtnApply_Click overwrites it with the
        /// backslash-joined option codes, and it stays "" until the first Apply.
        /// </summary>
        public static string updatedOptionsValues = "";

        public optionViewForm()
        {
            // Builds the designer controls, which optionViewForm_Load needs before it can fill
            // text boxes and add grid rows.
            InitializeComponent();
        }

        /// <summary>
        /// Only reads OptionView state and writes nothing back, so all hand-off to OptionView
        /// happens in the button handlers.
        /// </summary>
        private void optionViewForm_Load(object sender, EventArgs e)
        {
            // Each box is set only when valid.notNull accepts the source value, so a rejected
            // value leaves the box empty as the designer built it.
            if (Common.valid.notNull(OptionView.returnedMfg.Name))
            {
                txtbxEnterprise.Text = OptionView.returnedMfg.Name;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.PartInformation.Name))
            {
                txtbxPartNumber.Text = OptionView.returnedMfg.PartInformation.Name;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.PartInformation.GenericCode))
            {
                txtbxGenericCode.Text = OptionView.returnedMfg.PartInformation.GenericCode;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.CatalogInfo.Code))
            {
                txtbxCatalogCode.Text = OptionView.returnedMfg.CatalogInfo.Code;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.CatalogInfo.Name))
            {
                txtbxcatalogName.Text = OptionView.returnedMfg.CatalogInfo.Name;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.PartInformation.Description))
            {
                txtbxPartDescription.Text = OptionView.returnedMfg.PartInformation.Description;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.PartInformation.Weight))
            {
                txtbxWeight.Text = OptionView.returnedMfg.PartInformation.Weight;
            }

            if (Common.valid.notNull(OptionView.returnedMfg.PartInformation.Volume))
            {
                txtbxVolume.Text = OptionView.returnedMfg.PartInformation.Volume;
            }

            // The price is tested as text and then converted to decimal. If Convert.ToDecimal
            // throws, the empty catch leaves 0, so the box shows a zero amount instead of an
            // error. Under en-US, 1234.5 formats as "$1,234.50".
            if (Common.valid.str(OptionView.returnedMfg.PartInformation.ListPrice.ToString()))
            {
                decimal _incomingListPrice = default(decimal);
                try
                {
                    _incomingListPrice = System.Convert.ToDecimal(OptionView.returnedMfg.PartInformation.ListPrice);
                }
                catch { }

                String _incomingPriceString = String.Format("{0:c}", _incomingListPrice);
                // The current culture's currency symbol is swapped for "$",
                // so "£12.50" becomes "$12.50" and "$12.50" stays as it is.
                _incomingPriceString = _incomingPriceString.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol, "$");

                txtbxListPrice.Text = _incomingPriceString;
            }
            else
            {
                // Reached when valid.str rejects the price text; this fixed text skips culture
                // formatting entirely.
                txtbxListPrice.Text = "$0.00";
            }

            // The grid is empty here and users cannot add rows, so the row added on each pass sits
            // at index i and matches PartOptions[i].
            if (OptionView.returnedMfg.PartInformation.PartOptions != null)
            {
                if (OptionView.returnedMfg.PartInformation.PartOptions.Count > 0)
                {
                    for (int i = 0; i < OptionView.returnedMfg.PartInformation.PartOptions.Count; i++)
                    {
                        dataGridOptions.Rows.Add(1);

                        // Column 0 holds the option code, which getOptionsValue reads back by row
                        // index on Apply.
                        dataGridOptions.Rows[i].Cells[0].Value = OptionView.returnedMfg.PartInformation.PartOptions[i].Code;
                        dataGridOptions.Rows[i].Cells[1].Value = OptionView.returnedMfg.PartInformation.PartOptions[i].Prompt;
                        dataGridOptions.Rows[i].Cells[2].Value = OptionView.returnedMfg.PartInformation.PartOptions[i].Description;
                        dataGridOptions.Rows[i].Cells[3].Value = OptionView.returnedMfg.PartInformation.PartOptions[i].Price;
                    }

                    // Programmatic sort mode stops header clicks from reordering rows, which keeps
                    // grid row i matched to PartOptions[i] for the loop in grphbtnApply_Click.
                    for (int i = 0; i < dataGridOptions.Columns.Count; i++)
                    {
                        dataGridOptions.Columns[i].SortMode = DataGridViewColumnSortMode.Programmatic;
                    }
                }
            }

            //this puts the "last used" tags into the datagrid
            if (Common.valid.notNull(OptionView.currentTagValues[0]) || Common.valid.notNull(OptionView.currentTagValues[1]) || Common.valid.notNull(OptionView.currentTagValues[2]) || Common.valid.notNull(OptionView.currentTagValues[3]) || Common.valid.notNull(OptionView.currentTagValues[4]))
            {
                // Reached when getCurrentValues saved any tag on an earlier pass, and those values
                // win over the part's own tags. Every slot gets a row, so the row index equals the
                // slot index even when a value is empty.
                AddTagRow(OptionView.currentTagValues[0]);
                AddTagRow(OptionView.currentTagValues[1]);
                AddTagRow(OptionView.currentTagValues[2]);
                AddTagRow(OptionView.currentTagValues[3]);
                AddTagRow(OptionView.currentTagValues[4]);
            }
            else
            {
                AddTagRow(OptionView.ps.tag1);
                AddTagRow(OptionView.ps.tag2);
                AddTagRow(OptionView.ps.tag3);
                AddTagRow(OptionView.ps.tag4);
                AddTagRow(OptionView.ps.tag5);
            }

            //this puts the "last used" iText values into the datagrid
            if (Common.valid.notNull(OptionView.currentITextValues[0]) || Common.valid.notNull(OptionView.currentITextValues[1]) || Common.valid.notNull(OptionView.currentITextValues[2]) || Common.valid.notNull(OptionView.currentITextValues[3]) || Common.valid.notNull(OptionView.currentITextValues[4]) || Common.valid.notNull(OptionView.currentITextValues[5]))
            {
                // As for tags, all six slots always get a row, so the row index equals the slot
                // index even when a value is empty.
                AddiTextRow(OptionView.currentITextValues[0]);
                AddiTextRow(OptionView.currentITextValues[1]);
                AddiTextRow(OptionView.currentITextValues[2]);
                AddiTextRow(OptionView.currentITextValues[3]);
                AddiTextRow(OptionView.currentITextValues[4]);
                AddiTextRow(OptionView.currentITextValues[5]);
            }
            else
            {
                AddiTextRow(OptionView.ps.iText1);
                AddiTextRow(OptionView.ps.iText2);
                AddiTextRow(OptionView.ps.iText3);
                AddiTextRow(OptionView.ps.iText4);
                AddiTextRow(OptionView.ps.iText5);
                AddiTextRow(OptionView.ps.iText6);
            }

            // The boxes are read-only and nothing reads them back; moving the part goes through
            // Move and optionViewCaseSwitch 1 instead.
            txtbxX.Text = OptionView.ps.position.X.ToString();
            txtbxY.Text = OptionView.ps.position.Y.ToString();
            txtbxZ.Text = OptionView.ps.position.Z.ToString();

            // Text that getCurrentValues saved on an earlier pass wins over the part's own
            // rotation, so an unapplied edit survives Re-Option or Move.
            if (valid.str(OptionView.currentRotation))
            {
                cmbbxRotate.Text = OptionView.currentRotation;
            }
            else
            {
                cmbbxRotate.Text = Common.Angles.Degrees_Radians_Conversion(OptionView.ps.rotation, true).ToString();
            }

            // The value from aCommon.Methods.getAUPrec picks the angle list. Below 2 uses the 90
            // list, 2 to 3 the 45 list, 4 to 7 the 30 list, and 8 or more the 15 list. For
            // example, precision 3 fails "< 2" and passes "< 4", so the 45 list is used.
            int _precision = aCommon.Methods.getAUPrec();
            int[] _angles_Array;

            if (_precision < 2)
            {
                _angles_Array = aCommon.Methods.getAnglesAt90IncrementsInts();

            }
            else if (_precision < 4)
            {
                _angles_Array = aCommon.Methods.getAnglesAt45IncrementsInts();
            }
            else if (_precision < 8)
            {
                _angles_Array = aCommon.Methods.getAnglesAt30IncrementsInts();
            }
            else
            {
                _angles_Array = aCommon.Methods.getAnglesAt15IncrementsInts();
            }


            // Each whole-number angle goes through Degrees_Radians_Conversion and is then
            // formatted by AutoCAD's Converter.AngleToString in the drawing's angle units,
            // matching how Converter.StringToAngle parses the box on Apply. The combo allows
            // typing, so an angle outside the list can still be entered.
            foreach (int _value in _angles_Array)
            {
                cmbbxRotate.Items.Add(Autodesk.AutoCAD.Runtime.Converter.AngleToString(Common.Angles.Degrees_Radians_Conversion(System.Convert.ToDouble(_value), false)));
            }



            // Saved scale text wins. Otherwise a proportional scale shows its X factor, and an
            // unequal one shows the OptionView.varies marker, which Apply treats as no change.
            if (valid.str(OptionView.currentScale))
            {
                txtbxScale.Text = OptionView.currentScale;
            }
            else if (OptionView.ps.scale.IsProportional())
            {
                txtbxScale.Text = OptionView.ps.scale.X.ToString();
            }
            else
            {
                txtbxScale.Text = OptionView.varies;
            }

            // Replaces the designer's placeholder title and "Version 0.00" text with values held
            // by OptionView.
            this.Text = OptionView.title;
            this.txtBxVersion.Text = OptionView.version;
        }

        /// <summary>
        /// Each label click copies the matching box's current text to the clipboard; passing true
        /// keeps the data there after the application exits.
        /// </summary>
        private void lblEnterprise_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxEnterprise.Text, true);
        }

        private void lblPartNumber_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxPartNumber.Text, true);
        }

        private void lblGenericCode_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxGenericCode.Text, true);
        }

        private void lblCatalogCode_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxCatalogCode.Text, true);
        }

        private void lblPartDescription_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxPartDescription.Text, true);
        }

        private void lblcatalogName_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxcatalogName.Text, true);
        }

        private void lblWeight_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxWeight.Text, true);
        }

        private void lblVolume_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxVolume.Text, true);
        }

        private void lblPriceZone_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxPriceZone.Text, true);
        }

        private void lblListPrice_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxListPrice.Text, true);
        }

        /// <summary>
        /// The X, Y and Z labels all copy the whole point as one string, for example "10, 20, 0".
        /// </summary>
        private void lblX_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(String.Format("{0}, {1}, {2}", txtbxX.Text, txtbxY.Text, txtbxZ.Text), true);
        }

        private void lblY_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(String.Format("{0}, {1}, {2}", txtbxX.Text, txtbxY.Text, txtbxZ.Text), true);
        }

        private void lblZ_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(String.Format("{0}, {1}, {2}", txtbxX.Text, txtbxY.Text, txtbxZ.Text), true);
        }

        /// <summary>
        /// Copies whatever the rotation box holds, including typed text that has not been applied.
        /// </summary>
        private void lblRotation_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(cmbbxRotate.Text, true);
        }

        private void lblScale_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Clipboard.SetDataObject(txtbxScale.Text, true);
        }



        /// <summary>
        /// Edits are saved first so that a later Load prefers them over the part's own values,
        /// because Reoption replaces returnedMfg. Hide, unlike Close, leaves the form open while
        /// Reoption runs. Switch 0 and keepGoing true are left in OptionView for its caller.
        /// </summary>
        private void grphbtnReOptionPart_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Ignore;

            getCurrentValues();

            this.Hide();
            Reoption();

            OptionView.optionViewCaseSwitch = 0;
            OptionView.keepGoing = true;
        }

        /// <summary>
        /// Builds a minimal ManufactureInformation from the current part, raises the catalog reader
        /// control's change handler with it, rereads the XML file, and adopts
        /// CatalogPaletteControl.mfgInfoReturned as the new returnedMfg. The old returnedMfg is
        /// fully copied before it is overwritten.
        /// </summary>
        public void Reoption()
        {
            // Creates the palette when the reader control is missing, so c_MfgInformationChanged
            // has a target, then hides the palette set so it does not appear.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }

            EnterpriseManagerControl.v8.ManufactureInformation _mfgInformation = new EnterpriseManagerControl.v8.ManufactureInformation();

            _mfgInformation.Code = OptionView.returnedMfg.Code;
            _mfgInformation.CatalogInfo.Code = OptionView.returnedMfg.CatalogInfo.Code;

            _mfgInformation.PartInformation.Name = OptionView.returnedMfg.PartInformation.Name;

            _mfgInformation.PartInformation.UpdateDescription = true;

            _mfgInformation.PartInformation.PartOptions = new List<EnterpriseManagerControl.v8.PartOptions>();

            // The null test sits in the loop condition, so a part without an option list still
            // yields an empty, non-null list. Only code, description, prompt and price carry over;
            // group, sub-option, ID, layer and material are blanked.
            for (int i = 0; OptionView.returnedMfg.PartInformation.PartOptions != null && i < OptionView.returnedMfg.PartInformation.PartOptions.Count; i++)
            {
                EnterpriseManagerControl.v8.PartOptions _partOption = new EnterpriseManagerControl.v8.PartOptions();

                _partOption.OptionGroup = "";
                _partOption.SubOption = "";          
                _partOption.OptionID = 0;
                _partOption.Code = OptionView.returnedMfg.PartInformation.PartOptions[i].Code;
                _partOption.Description = OptionView.returnedMfg.PartInformation.PartOptions[i].Description;
                _partOption.Prompt = OptionView.returnedMfg.PartInformation.PartOptions[i].Prompt;
                _partOption.Price = OptionView.returnedMfg.PartInformation.PartOptions[i].Price;

                _partOption.Layer = "";
                _partOption.Material = "";
                _mfgInformation.PartInformation.PartOptions.Add(_partOption);
            }

            EnterpriseManagerControl.v8.CatalogReaderControl.MfcInformationDataChangedEventArgs _args = new EnterpriseManagerControl.v8.CatalogReaderControl.MfcInformationDataChangedEventArgs();
            // One record is reported, matching the single _mfgInformation passed alongside the
            // arguments.
            _args.Count = 1;
            _args.mfgInformation = _mfgInformation;

            CatalogPaletteControl.catalogReaderControl1.c_MfgInformationChanged(_mfgInformation, _args);
            CatalogPaletteControl.ReadXMLFile();

            // Assigned only after ReadXMLFile returns, so returnedMfg takes whatever
            // mfgInfoReturned holds at that point.
            OptionView.returnedMfg = CatalogPaletteControl.mfgInfoReturned;
        }

        /// <summary>
        /// Saves edits like Re-Option does, but closes the form instead of hiding it and sets
        /// switch 1.
        /// </summary>
        private void grphbtnMove_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Ignore;

            getCurrentValues();

            this.Close();

            OptionView.optionViewCaseSwitch = 1;
            OptionView.keepGoing = true;
        }

        /// <summary>
        /// Hides the dialog while the "._SPECIAL" command runs on the active document with the
        /// part's id, then closes it. No OptionView switch or keepGoing value is set here.
        /// </summary>
        private void grphbtnMakeSpecial_Click(object sender, EventArgs e)
        {

            this.Hide();

            Editor acEd = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            aCommon.Methods.RunCmd2015(acEd, new object[] { "._SPECIAL", OptionView.ps.id });

            this.Close();
        }

        /// <summary>
        /// Closes without calling getCurrentValues, so grid edits are not saved; keepGoing keeps
        /// whatever value it had.
        /// </summary>
        private void grphbtnOptionCopy_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Ignore;

            this.Close();
            OptionView.optionViewCaseSwitch = 2;
        }

        /// <summary>
        /// Same hand-off as Option Copy, but with switch 3.
        /// </summary>
        private void grphbtnTagBySelection_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Ignore;

            this.Close();
            OptionView.optionViewCaseSwitch = 3;
        }

        /// <summary>
        /// Escape also clicks this button, since the form's CancelButton points here. Nothing is
        /// saved, and keepGoing false is left for the caller.
        /// </summary>
        private void grphbtnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;

            this.Close();
            OptionView.keepGoing = false;
        }

        /// <summary>
        /// Enter also clicks this button through AcceptButton.
        /// </summary>
        private void grphbtnApply_Click(object sender, EventArgs e)
        {
            String setString = null;

            this.DialogResult = DialogResult.OK;

            // A tag slot counts only when the part's original value passes valid.str and the row
            // text differs from it. For example, tag1 "A-1" edited to "A-2" gives newTagValues[0]
            // = "A-2" and updateTags true. A row whose ps.tag2 is empty is ignored even if typed
            // in, and unchanged slots leave their newTagValues entries as they were.
            setString = getTagValue(0);
            if (valid.str(OptionView.ps.tag1) && OptionView.ps.tag1 != setString)
            {
                if (!OptionView.updateTags)
                {
                    OptionView.updateTags = true;
                }
                OptionView.newTagValues[0] = setString;
            }
            setString = getTagValue(1);
            if (valid.str(OptionView.ps.tag2) && OptionView.ps.tag2 != setString)
            {
                if (!OptionView.updateTags)
                {
                    OptionView.updateTags = true;
                }
                OptionView.newTagValues[1] = setString;
            }
            setString = getTagValue(2);
            if (valid.str(OptionView.ps.tag3) && OptionView.ps.tag3 != setString)
            {
                if (!OptionView.updateTags)
                {
                    OptionView.updateTags = true;
                }
                OptionView.newTagValues[2] = setString;
            }
            setString = getTagValue(3);
            if (valid.str(OptionView.ps.tag4) && OptionView.ps.tag4 != setString)
            {
                if (!OptionView.updateTags)
                {
                    OptionView.updateTags = true;
                }
                OptionView.newTagValues[3] = setString;
            }
            setString = getTagValue(4);
            if (valid.str(OptionView.ps.tag5) && OptionView.ps.tag5 != setString)
            {
                if (!OptionView.updateTags)
                {
                    OptionView.updateTags = true;
                }
                OptionView.newTagValues[4] = setString;
            }

            // Same rule for iText, except that getITextValue returns null for an empty cell, which
            // differs from a non-empty original, so null is recorded.
            setString = getITextValue(0);
            if (valid.str(OptionView.ps.iText1) && OptionView.ps.iText1 != setString)
            {
                if (!OptionView.updateIText)
                {
                    OptionView.updateIText = true;
                }
                OptionView.newITextValues[0] = setString;
            }
            setString = getITextValue(1);
            if (valid.str(OptionView.ps.iText2) && OptionView.ps.iText2 != setString)
            {
                if (!OptionView.updateIText)
                {
                    OptionView.updateIText = true;
                }
                OptionView.newITextValues[1] = setString;
            }
            setString = getITextValue(2);
            if (valid.str(OptionView.ps.iText3) && OptionView.ps.iText3 != setString)
            {
                if (!OptionView.updateIText)
                {
                    OptionView.updateIText = true;
                }
                OptionView.newITextValues[2] = setString;
            }
            setString = getITextValue(3);
            if (valid.str(OptionView.ps.iText4) && OptionView.ps.iText4 != setString)
            {
                if (!OptionView.updateIText)
                {
                    OptionView.updateIText = true;
                }
                OptionView.newITextValues[3] = setString;
            }
            setString = getITextValue(4);
            if (valid.str(OptionView.ps.iText5) && OptionView.ps.iText5 != setString)
            {
                if (!OptionView.updateIText)
                {
                    OptionView.updateIText = true;
                }
                OptionView.newITextValues[4] = setString;
            }
            setString = getITextValue(5);
            if (valid.str(OptionView.ps.iText6) && OptionView.ps.iText6 != setString)
            {
                if (!OptionView.updateIText)
                {
                    OptionView.updateIText = true;
                }
                OptionView.newITextValues[5] = setString;
            }

            // Each option with a non-empty code adds its row's column-0 text, edited or not, and
            // sets updateOptions; there is no comparison with the original.
            for (int i = 0; OptionView.returnedMfg.PartInformation.PartOptions != null && i < OptionView.returnedMfg.PartInformation.PartOptions.Count; i++)
            {
                setString = getOptionsValue(i);
                if (valid.str(OptionView.returnedMfg.PartInformation.PartOptions[i].Code))
                {
                    if (!OptionView.updateOptions)
                    {
                        OptionView.updateOptions = true;
                    }
                    OptionView.newOptionsValues.Add(setString);
                }
            }

            // Codes "A1" and "B2" give "\,\A1\B2", and no codes give "\,\" alone. Clearing the
            // list afterwards keeps a later Apply from appending to old entries.
            updatedOptionsValues = "\\,\\" + String.Join(@"\", OptionView.newOptionsValues.ToArray());
            OptionView.newOptionsValues.Clear();

            // Set on every Apply, even when the rotation text is unchanged; StringToAngle reads
            // the text in the drawing's angle units.
            OptionView.newRotation = Autodesk.AutoCAD.Runtime.Converter.StringToAngle(this.cmbbxRotate.Text);


            // Scale text that is no number, or none, changes the scale no more than the varies
            // marker does.
            double typedScale;
            // A newScale of 0 means no change. With a current X of 1, typing "2" gives 2 and
            // typing "1" gives 0.
            if (txtbxScale.Text != OptionView.varies && double.TryParse(txtbxScale.Text, out typedScale))
            {
                if (OptionView.ps.scale.X != typedScale)
                {
                    OptionView.newScale = typedScale;
                }
                else
                {
                    OptionView.newScale = 0;
                }
            }
            else
            {
                OptionView.newScale = 0;
            }



            this.Close();
            OptionView.keepGoing = false;
        }

        /// <summary>
        /// Adds one row, writes a 1-based number in its header (the third row shows "3") and stores
        /// the value. Load calls it in slot order, so header n is slot n−1.
        /// </summary>
        private void AddTagRow(String value)
        {
            dataGridTags.Rows.Add(1);
            dataGridTags.Rows[dataGridTags.Rows.Count - 1].HeaderCell.Value = (dataGridTags.Rows.Count).ToString();
            dataGridTags.Rows[dataGridTags.Rows.Count - 1].Cells[0].Value = value;
        }

        /// <summary>
        /// Numbers rows as AddTagRow does. A value that valid.notNull accepts gives an editable
        /// white row; otherwise the row is read-only and dark gray, so an empty slot cannot be
        /// filled in.
        /// </summary>
        private void AddiTextRow(String value)
        {
            dataGridiText.Rows.Add(1);
            dataGridiText.Rows[dataGridiText.Rows.Count - 1].HeaderCell.Value = (dataGridiText.Rows.Count).ToString();
            dataGridiText.Rows[dataGridiText.Rows.Count - 1].Cells[0].Value = value;

            if (valid.notNull(value))
            {
                dataGridiText.Rows[dataGridiText.Rows.Count - 1].Cells[0].ReadOnly = false;
                dataGridiText.Rows[dataGridiText.Rows.Count - 1].DefaultCellStyle.BackColor = System.Drawing.Color.White;
            }
            else
            {
                dataGridiText.Rows[dataGridiText.Rows.Count - 1].Cells[0].ReadOnly = true;
                dataGridiText.Rows[dataGridiText.Rows.Count - 1].DefaultCellStyle.BackColor = System.Drawing.Color.DarkGray;
            }

        }

        /// <summary>
        /// Copies grid text, rotation text and scale text into OptionView's current* fields for
        /// Load to prefer. Only Re-Option and Move call it, each before the form leaves.
        /// </summary>
        private void getCurrentValues()
        {
            for (int i = 0; i < OptionView.currentTagValues.Length; i++)
            {
                // The count check guards each row read. Values are copied back by row, which
                // matches the slot, and a null cell leaves the earlier
                // saved value in place.
                if (dataGridTags.Rows.Count > i && dataGridTags.Rows[i].Cells[0].Value != null)
                {
                    OptionView.currentTagValues[i] = dataGridTags.Rows[i].Cells[0].Value.ToString();
                }

            }

            for (int i = 0; i < OptionView.currentITextValues.Length; i++)
            {
                if (dataGridiText.Rows.Count > i && dataGridiText.Rows[i].Cells[0].Value != null)
                {
                    OptionView.currentITextValues[i] = dataGridiText.Rows[i].Cells[0].Value.ToString();
                }
            }

            OptionView.currentRotation = this.cmbbxRotate.Text.ToString();
            OptionView.currentScale = this.txtbxScale.Text.ToString();
        }



        /// <summary>
        /// A null cell makes ToString throw, and that is caught along with an out-of-range row, so
        /// both give "". For example, getTagValue(7) on five rows returns "".
        /// </summary>
        private String getTagValue(int row)
        {
            String _value = null;

            try
            {
                _value = dataGridTags.Rows[row].Cells[0].Value.ToString();
            }
            catch
            {
                _value = "";
            }

            return _value;
        }

        /// <summary>
        /// Unlike getTagValue, a null cell returns null; only an out-of-range row gives "".
        /// </summary>
        private String getITextValue(int row)
        {
            String _value = null;

            try
            {
                if (dataGridiText.Rows[row].Cells[0].Value != null)
                {
                    _value = dataGridiText.Rows[row].Cells[0].Value.ToString();
                }
            }
            catch
            {
                _value = "";
            }

            return _value;
        }

        /// <summary>
        /// Reads the option-code column; a null cell or missing row gives "".
        /// </summary>
        private String getOptionsValue(int row)
        {
            String _value = null;

            try
            {
                _value = dataGridOptions.Rows[row].Cells[0].Value.ToString();
            }
            catch
            {
                _value = "";
            }

            return _value;
        }

        /// <summary>
        /// Declares user32's SetFocus, which gives keyboard focus to the window handle passed in
        /// and returns the handle that held focus before.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint = "SetFocus")]
        private static extern System.IntPtr SetFocus(System.IntPtr hWnd);
    }

}
