using System.Linq;
using System.Windows.Forms;
using EnterpriseManagerControl.v8;

namespace psAcCommon
{
    /// <summary>
    /// The catalog reader as a dialog (part picking) and the choice of the active enterprise.
    /// </summary>
    public static class CatalogReader
    {
        /// <summary>
        /// Lets the user pick a part in the catalog reader (partNumber, when a catalog holds it, is
        /// taken without asking).
        /// Returns part number, catalog code, options ("\A\B") and enterprise code; null when no
        /// part is picked.
        /// </summary>
        public static string[] CatReader(string partNumber)
        {
            string[] picked = null;
            using (Form form = new Form { Text = "Catalog Reader", Size = new System.Drawing.Size(360, 640), StartPosition = FormStartPosition.CenterScreen })
            {
                CatalogReaderControl reader = new CatalogReaderControl { Dock = DockStyle.Fill };
                form.Controls.Add(reader);
                reader.MfcInformationDataChanged += (s, e) =>
                {
                    ManufactureInformation info = e.mfgInformation;
                    picked = new[] { info.PartInformation.Name, info.CatalogInfo.Code, string.Concat(info.PartInformation.PartOptions.Select(o => "\\" + o.Code)), info.Code };
                    form.Close();
                };
                reader.InitializeControl(CatalogReaderControl.CallingApplicationEnum.psPartInfoSearch, true);
                ManufactureInformation request = new ManufactureInformation();
                request.PartInformation.Name = partNumber;
                // a part number that a catalog holds is picked at once
                if (!string.IsNullOrEmpty(partNumber) && reader.SearchForParts(request, true))
                    return picked;
                form.ShowDialog();
            }
            return picked;
        }

        /// <summary>
        /// Lets the user choose the active enterprise among the active ones and records it in
        /// the placement settings (ActiveMfg, ActiveMfgLongName).
        /// </summary>
        public static void setEnterprise()
        {
            string[] codes = psCommon.Methods.getActiveManufactureCode() ?? new string[0];
            string[] names = psCommon.Methods.getActiveManufactureName() ?? new string[0];
            using (Form form = new Form { Text = "Set Enterprise", Size = new System.Drawing.Size(320, 300), StartPosition = FormStartPosition.CenterScreen })
            {
                ListBox list = new ListBox { Dock = DockStyle.Fill };
                for (int i = 0; i < codes.Length; i++)
                    list.Items.Add(codes[i] + " - " + (i < names.Length ? names[i] : ""));
                Button ok = new Button { Text = "OK", Dock = DockStyle.Bottom, DialogResult = DialogResult.OK };
                form.Controls.Add(list);
                form.Controls.Add(ok);
                form.AcceptButton = ok;
                if (form.ShowDialog() == DialogResult.OK && list.SelectedIndex >= 0)
                {
                    int i = list.SelectedIndex;
                    Common.IniFile placeIni = new Common.IniFile(psCommon.Methods.psPlaceAPathFilename);
                    placeIni.WriteString("PSPlace", "ActiveMfg", codes[i]);
                    placeIni.WriteString("PSPlace", "ActiveMfgLongName", i < names.Length ? names[i] : "");
                    psCommon.Methods.psActiveEnterpriseCode = codes[i];
                    psCommon.Methods.psActiveEnterpriseName = i < names.Length ? names[i] : "";
                }
            }
        }
    }
}
