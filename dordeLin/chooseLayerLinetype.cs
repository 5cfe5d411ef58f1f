/*
 * Mirrors the colour-conflict dialog for linetypes. The two buttons are labelled from the saved
 * and layer LinetypeTableRecords by aCommon.aFormControls.setButtonLinetypeText, and the choice is
 * returned only as DialogResult. The public chkBxApplyToAll is left for the caller to read once
 * the dialog closes. Enter selects the saved linetype, while Escape or closing the window selects
 * the layer's.
 */
using Autodesk.AutoCAD.DatabaseServices;
using System.Windows.Forms;

namespace dordeLin
{
    /// <summary>
    /// Asked when a layer's linetype differs from the linetype saved for it: OK keeps the saved
    /// linetype, Cancel takes the layer's.
    /// </summary>
    public class chooseLayerLinetype : Form
    {
        /// <summary>
        /// Nothing in this form reads the check box; only its state after closing matters.
        /// </summary>
        public CheckBox chkBxApplyToAll = new CheckBox { Name = "chkBxApplyToAll", Text = "Apply to all", Location = new System.Drawing.Point(12, 128), AutoSize = true };

        public chooseLayerLinetype(string layerName, LinetypeTableRecord savedLinetype, LinetypeTableRecord layerLinetype)
        {
            // Both buttons close the form through their DialogResult. Left/OK means saved and
            // right/Cancel means layer, in the order the question is worded.
            Button btnStandard = new Button { Name = "btnStandard", DialogResult = DialogResult.OK, Location = new System.Drawing.Point(12, 72), Size = new System.Drawing.Size(112, 50) };
            Button btnLayer = new Button { Name = "btnLayer", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(132, 72), Size = new System.Drawing.Size(112, 50) };
            aCommon.aFormControls.setButtonLinetypeText(btnStandard, savedLinetype);
            aCommon.aFormControls.setButtonLinetypeText(btnLayer, layerLinetype);
            Controls.Add(new Label { Text = $"The linetype of layer {layerName} does not match your saved linetype for it. Saved (left) or layer (right)?", Location = new System.Drawing.Point(12, 12), Size = new System.Drawing.Size(232, 56) });
            Controls.AddRange(new Control[] { btnStandard, btnLayer, chkBxApplyToAll });
            Text = "Layer Linetype Conflict";
            ClientSize = new System.Drawing.Size(256, 156);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            AcceptButton = btnStandard;
            CancelButton = btnLayer;
        }
    }
}
