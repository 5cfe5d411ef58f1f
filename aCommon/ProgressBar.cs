/*
 * A small topmost tool window that holds one docked progress bar, with no icon and no minimize or
 * maximize box. The constructor sets the title and maximum, and Increment moves the bar by one
 * step.
 */
using System.Drawing;
using System.Windows.Forms;
using ComDefs = Common;

namespace aCommon
{
    /// <summary>
    /// ProgressBar
    /// </summary>
    public class progressBar : System.Windows.Forms.Form
    {
        private System.Windows.Forms.ProgressBar progressBar1;
        private System.Windows.Forms.Timer timer;
        /// <summary>
        /// This container owns the timer and is disposed only on the disposing path of Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;

        #region ctor
        /// <summary>
        /// Constructor
        /// </summary>
        public progressBar(string title, int max)
        {
            // This must run first, because progressBar1 does not exist until it has run.
            InitializeComponent();

            // If ComDefs.valid.str rejects the title, the text is set to empty, which replaces the
            // designer placeholder title.
            if (ComDefs.valid.str(title))
            {
                Text = title;
            }
            else
            {
                Text = "";
            }

            // A maximum of zero or less becomes 1, so the bar always has a range; for example, max
            // = -5 gives Maximum 1, and one Increment fills it.
            if (max > 0)
            {
                progressBar1.Maximum = max;
            }
            else
            {
                progressBar1.Maximum = 1;
            }
        }
        #endregion


        #region methods
        /// <summary>
        /// Increment the counter - Move the progress bar
        /// </summary>
        public void Increment()
        {
            if (progressBar1.Value < progressBar1.Maximum) // We must do this. Value may not exceed Maximum.
            {
                // Calls made once the bar is full do nothing, so extra increments are harmless.
                progressBar1.Value++; // increment by 1
            }
        }
        #endregion


        #region division widget code
        /// <summary>
        /// Clean up resources
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Only the container is released here; base.Dispose releases the form and the controls
            // it holds.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Initialize Component:
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.progressBar1 = new System.Windows.Forms.ProgressBar();
            this.timer = new System.Windows.Forms.Timer(this.components);
            this.SuspendLayout();
            //
            // progressBar1
            //
            this.progressBar1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.progressBar1.Location = new System.Drawing.Point(0, 0);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new System.Drawing.Size(294, 26);
            this.progressBar1.TabIndex = 0;
            //
            // timer
            //
            this.timer.Enabled = true;
            //
            // progressBar
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.ClientSize = new System.Drawing.Size(294, 26);
            this.Controls.Add(this.progressBar1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "progressBar";
            this.ShowIcon = false;
            this.Text = "Enter your title here";
            this.TopMost = true;
            this.ResumeLayout(false);

        }
        #endregion
    }
}
