namespace psCommon
{
  partial class progressBar
  {
    private System.ComponentModel.IContainer components = null;

    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    private void InitializeComponent()
    {
      this.txtBxEndTime = new System.Windows.Forms.TextBox();
      this.txtBxStartTime = new System.Windows.Forms.TextBox();
      this.txtBxRunningTime = new System.Windows.Forms.TextBox();
      this.prgrssBr = new System.Windows.Forms.ProgressBar();
      this.SuspendLayout();
      // 
      // txtBxEndTime
      // 
      this.txtBxEndTime.Anchor = System.Windows.Forms.AnchorStyles.Right;
      this.txtBxEndTime.BackColor = System.Drawing.SystemColors.Control;
      this.txtBxEndTime.BorderStyle = System.Windows.Forms.BorderStyle.None;
      this.txtBxEndTime.Location = new System.Drawing.Point(305, 4);
      this.txtBxEndTime.Name = "txtBxEndTime";
      this.txtBxEndTime.Size = new System.Drawing.Size(133, 13);
      this.txtBxEndTime.TabIndex = 41;
      this.txtBxEndTime.Text = "End Time";
      this.txtBxEndTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
      // 
      // txtBxStartTime
      // 
      this.txtBxStartTime.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.txtBxStartTime.BackColor = System.Drawing.SystemColors.Control;
      this.txtBxStartTime.BorderStyle = System.Windows.Forms.BorderStyle.None;
      this.txtBxStartTime.Location = new System.Drawing.Point(3, 4);
      this.txtBxStartTime.Name = "txtBxStartTime";
      this.txtBxStartTime.Size = new System.Drawing.Size(111, 13);
      this.txtBxStartTime.TabIndex = 42;
      this.txtBxStartTime.Text = "Start Time";
      // 
      // txtBxRunningTime
      // 
      this.txtBxRunningTime.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
      this.txtBxRunningTime.BackColor = System.Drawing.SystemColors.Control;
      this.txtBxRunningTime.BorderStyle = System.Windows.Forms.BorderStyle.None;
      this.txtBxRunningTime.Location = new System.Drawing.Point(120, 4);
      this.txtBxRunningTime.Name = "txtBxRunningTime";
      this.txtBxRunningTime.Size = new System.Drawing.Size(179, 13);
      this.txtBxRunningTime.TabIndex = 43;
      this.txtBxRunningTime.Text = "Running Time";
      this.txtBxRunningTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // prgrssBr
      // 
      this.prgrssBr.Dock = System.Windows.Forms.DockStyle.Bottom;
      this.prgrssBr.Location = new System.Drawing.Point(0, 23);
      this.prgrssBr.Name = "prgrssBr";
      this.prgrssBr.Size = new System.Drawing.Size(441, 23);
      this.prgrssBr.TabIndex = 40;
      // 
      // progressBar
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
      this.Controls.Add(this.txtBxEndTime);
      this.Controls.Add(this.txtBxStartTime);
      this.Controls.Add(this.txtBxRunningTime);
      this.Controls.Add(this.prgrssBr);
      this.Name = "progressBar";
      this.Size = new System.Drawing.Size(441, 46);
      this.ResumeLayout(false);
      this.PerformLayout();
    }

    private System.Windows.Forms.TextBox txtBxEndTime;
    private System.Windows.Forms.TextBox txtBxStartTime;
    private System.Windows.Forms.TextBox txtBxRunningTime;
    private System.Windows.Forms.ProgressBar prgrssBr;
  }
}
