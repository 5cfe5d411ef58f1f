/*
 * Shows a fixed-size dialog, 272 by 180 pixels, holding a multiline message and two flat buttons;
 * the left, lime button closes the form with DialogResult.Cancel, while the right one sets no
 * DialogResult here.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using aColor = System.Drawing.Color;

using aCommon;

namespace dordeLin
{
    /// <summary>
    /// A custom form for when a layer has a color that conflicts with a standard set for a project.
    /// </summary>
    public class LayerColorConflictForm : Form
    {
        /// <summary>
        /// Constructor where the controls are initialized.
        /// </summary>
        public LayerColorConflictForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // components stays null unless something is added to it, so the check keeps Dispose
            // from failing; base.Dispose then releases the form and its controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(LayerColorConflictForm));
            this.btnLayer = new System.Windows.Forms.Button();
            this.btnStandard = new System.Windows.Forms.Button();
            this.txtBxName = new System.Windows.Forms.TextBox();
            this.SuspendLayout();
            // 
            // btnLayer
            // 
            this.btnLayer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnLayer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnLayer.Location = new System.Drawing.Point(132, 83);
            this.btnLayer.Margin = new System.Windows.Forms.Padding(0);
            this.btnLayer.Name = "btnLayer";
            this.btnLayer.Size = new System.Drawing.Size(112, 50);
            this.btnLayer.TabIndex = 1;
            this.btnLayer.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnLayer.UseVisualStyleBackColor = true;
            // 
            // btnStandard
            // 
            this.btnStandard.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnStandard.BackColor = System.Drawing.Color.Lime;
            this.btnStandard.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnStandard.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnStandard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnStandard.Location = new System.Drawing.Point(12, 83);
            this.btnStandard.Name = "btnStandard";
            this.btnStandard.Size = new System.Drawing.Size(112, 50);
            this.btnStandard.TabIndex = 0;
            this.btnStandard.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnStandard.UseVisualStyleBackColor = false;
            // 
            // txtBxName
            // 
            this.txtBxName.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtBxName.BackColor = System.Drawing.SystemColors.MenuBar;
            this.txtBxName.Location = new System.Drawing.Point(12, 12);
            this.txtBxName.Multiline = true;
            this.txtBxName.Name = "txtBxName";
            this.txtBxName.Size = new System.Drawing.Size(232, 65);
            this.txtBxName.TabIndex = 59;
            this.txtBxName.TabStop = false;
            this.txtBxName.Text = "The Color of Layer XXX in this drawing does not match your saved Standard color fo" +
    "r it.  Select which color to use as the Standard.";
            this.txtBxName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // LayerColorConflictForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.ClientSize = new System.Drawing.Size(256, 144);
            this.Controls.Add(this.txtBxName);
            this.Controls.Add(this.btnLayer);
            this.Controls.Add(this.btnStandard);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(272, 180);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(272, 180);
            this.Name = "LayerColorConflictForm";
            this.Text = "Layer Color Conflict";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        # endregion

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Button btnLayer;
        private System.Windows.Forms.Button btnStandard;
        private System.Windows.Forms.TextBox txtBxName;
    }
}
