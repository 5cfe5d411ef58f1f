/*
 * A fixed dialog with two buttons, each showing one of the two colours through
 * aCommon.aFormControls.setButtonColorText. The answer comes back only through DialogResult.
 * chkBxApplyToAll is public so the caller can read it after the dialog closes. Enter chooses the
 * saved colour, while Escape or the title-bar close chooses the layer's.
 */
using System.Windows.Forms;
using aColor = Autodesk.AutoCAD.Colors.Color;

namespace dordeLin
{
    /// <summary>
    /// Asked when a layer's colour differs from the colour saved for it: OK keeps the saved
    /// colour, Cancel takes the layer's.
    /// </summary>
    public class chooseLayerColor : Form
    {
        /// <summary>
        /// The form itself never reads this box; its state is left for the caller.
        /// </summary>
        public CheckBox chkBxApplyToAll = new CheckBox { Name = "chkBxApplyToAll", Text = "Apply to all", Location = new System.Drawing.Point(12, 128), AutoSize = true };

        public chooseLayerColor(string layerName, aColor savedColor, aColor layerColor)
        {
            // Each button's DialogResult closes the modal form without a Click handler. OK is the
            // left (saved) button and Cancel the right (layer) one, matching the order in the
            // label text.
            Button btnStandard = new Button { Name = "btnStandard", DialogResult = DialogResult.OK, Location = new System.Drawing.Point(12, 72), Size = new System.Drawing.Size(112, 50) };
            Button btnLayer = new Button { Name = "btnLayer", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(132, 72), Size = new System.Drawing.Size(112, 50) };
            aCommon.aFormControls.setButtonColorText(btnStandard, savedColor);
            aCommon.aFormControls.setButtonColorText(btnLayer, layerColor);
            Controls.Add(new Label { Text = $"The color of layer {layerName} does not match your saved color for it. Saved (left) or layer (right)?", Location = new System.Drawing.Point(12, 12), Size = new System.Drawing.Size(232, 56) });
            Controls.AddRange(new Control[] { btnStandard, btnLayer, chkBxApplyToAll });
            Text = "Layer Color Conflict";
            ClientSize = new System.Drawing.Size(256, 156);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            AcceptButton = btnStandard;
            CancelButton = btnLayer;
        }
    }
}
