/*
 * Shows a small fixed-size dialog that asks for a new group name and creates a folder of that name
 * inside the directory whose path is held in the given tree node's Tag. The text box uses the
 * settings value sNewGroup as a gray placeholder: Click and Enter clear it, and Enter puts it back
 * when the box is empty. Each text change recomputes whether the Make Group button is enabled. The
 * button handler either creates the subdirectory and closes the form or reports the problem.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace prideRa
{
    public class makeTypicalNewGroup : Form
    {
        #region Class member declarations
        private System.Windows.Forms.Label lblGroupName;
        private System.Windows.Forms.TextBox txtBxNewGroupName;
        private System.Windows.Forms.Button btnApply;

        // native class member declarations
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Node whose Tag supplies the parent directory path; it may be null, which the apply
        /// handler reports as an error.
        /// </summary>
        private TreeNode tn;

        // properties.settings default instance variable with default value
        private string   sNewGroup = prideRa.Properties.Settings.Default.sNewGroup;
        #endregion Class member declarations

        public makeTypicalNewGroup(TreeNode _tn)
        {
            tn = _tn;

            InitializeComponent();
            // Runs after InitializeComponent because btnApply does not exist before it; this sets
            // the button state for the initial text.
            updateApplyButton();
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            // Is this a valid new group name prompt
            if(txtBxNewGroupName.Text != sNewGroup &&
               tn != null)
            {
                // The node's Tag is read as a path string, and the new folder is created directly
                // beneath it, named by the box text.
                DirectoryInfo di = new DirectoryInfo(tn.Tag.ToString());
                di.CreateSubdirectory(txtBxNewGroupName.Text);
                Close();
            }
            else
            {
                // Reached when the text is the placeholder or the node is null; only the null-node
                // case closes the dialog.
                if(txtBxNewGroupName.Text == sNewGroup)
                {
                    Common.MessageBoxHelper.PrepToCenterMessageBoxOnForm(this);
                    MessageBox.Show(String.Format("Folder cannot be: {0}", sNewGroup));
                }
                else
                {
                    Common.MessageBoxHelper.PrepToCenterMessageBoxOnForm(this);
                    MessageBox.Show("There is an error with the folder selected.");
                    Close();
                }
            }
        }

        private void txtBxNewGroupName_Click(object sender, EventArgs e)
        {
            if(txtBxNewGroupName.Text == sNewGroup)
            {
                txtBxNewGroupName.Text = "";
                txtBxNewGroupName.ForeColor = System.Drawing.Color.Black;
            }
            else
            {
                // Unlike Enter, a click restores the placeholder only when the box is empty and
                // does not have focus.
                if(txtBxNewGroupName.Text == "" &&
                  !txtBxNewGroupName.Focused)
                {
                    txtBxNewGroupName.Text = sNewGroup;
                    txtBxNewGroupName.ForeColor = System.Drawing.Color.Gray;
                }
            }
        }

        private void txtBxNewGroupName_Enter(object sender, EventArgs e)
        {
            if(txtBxNewGroupName.Text == sNewGroup)
            {
                txtBxNewGroupName.Text = "";
                txtBxNewGroupName.ForeColor = System.Drawing.Color.Black;
            }
            else
            {
                if(txtBxNewGroupName.Text == "")
                {
                    txtBxNewGroupName.Text = sNewGroup;
                    txtBxNewGroupName.ForeColor = System.Drawing.Color.Gray;
                }
            }

        }

        private void txtBxNewGroupName_TextChanged(object sender, EventArgs e)
        {
            updateApplyButton();
        }

        private Boolean shouldApplyBeEnabled()
        {
            // Enabled only for text accepted by Common.valid.str that is not the placeholder.
            if(Common.valid.str(txtBxNewGroupName.Text) && txtBxNewGroupName.Text != sNewGroup)
                return true;
            return false;
        }
        #region Class method declarations
        private void updateApplyButton()
        {
            btnApply.Enabled = shouldApplyBeEnabled();
        }
        #endregion Class method declarations

        #region  Windows Form Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                    components.Dispose();
            }

            base.Dispose( disposing );
        }

        private void InitializeComponent()
        {
            lblGroupName = new System.Windows.Forms.Label();
            txtBxNewGroupName = new System.Windows.Forms.TextBox();
            btnApply = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // lblGroupName
            // 
            lblGroupName.AutoSize = true;
            lblGroupName.Location = new System.Drawing.Point(12, 9);
            lblGroupName.Name = "lblGroupName";
            lblGroupName.Size = new System.Drawing.Size(92, 13);
            lblGroupName.TabIndex = 0;
            lblGroupName.Text = "New Group Name";
            // 
            // txtBxNewGroupName
            // 
            txtBxNewGroupName.ForeColor = System.Drawing.SystemColors.GrayText;
            txtBxNewGroupName.Location = new System.Drawing.Point(15, 25);
            txtBxNewGroupName.Name = "txtBxNewGroupName";
            txtBxNewGroupName.Size = new System.Drawing.Size(257, 20);
            txtBxNewGroupName.TabIndex = 0;
            txtBxNewGroupName.Text = "Enter new group name here.";
            txtBxNewGroupName.Click += new System.EventHandler(txtBxNewGroupName_Click);
            txtBxNewGroupName.TextChanged += new System.EventHandler(txtBxNewGroupName_TextChanged);
            txtBxNewGroupName.Enter += new System.EventHandler(txtBxNewGroupName_Enter);
            // 
            // btnApply
            // 
            btnApply.Enabled = false;
            btnApply.Image = prideRa.Properties.Resources.Apply;
            btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            btnApply.Location = new System.Drawing.Point(161, 48);
            btnApply.Margin = new System.Windows.Forms.Padding(0);
            btnApply.Name = "btnApply";
            btnApply.Size = new System.Drawing.Size(111, 40);
            btnApply.TabIndex = 1;
            btnApply.Text = "Make Group";
            btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            btnApply.UseVisualStyleBackColor = true;
            btnApply.Click += new System.EventHandler(btnApply_Click);
            // 
            // makeTypicalNewGroup
            // 
            AcceptButton = btnApply;
            AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            ClientSize = new System.Drawing.Size(284, 102);
            Controls.Add(btnApply);
            Controls.Add(txtBxNewGroupName);
            Controls.Add(lblGroupName);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MaximumSize = new System.Drawing.Size(300, 141);
            MinimizeBox = false;
            MinimumSize = new System.Drawing.Size(300, 141);
            Name = "makeTypicalNewGroup";
            ShowIcon         = false;
            SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            Text = "Make Typical New Group";
            ResumeLayout(false);
            PerformLayout();
        }
        #endregion  Windows Form Designer generated code

     

    }

}
