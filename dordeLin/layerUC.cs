/*
 * One row of four controls laid out left to right, 476 px wide in total. Clicking the colour or
 * linetype button passes the current clr or ltr to aCommon.aFormControls and stores whatever comes
 * back. The fields therefore hold the row's current choice for other code, such as copyToAllForm,
 * to read. Both start null.
 */
using Autodesk.AutoCAD.DatabaseServices;
using System.Windows.Forms;

namespace dordeLin
{
    /// <summary>
    /// One row of LayersSetArchForm: what the row is for, the layer chosen for it, and the colour
    /// and linetype to give that layer.
    /// </summary>
    public class layerUC : UserControl
    {
        public Label lblContent = new Label { Name = "lblContent", Location = new System.Drawing.Point(0, 4), Size = new System.Drawing.Size(105, 16) };
        public ComboBox cmbBxLayerName = new ComboBox { Name = "cmbBxLayerName", DropDownStyle = ComboBoxStyle.DropDownList, Location = new System.Drawing.Point(108, 0), Size = new System.Drawing.Size(120, 21) };
        public Button btnColor = new Button { Name = "btnColor", Location = new System.Drawing.Point(232, 0), Size = new System.Drawing.Size(100, 23) };
        public Button btnLinetype = new Button { Name = "btnLinetype", Location = new System.Drawing.Point(336, 0), Size = new System.Drawing.Size(140, 23) };
        public Autodesk.AutoCAD.Colors.Color clr;
        public LinetypeTableRecord ltr;
        public string regSubKey;
        public LayersSetArchForm parentForm;

        public layerUC()
        {
            Controls.AddRange(new Control[] { lblContent, cmbBxLayerName, btnColor, btnLinetype });
            // The returned value replaces clr outright, so whether the old colour survives a
            // cancelled pick depends on what the helper returns.
            btnColor.Click += (s, e) => clr = aCommon.aFormControls.colorButton(btnColor, clr);
            btnLinetype.Click += (s, e) => ltr = aCommon.aFormControls.linetypeButton(btnLinetype, ltr);
        }
    }
}
