using System.Windows.Forms;

using EnterpriseManagerControl.v8;

namespace prideRa
{
    /// <summary>
    /// Holds a catalog reader control off screen for oemPnForm's part searches, and keeps the
    /// part information of the last search.
    /// </summary>
    public class CatalogReaderControlForm : Form
    {
        public CatalogReaderControl catalogReaderControl1;
        public ManufactureInformation mfgInformation;

        public CatalogReaderControlForm()
        {
            catalogReaderControl1 = new CatalogReaderControl();
            catalogReaderControl1.Dock = DockStyle.Fill;
            Controls.Add(catalogReaderControl1);
        }

        public void MfcInformationDataChanged(object sender, CatalogReaderControl.MfcInformationDataChangedEventArgs args)
        {
            mfgInformation = args.mfgInformation;
        }
    }
}
