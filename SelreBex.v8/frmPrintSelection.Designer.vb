<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintSelection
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
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnCheckAll = New System.Windows.Forms.Button()
        Me.chklstPanelType = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bntCancel = New System.Windows.Forms.Button()
        Me.bntOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(181, 120)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(80, 32)
        Me.btnReset.TabIndex = 12
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnCheckAll
        '
        Me.btnCheckAll.Location = New System.Drawing.Point(181, 34)
        Me.btnCheckAll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.Size = New System.Drawing.Size(80, 32)
        Me.btnCheckAll.TabIndex = 11
        Me.btnCheckAll.Text = "Check &All"
        Me.btnCheckAll.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnCheckAll.UseVisualStyleBackColor = True
        '
        'chklstPanelType
        '
        Me.chklstPanelType.CheckOnClick = True
        Me.chklstPanelType.FormattingEnabled = True
        Me.chklstPanelType.Location = New System.Drawing.Point(8, 34)
        Me.chklstPanelType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chklstPanelType.Name = "chklstPanelType"
        Me.chklstPanelType.Size = New System.Drawing.Size(168, 224)
        Me.chklstPanelType.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Panel type name:"
        '
        'bntCancel
        '
        Me.bntCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bntCancel.Location = New System.Drawing.Point(181, 163)
        Me.bntCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.bntCancel.Name = "bntCancel"
        Me.bntCancel.Size = New System.Drawing.Size(80, 32)
        Me.bntCancel.TabIndex = 8
        Me.bntCancel.Text = "&Cancel"
        Me.bntCancel.UseVisualStyleBackColor = True
        '
        'bntOK
        '
        Me.bntOK.Location = New System.Drawing.Point(181, 77)
        Me.bntOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.bntOK.Name = "bntOK"
        Me.bntOK.Size = New System.Drawing.Size(80, 32)
        Me.bntOK.TabIndex = 7
        Me.bntOK.Text = "&OK"
        Me.bntOK.UseVisualStyleBackColor = True
        '
        'frmPrintSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(265, 270)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnCheckAll)
        Me.Controls.Add(Me.chklstPanelType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bntCancel)
        Me.Controls.Add(Me.bntOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintSelection"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Printing..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnReset As Button
    Friend WithEvents btnCheckAll As Button
    Friend WithEvents chklstPanelType As CheckedListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents bntCancel As Button
    Friend WithEvents bntOK As Button
End Class
