/*
 * Dialog that gets a part number from the user and passes it to the insert command through
 * insertPn's static fields. On load it fills the part-number history and manufacturer lists, and
 * it closes at once if no manufacturer is listed. A part can come from the typed number via Place,
 * or from the catalog reader, which also records the number in the registry history. Cancel clears
 * the fields so that the caller inserts nothing.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;
using Common;
using EnterpriseManagerControl.v8;
using Microsoft.Win32;
using psAcCommon;
using psCommon;
using static psAcCommon.CatalogReader;
using static dordeLin.Schedule;

namespace prideRa
{
    public partial class oemPnForm : Form

    {
        public oemPnForm()
        {
            InitializeComponent();
        }
        public static bool dev = true;
        public static int indexActiveManuf = 0;

        private void oemPnForm_Load(object sender, EventArgs e)
        {
            catalogReaderControlForm = new CatalogReaderControlForm();
            catalogReaderControlForm.catalogReaderControl1.InitializeControl(CatalogReaderControl.CallingApplicationEnum.psPartInfoSearch, true);

            //populate Part Number combo box
            Methods.loadPartNumbers(cmboxPartNumber);
            Methods.loadManufactures(cmboxManufacture);
            txtBxVersion.Text = OemPn.version;
            if (cmboxManufacture.Items.Count == 0)
                this.Close();

        }

        #region Methods



        /// <summary>
        /// Searches the catalog for the typed part number with empty enterprise and catalog codes,
        /// reloads the XML data and resolves the number. The dialog closes only when runPartNumber
        /// returns at least one path; otherwise it stays open.
        /// </summary>
        private void btnPlace_Click(object sender, EventArgs e)
        {

            catalogReaderControlForm.catalogReaderControl1.MfcInformationDataChanged += catalogReaderControlForm.MfcInformationDataChanged;
            var Mfi = new ManufactureInformation();
            Mfi.Code = "";
            Mfi.CatalogInfo.Code = "";
            Mfi.PartInformation.Name = cmboxPartNumber.Text.ToString();
            catalogReaderControlForm.catalogReaderControl1.SearchForParts(Mfi, true);

            Methods.ReadXmlFile();
            string[] path = Methods.runPartNumber(cmboxPartNumber);
            if (path != null && path.Count() > 0)
            {
                Close();

            }
        }
        private void btnCancel_Click(object sender, EventArgs e)
        {
            insertPn.fPartNum = null;
            insertPn.fCatalogCode = null;
            Close();

        }

        /// <summary>
        /// Empties the history list and deletes the registry subkeys saved under the combo box's
        /// name, creating regFolder first if it is missing.
        /// </summary>
        private void btnClear_Click(object sender, EventArgs e)
        {
            cmboxPartNumber.Items.Clear();
            cmboxPartNumber.Text = "";

            RegistryKey customerProjectSymbols =
                Registry.CurrentUser.OpenSubKey(OemPn.regFolder, true);

            // if null, key doesn't exist; create it
            if (customerProjectSymbols == null)
            {
                customerProjectSymbols = Registry.CurrentUser.CreateSubKey(OemPn.regFolder);
            }

            // if not null, key saved; remove keys
            if (customerProjectSymbols != null)
            {
                Common.Methods.deleteRegistrySubKeys(customerProjectSymbols, cmboxPartNumber.Name);
            }
        }

        private void btnCatalogReader_Click(object sender, EventArgs e)
        {
            // A non-null result is read as four segments: part number, catalog code, options and
            // enterprise catalog.
            string[] getPartNumberSegments = psAcCommon.CatalogReader.CatReader("");
            if (getPartNumberSegments != null)
            {
                string fPartNum = getPartNumberSegments[0];
                insertPn.crossRefValues = null;
                insertPn.fPartNum = fPartNum;
                insertPn.fCatalogCode = getPartNumberSegments[1];
                insertPn.fOptions = getPartNumberSegments[2];
                insertPn.fEnterpriseCatalog = getPartNumberSegments[3];

                if (Common.valid.str(fPartNum))
                {
                    // Collects up to 10 distinct entries from the current list, in list order, to
                    // pass to saveLast50 with the new number; for example, items A, B, A, C give
                    // A, B, C.
                    string[] comboBoxMru = new string[cmboxPartNumber.Items.Count];

                    int i = 0;
                    foreach (string text in cmboxPartNumber.Items)
                    {
                        if (!comboBoxMru.Contains(text))
                        {
                            comboBoxMru[i] = text;
                            i++;
                        }
                        if (i == 10) break;
                    }

                    Common.Methods.saveLast50(OemPn.regFolder, cmboxPartNumber.Name, insertPn.fPartNum, comboBoxMru);
                    Close();
                }
            }
        }

        #endregion

        #region EnterpriseSwitching

        /// <summary>
        /// The dialog is hidden while the enterprise is chosen, and then its title is rebuilt with
        /// the active enterprise name.
        /// </summary>
        private void btnSetEnterprise_Click(object sender, EventArgs e)
        {
            this.Hide();
            psAcCommon.CatalogReader.setEnterprise();
            this.Text = "Enter " + psCommon.Methods.getPsActiveEnterpriseName() + " Part Number";
            this.Show();
        }



        #endregion
        #region manufacture box

        public void cmboxManufacture_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Stored as one less than the selected index: index 3 gives 2, the first item gives
            // -1, and no selection (-1) gives -2.
            indexActiveManuf = cmboxManufacture.SelectedIndex - 1;
        }

        #endregion

        private void cmboxPartNumber_MouseDown(object sender, MouseEventArgs e)
        {

        }
    }
}
