/*
 * A fixed dialog that shows a read-only prompt and a choice between two labelled radio buttons,
 * closed by an OK button that is also the accept button. The constructor fills in the title,
 * prompt, labels and initial choice, and only then hooks the two CheckedChanged handlers, so the
 * initial assignments do not run them. Each handler sets the other button to the opposite state,
 * keeping exactly one of the two checked.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace Autodesk.iLogic.Runtime
{
  public class GenericRadioButtonBox : System.Windows.Forms.Form
  {
    private bool m_inChange;

    private System.ComponentModel.IContainer components;
    internal System.Windows.Forms.Button OK_Button;
    internal System.Windows.Forms.Label Label1;
    internal System.Windows.Forms.TextBox TextBox1;
    internal System.Windows.Forms.RadioButton RadioButton1;
    internal System.Windows.Forms.RadioButton RadioButton2;

    public GenericRadioButtonBox(string DialogTitle, string Prompt, string Button1Label, string Button2Label, bool ChooseButton1)
    {
      InitializeComponent();
      this.Text = DialogTitle;
      this.TextBox1.Text = Prompt;
      this.RadioButton1.Text = Button1Label;
      this.RadioButton2.Text = Button2Label;
      this.RadioButton1.Checked = ChooseButton1;
      this.RadioButton2.Checked = !ChooseButton1;
      this.RadioButton1.CheckedChanged += RadioButton1_CheckedChanged;
      this.RadioButton2.CheckedChanged += RadioButton2_CheckedChanged;
    }

    private void RadioButton1_CheckedChanged(object sender, System.EventArgs e)
    {
      // Setting the other button's Checked raises its own CheckedChanged; m_inChange stops that
      // handler from writing back and recursing.
      if (m_inChange) return;

      m_inChange = true;
      this.RadioButton2.Checked = !this.RadioButton1.Checked;
      m_inChange = false;
    }

    private void RadioButton2_CheckedChanged(object sender, System.EventArgs e)
    {
      if (m_inChange) return;

      m_inChange = true;
      this.RadioButton1.Checked = !this.RadioButton2.Checked;
      m_inChange = false;
    }

    [DebuggerNonUserCode]
    protected override void Dispose(bool disposing)
    {
      // The finally block makes sure the base form is disposed even if disposing the component
      // container throws.
      try
      {
        if (disposing && components != null)
          components.Dispose();
      }
      finally
      {
        base.Dispose(disposing);
      }
    }

    [DebuggerStepThrough]
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(GenericRadioButtonBox));
      this.OK_Button = new System.Windows.Forms.Button();
      this.Label1 = new System.Windows.Forms.Label();
      this.TextBox1 = new System.Windows.Forms.TextBox();
      this.RadioButton1 = new System.Windows.Forms.RadioButton();
      this.RadioButton2 = new System.Windows.Forms.RadioButton();
      this.SuspendLayout();
      //
      // OK_Button
      //
      resources.ApplyResources(this.OK_Button, "OK_Button");
      this.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK;
      this.OK_Button.Name = "OK_Button";
      //
      // Label1
      //
      resources.ApplyResources(this.Label1, "Label1");
      this.Label1.Name = "Label1";
      //
      // TextBox1
      //
      this.TextBox1.BackColor = System.Drawing.SystemColors.ControlDark;
      resources.ApplyResources(this.TextBox1, "TextBox1");
      this.TextBox1.Name = "TextBox1";
      this.TextBox1.ReadOnly = true;
      //
      // RadioButton1
      //
      resources.ApplyResources(this.RadioButton1, "RadioButton1");
      this.RadioButton1.Checked = true;
      this.RadioButton1.Name = "RadioButton1";
      this.RadioButton1.TabStop = true;
      this.RadioButton1.UseVisualStyleBackColor = true;
      //
      // RadioButton2
      //
      resources.ApplyResources(this.RadioButton2, "RadioButton2");
      this.RadioButton2.Name = "RadioButton2";
      this.RadioButton2.UseVisualStyleBackColor = true;
      //
      // GenericRadioButtonBox
      //
      this.AcceptButton = this.OK_Button;
      resources.ApplyResources(this, "$this");
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.Controls.Add(this.RadioButton2);
      this.Controls.Add(this.RadioButton1);
      this.Controls.Add(this.TextBox1);
      this.Controls.Add(this.Label1);
      this.Controls.Add(this.OK_Button);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "GenericRadioButtonBox";
      this.ShowInTaskbar = false;
      this.ResumeLayout(false);
      this.PerformLayout();
    }
  }
}
