namespace dordeLin
{
    public partial class LayersSetArchForm
    {
        private System.ComponentModel.IContainer components;

        private System.Windows.Forms.CheckBox chkbxAllowTooltips;

        private System.Windows.Forms.TextBox txtBxVersion;

        private System.Windows.Forms.Button btnImport;

        private System.Windows.Forms.Button txtbtnExport;

        private layerUC wallLinesUC;

        private layerUC doorLinesUC;

        private layerUC doorJambsUC;

        private layerUC windowLinesUC;

        private layerUC windowJambsUC;

        private layerUC windowGlassUC;

        private layerUC windowSillUC;

        private System.Windows.Forms.Button btnCopyToAll;

        private System.Windows.Forms.Button btnCancel;

        private System.Windows.Forms.Button btnApply;

        private System.Windows.Forms.Button btnCreateLayer;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(LayersSetArchForm));
            this.chkbxAllowTooltips = new System.Windows.Forms.CheckBox();
            this.txtBxVersion = new System.Windows.Forms.TextBox();
            this.btnImport = new System.Windows.Forms.Button();
            this.txtbtnExport = new System.Windows.Forms.Button();
            this.btnCopyToAll = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnApply = new System.Windows.Forms.Button();
            this.btnCreateLayer = new System.Windows.Forms.Button();
            this.windowSillUC = new layerUC();
            this.windowGlassUC = new layerUC();
            this.windowJambsUC = new layerUC();
            this.windowLinesUC = new layerUC();
            this.doorJambsUC = new layerUC();
            this.doorLinesUC = new layerUC();
            this.wallLinesUC = new layerUC();
            this.SuspendLayout();
            // 
            // chkbxAllowTooltips
            // 
            this.chkbxAllowTooltips.AutoSize = true;
            this.chkbxAllowTooltips.Location = new System.Drawing.Point(4, 239);
            this.chkbxAllowTooltips.Name = "chkbxAllowTooltips";
            this.chkbxAllowTooltips.Size = new System.Drawing.Size(91, 17);
            this.chkbxAllowTooltips.TabIndex = 82;
            this.chkbxAllowTooltips.TabStop = false;
            this.chkbxAllowTooltips.Text = "Allow Tooltips";
            this.chkbxAllowTooltips.UseVisualStyleBackColor = true;
            this.chkbxAllowTooltips.Visible = false;
            // 
            // txtBxVersion
            // 
            this.txtBxVersion.BackColor = System.Drawing.SystemColors.Control;
            this.txtBxVersion.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtBxVersion.Location = new System.Drawing.Point(4, 266);
            this.txtBxVersion.Name = "txtBxVersion";
            this.txtBxVersion.Size = new System.Drawing.Size(100, 13);
            this.txtBxVersion.TabIndex = 83;
            this.txtBxVersion.TabStop = false;
            this.txtBxVersion.Text = "Version 2.0";
            // 
            // btnImport
            // 
            this.btnImport.Location = new System.Drawing.Point(193, 239);
            this.btnImport.Name = "btnImport";
            this.btnImport.Size = new System.Drawing.Size(50, 40);
            this.btnImport.TabIndex = 8;
            this.btnImport.Text = "Import";
            this.btnImport.UseVisualStyleBackColor = true;
            this.btnImport.Click += new System.EventHandler(this.btnImport_Click);
            // 
            // txtbtnExport
            // 
            this.txtbtnExport.Location = new System.Drawing.Point(249, 239);
            this.txtbtnExport.Name = "txtbtnExport";
            this.txtbtnExport.Size = new System.Drawing.Size(50, 40);
            this.txtbtnExport.TabIndex = 9;
            this.txtbtnExport.Text = "Export";
            this.txtbtnExport.UseVisualStyleBackColor = true;
            this.txtbtnExport.Click += new System.EventHandler(this.txtbtnExport_Click);
            // 
            // btnCopyToAll
            // 
            this.btnCopyToAll.BackColor = System.Drawing.SystemColors.Control;
            this.btnCopyToAll.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control;
            this.btnCopyToAll.FlatAppearance.BorderSize = 0;
            this.btnCopyToAll.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control;
            this.btnCopyToAll.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control;
            this.btnCopyToAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnCopyToAll.Location = new System.Drawing.Point(171, 239);
            this.btnCopyToAll.Name = "btnCopyToAll";
            this.btnCopyToAll.Size = new System.Drawing.Size(16, 40);
            this.btnCopyToAll.TabIndex = 129;
            this.btnCopyToAll.TabStop = false;
            this.btnCopyToAll.UseVisualStyleBackColor = false;
            this.btnCopyToAll.Click += new System.EventHandler(this.btnCopyToAll_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Image = global::dordeLin.Properties.Resources.RedXMark32;
            this.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnCancel.Location = new System.Drawing.Point(305, 239);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(86, 40);
            this.btnCancel.TabIndex = 10;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnApply
            // 
            this.btnApply.Image = global::dordeLin.Properties.Resources.CheckMarkGreen32;
            this.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnApply.Location = new System.Drawing.Point(394, 239);
            this.btnApply.Margin = new System.Windows.Forms.Padding(0);
            this.btnApply.Name = "btnApply";
            this.btnApply.Size = new System.Drawing.Size(86, 40);
            this.btnApply.TabIndex = 11;
            this.btnApply.Text = "OK";
            this.btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnApply.UseVisualStyleBackColor = true;
            this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
            // 
            // btnCreateLayer
            // 
            this.btnCreateLayer.Location = new System.Drawing.Point(115, 239);
            this.btnCreateLayer.Name = "btnCreateLayer";
            this.btnCreateLayer.Size = new System.Drawing.Size(50, 40);
            this.btnCreateLayer.TabIndex = 7;
            this.btnCreateLayer.Text = "Create Layer";
            this.btnCreateLayer.UseVisualStyleBackColor = true;
            this.btnCreateLayer.Click += new System.EventHandler(this.btnCreateLayer_Click);
            // 
            // windowSillUC
            // 
            this.windowSillUC.Location = new System.Drawing.Point(4, 204);
            this.windowSillUC.Name = "windowSillUC";
            this.windowSillUC.Size = new System.Drawing.Size(476, 24);
            this.windowSillUC.TabIndex = 6;
            this.windowSillUC.Load += new System.EventHandler(this.windowSillUC_Load);
            // 
            // windowGlassUC
            // 
            this.windowGlassUC.Location = new System.Drawing.Point(4, 174);
            this.windowGlassUC.Name = "windowGlassUC";
            this.windowGlassUC.Size = new System.Drawing.Size(476, 24);
            this.windowGlassUC.TabIndex = 5;
            this.windowGlassUC.Load += new System.EventHandler(this.windowGlassUC_Load);
            // 
            // windowJambsUC
            // 
            this.windowJambsUC.Location = new System.Drawing.Point(4, 114);
            this.windowJambsUC.Name = "windowJambsUC";
            this.windowJambsUC.Size = new System.Drawing.Size(476, 24);
            this.windowJambsUC.TabIndex = 3;
            this.windowJambsUC.Load += new System.EventHandler(this.windowJambsUC_Load);
            // 
            // windowLinesUC
            // 
            this.windowLinesUC.Location = new System.Drawing.Point(4, 144);
            this.windowLinesUC.Name = "windowLinesUC";
            this.windowLinesUC.Size = new System.Drawing.Size(476, 24);
            this.windowLinesUC.TabIndex = 4;
            this.windowLinesUC.Load += new System.EventHandler(this.windowLinesUC_Load);
            // 
            // doorJambsUC
            // 
            this.doorJambsUC.Location = new System.Drawing.Point(4, 76);
            this.doorJambsUC.Name = "doorJambsUC";
            this.doorJambsUC.Size = new System.Drawing.Size(476, 24);
            this.doorJambsUC.TabIndex = 2;
            this.doorJambsUC.Load += new System.EventHandler(this.doorJambsUC_Load);
            // 
            // doorLinesUC
            // 
            this.doorLinesUC.Location = new System.Drawing.Point(4, 46);
            this.doorLinesUC.Name = "doorLinesUC";
            this.doorLinesUC.Size = new System.Drawing.Size(476, 24);
            this.doorLinesUC.TabIndex = 1;
            this.doorLinesUC.Load += new System.EventHandler(this.doorLinesUC_Load);
            // 
            // wallLinesUC
            // 
            this.wallLinesUC.Location = new System.Drawing.Point(4, 8);
            this.wallLinesUC.Name = "wallLinesUC";
            this.wallLinesUC.Size = new System.Drawing.Size(476, 24);
            this.wallLinesUC.TabIndex = 0;
            this.wallLinesUC.Load += new System.EventHandler(this.wallLinesUC_Load);
            // 
            // LayersSetArchForm
            // 
            this.AcceptButton = this.btnApply;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(489, 288);
            this.Controls.Add(this.btnCreateLayer);
            this.Controls.Add(this.windowSillUC);
            this.Controls.Add(this.windowGlassUC);
            this.Controls.Add(this.windowJambsUC);
            this.Controls.Add(this.windowLinesUC);
            this.Controls.Add(this.doorJambsUC);
            this.Controls.Add(this.doorLinesUC);
            this.Controls.Add(this.wallLinesUC);
            this.Controls.Add(this.txtbtnExport);
            this.Controls.Add(this.btnImport);
            this.Controls.Add(this.chkbxAllowTooltips);
            this.Controls.Add(this.btnApply);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.txtBxVersion);
            this.Controls.Add(this.btnCopyToAll);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(505, 324);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(505, 324);
            this.Name = "LayersSetArchForm";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Text = "Set Architectural Layers";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.LayersSetArchForm_FormClosed);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
