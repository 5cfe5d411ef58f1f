namespace Autodesk.iLogic.Runtime
{
   using Microsoft.VisualBasic;

   public partial class InputListBoxDialog : System.Windows.Forms.Form
   {
      internal System.Windows.Forms.Button OK_Button;
      internal System.Windows.Forms.ListBox ListBox1;
      internal System.Windows.Forms.Label Label1;
      internal System.Windows.Forms.Label Label2;
      internal System.Windows.Forms.RichTextBox RichTextBox1;
      private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;

      [System.Diagnostics.DebuggerStepThrough()]
      private void InitializeComponent()
      {
         System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InputListBoxDialog));
         this.OK_Button = new System.Windows.Forms.Button();
         this.ListBox1 = new System.Windows.Forms.ListBox();
         this.Label1 = new System.Windows.Forms.Label();
         this.Label2 = new System.Windows.Forms.Label();
         this.RichTextBox1 = new System.Windows.Forms.RichTextBox();
         this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
         this.tableLayoutPanel1.SuspendLayout();
         this.SuspendLayout();
         // 
         // OK_Button
         // 
         resources.ApplyResources(this.OK_Button, "OK_Button");
         this.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK;
         this.OK_Button.Name = "OK_Button";
         // 
         // ListBox1
         // 
         resources.ApplyResources(this.ListBox1, "ListBox1");
         this.ListBox1.FormattingEnabled = true;
         this.ListBox1.Name = "ListBox1";
         // 
         // Label1
         // 
         resources.ApplyResources(this.Label1, "Label1");
         this.Label1.Name = "Label1";
         // 
         // Label2
         // 
         resources.ApplyResources(this.Label2, "Label2");
         this.Label2.Name = "Label2";
         // 
         // RichTextBox1
         // 
         this.RichTextBox1.BackColor = System.Drawing.SystemColors.ControlDark;
         resources.ApplyResources(this.RichTextBox1, "RichTextBox1");
         this.RichTextBox1.Name = "RichTextBox1";
         this.RichTextBox1.ReadOnly = true;
         this.RichTextBox1.TabStop = false;
         this.RichTextBox1.ContentsResized += new System.Windows.Forms.ContentsResizedEventHandler(this.OnTextboxContentsResized);
         // 
         // tableLayoutPanel1
         // 
         resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
         this.tableLayoutPanel1.Controls.Add(this.Label1, 0, 0);
         this.tableLayoutPanel1.Controls.Add(this.OK_Button, 0, 4);
         this.tableLayoutPanel1.Controls.Add(this.ListBox1, 0, 1);
         this.tableLayoutPanel1.Controls.Add(this.RichTextBox1, 0, 3);
         this.tableLayoutPanel1.Controls.Add(this.Label2, 0, 2);
         this.tableLayoutPanel1.Name = "tableLayoutPanel1";
         // 
         // InputListBoxDialog
         // 
         this.AcceptButton = this.OK_Button;
         resources.ApplyResources(this, "$this");
         this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
         this.Controls.Add(this.tableLayoutPanel1);
         this.MaximizeBox = false;
         this.MinimizeBox = false;
         this.Name = "InputListBoxDialog";
         this.ShowInTaskbar = false;
         this.tableLayoutPanel1.ResumeLayout(false);
         this.tableLayoutPanel1.PerformLayout();
         this.ResumeLayout(false);
         this.PerformLayout();

      }
   }
}
