<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWhiteboardTrayOption
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkDisplayWindow = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpTray = New System.Windows.Forms.GroupBox()
        Me.optNoTray = New System.Windows.Forms.RadioButton()
        Me.optTray = New System.Windows.Forms.RadioButton()
        Me.grpTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkDisplayWindow
        '
        Me.chkDisplayWindow.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayWindow.Checked = True
        Me.chkDisplayWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayWindow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayWindow.Location = New System.Drawing.Point(20, 94)
        Me.chkDisplayWindow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDisplayWindow.Name = "chkDisplayWindow"
        Me.chkDisplayWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisplayWindow.Size = New System.Drawing.Size(248, 38)
        Me.chkDisplayWindow.TabIndex = 42
        Me.chkDisplayWindow.Text = "Always show this window"
        Me.chkDisplayWindow.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(276, 60)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(93, 37)
        Me.btnCancel.TabIndex = 41
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(276, 14)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(93, 37)
        Me.btnOK.TabIndex = 40
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpTray
        '
        Me.grpTray.Controls.Add(Me.optNoTray)
        Me.grpTray.Controls.Add(Me.optTray)
        Me.grpTray.Location = New System.Drawing.Point(20, 14)
        Me.grpTray.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpTray.Name = "grpTray"
        Me.grpTray.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpTray.Size = New System.Drawing.Size(248, 72)
        Me.grpTray.TabIndex = 43
        Me.grpTray.TabStop = False
        Me.grpTray.Text = "Tray"
        '
        'optNoTray
        '
        Me.optNoTray.AutoSize = True
        Me.optNoTray.Checked = True
        Me.optNoTray.Location = New System.Drawing.Point(147, 29)
        Me.optNoTray.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optNoTray.Name = "optNoTray"
        Me.optNoTray.Size = New System.Drawing.Size(66, 24)
        Me.optNoTray.TabIndex = 9
        Me.optNoTray.TabStop = True
        Me.optNoTray.Text = "None"
        Me.optNoTray.UseVisualStyleBackColor = True
        '
        'optTray
        '
        Me.optTray.AutoSize = True
        Me.optTray.Location = New System.Drawing.Point(24, 29)
        Me.optTray.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optTray.Name = "optTray"
        Me.optTray.Size = New System.Drawing.Size(57, 24)
        Me.optTray.TabIndex = 7
        Me.optTray.Text = "Tray"
        Me.optTray.UseVisualStyleBackColor = True
        '
        'frmWhiteboardTrayOption
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(379, 140)
        Me.Controls.Add(Me.chkDisplayWindow)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpTray)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWhiteboardTrayOption"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Whiteboard Tray Option"
        Me.TopMost = True
        Me.grpTray.ResumeLayout(False)
        Me.grpTray.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkDisplayWindow As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpTray As System.Windows.Forms.GroupBox
    Friend WithEvents optNoTray As System.Windows.Forms.RadioButton
    Friend WithEvents optTray As System.Windows.Forms.RadioButton
End Class
