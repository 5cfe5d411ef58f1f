/*
 * Collects a layer name, colour and linetype in a small WinForms dialog and writes them to the
 * drawing through layerTools. The name box uses grey prompt text as its empty state: clicking
 * clears the prompt, and leaving the box empty puts it back. The Apply button is enabled once the
 * text is non-empty. The colour and linetype buttons pass the current field values to aCommon
 * helpers and keep what they return. Apply then creates or updates the layer with those values,
 * sets the apply flag and closes the form, while Cancel closes it without writing anything.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Internal;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Runtime;

using aColor = Autodesk.AutoCAD.Colors.Color;
using aColors = Autodesk.AutoCAD.Colors;

namespace dordeLin
{
    public class LayerCreate : Form
    {
        public LayerCreate()
        {
            InitializeComponent();
        }

        private void LayerCreate_Load(object sender, EventArgs e)
        {
            // Reset on every load; callers read this flag after the dialog closes to see whether a
            // layer was written.
            apply = false;
            // setTextBoxBlank runs before the buttons are labelled, so each load starts with the
            // grey prompt text and Apply disabled.
            setTextBoxBlank();
            aCommon.aFormControls.setButtonColorText(btnColor, aColors.Color.FromColorIndex(ColorMethod.ByAci, 1));
            aCommon.aFormControls.setButtonLinetypeText(btnLinetype, aCommon.Linetypes.getLinetype("Continuous"));
        }

        /// <summary>
        /// Defaults match those shown on the buttons at load. Both buttons replace these fields
        /// with whatever the user picks.
        /// </summary>
        public aColor clr = aColor.FromColorIndex(ColorMethod.ByAci, 1);   //default to red
        public LinetypeTableRecord ltr = aCommon.Linetypes.getLinetype("Continuous");
        public bool apply;

        private void txtBxLayerName_Click(object sender, EventArgs e)
        {
            // The prompt text doubles as the empty marker. A layer actually named with this exact
            // text would be cleared on click.
            if (txtBxLayerName.Text == "Enter new layer name")
            {
                txtBxLayerName.Text = "";
            }
            // This runs on every click, so text typed earlier also gets the normal colour back;
            // only the exact prompt text is cleared.
            txtBxLayerName.ForeColor = System.Windows.Forms.Control.DefaultForeColor;
        }

        private void txtBxLayerName_TextChanged(object sender, EventArgs e)
        {
            // Deleting text does not disable Apply again until focus leaves the box, at which
            // point setTextBoxBlank resets it.
            if(txtBxLayerName.Text != "")
            {
                btnApply.Enabled = true;
            }
        }
        private void txtBxLayerName_Leave(object sender, EventArgs e)
        {
            if(txtBxLayerName.Text == "")
            {
                // The prompt is restored only when the box is left fully empty; any other text,
                // even spaces alone, is kept and Apply stays enabled.
                setTextBoxBlank();
            }
        }

        private void btnColor_Click(object sender, EventArgs e)
        {
            // The helper receives the current colour, and its return value replaces clr, which
            // btnApply_Click later passes to the layer call.
            clr = aCommon.aFormControls.colorButton(btnColor, clr);
        }

        private void btnLinetype_Click(object sender, EventArgs e)
        {
            ltr = aCommon.aFormControls.linetypeButton(btnLinetype, ltr);
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Closing here leaves apply at the false value set on load, so the caller sees that no
            // layer was written.
            Close();
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            //check layer existance
            string layerName = txtBxLayerName.Text;
            if (layerName == "")
            {
                return;
            }
            // An existing layer of the same name is overwritten with the chosen colour and
            // linetype instead of being refused.
            if (layerTools.Methods.getLayer(layerName) == null)
            {
                layerTools.Methods.createLayer(layerName, clr, ltr, "");
            }
            else
            {
                layerTools.Methods.modifyLayer(layerName, clr, ltr, "");
            }

            // This is set only after the create or modify call returns, so if that call throws,
            // apply stays false and the form stays open.
            apply = true;
            Close();
        }

        //function to set the text box back to its blank value
        private void setTextBoxBlank()
        {
            txtBxLayerName.Text = "Enter new layer name";
            txtBxLayerName.ForeColor = System.Drawing.Color.DimGray;
            // This must come after the text assignment. Setting the prompt text raises
            // TextChanged, which enables Apply because the text is non-empty, and this line
            // disables it again.
            btnApply.Enabled = false;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.btnLinetype = new System.Windows.Forms.Button();
            this.btnColor = new System.Windows.Forms.Button();
            this.txtBxLayerName = new System.Windows.Forms.TextBox();
            this.btnApply = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // btnLinetype
            // 
            this.btnLinetype.Location = new System.Drawing.Point(12, 69);
            this.btnLinetype.Name = "btnLinetype";
            this.btnLinetype.Size = new System.Drawing.Size(178, 24);
            this.btnLinetype.TabIndex = 96;
            this.btnLinetype.Text = "linetype";
            this.btnLinetype.UseVisualStyleBackColor = true;
            this.btnLinetype.Click += new System.EventHandler(this.btnLinetype_Click);
            // 
            // btnColor
            // 
            this.btnColor.Location = new System.Drawing.Point(12, 39);
            this.btnColor.Name = "btnColor";
            this.btnColor.Size = new System.Drawing.Size(178, 24);
            this.btnColor.TabIndex = 95;
            this.btnColor.Text = "color";
            this.btnColor.UseVisualStyleBackColor = true;
            this.btnColor.Click += new System.EventHandler(this.btnColor_Click);
            // 
            // txtBxLayerName
            // 
            this.txtBxLayerName.ForeColor = System.Drawing.SystemColors.ScrollBar;
            this.txtBxLayerName.Location = new System.Drawing.Point(12, 12);
            this.txtBxLayerName.MaximumSize = new System.Drawing.Size(178, 20);
            this.txtBxLayerName.MinimumSize = new System.Drawing.Size(178, 20);
            this.txtBxLayerName.Name = "txtBxLayerName";
            this.txtBxLayerName.Size = new System.Drawing.Size(178, 20);
            this.txtBxLayerName.TabIndex = 99;
            this.txtBxLayerName.Text = "Enter new layer name";
            this.txtBxLayerName.TextChanged += new System.EventHandler(this.txtBxLayerName_TextChanged);
            this.txtBxLayerName.Click += new System.EventHandler(this.txtBxLayerName_Click);
            this.txtBxLayerName.Leave += new System.EventHandler(this.txtBxLayerName_Leave);
            // 
            // btnApply
            // 
            this.btnApply.Enabled = false;
            this.btnApply.Image = global::dordeLin.Properties.Resources.CheckMarkGreen32;
            this.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnApply.Location = new System.Drawing.Point(104, 102);
            this.btnApply.Margin = new System.Windows.Forms.Padding(0);
            this.btnApply.Name = "btnApply";
            this.btnApply.Size = new System.Drawing.Size(86, 40);
            this.btnApply.TabIndex = 101;
            this.btnApply.Text = "OK";
            this.btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnApply.UseVisualStyleBackColor = true;
            this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Image = global::dordeLin.Properties.Resources.RedXMark32;
            this.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnCancel.Location = new System.Drawing.Point(15, 102);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(86, 40);
            this.btnCancel.TabIndex = 100;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // LayerCreate
            // 
            this.AcceptButton = this.btnApply;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(204, 158);
            this.Controls.Add(this.btnApply);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.txtBxLayerName);
            this.Controls.Add(this.btnLinetype);
            this.Controls.Add(this.btnColor);
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(220, 194);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(220, 194);
            this.Name = "LayerCreate";
            this.ShowIcon = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Text = "Create New Layer";
            this.Load += new System.EventHandler(this.LayerCreate_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.ComponentModel.IContainer components = null;
        public System.Windows.Forms.Button btnLinetype;
        public System.Windows.Forms.Button btnColor;
        private System.Windows.Forms.TextBox txtBxLayerName;
        private System.Windows.Forms.Button btnApply;
        private System.Windows.Forms.Button btnCancel;
    }
}
