using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace layerTools
{
    /// <summary>
    /// Merge dialog of listEntitiesOnLayer: the entities on the selected layers (a comma string,
    /// as getStringOfSelected gives it) move to the layer chosen here. OK merges and closes with
    /// DialogResult.OK.
    /// </summary>
    public class mergeLayerDialog : Form
    {
        string[] layersToMerge;
        public ListBox lstBxMergeTo = new ListBox();
        public Button btnOK = new Button();
        public Button btnCancel = new Button();

        public mergeLayerDialog(Size size, Point location, bool showEntityCount, string selectedLayers, bool includeXrefLayers)
        {
            layersToMerge = Methods.commaStrToArray(selectedLayers).Where(s => s != null).ToArray();
            Text = "Merge " + string.Join(", ", layersToMerge) + " to layer";
            Size = size;
            Location = location;
            string[] names = Methods.allLayerNames(true, null).Where(n => !layersToMerge.Contains(n) && (includeXrefLayers || !n.Contains('|'))).ToArray();
            lstBxMergeTo.Items.AddRange(showEntityCount ? Methods.namesPlusCounts(names, includeXrefLayers) : names);
            lstBxMergeTo.Name = "lstBxMergeTo";
            lstBxMergeTo.Dock = DockStyle.Fill;
            btnOK.Name = "btnOK";
            btnOK.Text = "Merge";
            btnOK.Dock = DockStyle.Bottom;
            btnOK.Click += btnOK_Click;
            btnCancel.Name = "btnCancel";
            btnCancel.Text = "Cancel";
            btnCancel.Dock = DockStyle.Bottom;
            btnCancel.DialogResult = DialogResult.Cancel;
            CancelButton = btnCancel;
            Controls.Add(lstBxMergeTo);
            Controls.Add(btnOK);
            Controls.Add(btnCancel);
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            string mergeTo = lstBxMergeTo.Text;
            if (mergeTo.Length == 0)
                return;
            // The count suffix of namesPlusCounts is cut as the list dialog cuts it.
            if (mergeTo.Contains("("))
                mergeTo = mergeTo.Substring(0, mergeTo.IndexOf("(") - 2);
            foreach (string layer in layersToMerge)
                Methods.changeBlocksEntityLayerTo(layer, mergeTo);
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
