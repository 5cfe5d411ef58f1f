<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStrechedSolidFascia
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
        Me.grpOritation = New System.Windows.Forms.GroupBox()
        Me.optBoth = New System.Windows.Forms.RadioButton()
        Me.optRight = New System.Windows.Forms.RadioButton()
        Me.optLeft = New System.Windows.Forms.RadioButton()
        Me.bntOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpOritation.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOritation
        '
        Me.grpOritation.Controls.Add(Me.optBoth)
        Me.grpOritation.Controls.Add(Me.optRight)
        Me.grpOritation.Controls.Add(Me.optLeft)
        Me.grpOritation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOritation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpOritation.Location = New System.Drawing.Point(12, 12)
        Me.grpOritation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpOritation.Name = "grpOritation"
        Me.grpOritation.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpOritation.Size = New System.Drawing.Size(205, 135)
        Me.grpOritation.TabIndex = 1
        Me.grpOritation.TabStop = False
        Me.grpOritation.Text = "Stretch Options"
        '
        'optBoth
        '
        Me.optBoth.AutoSize = True
        Me.optBoth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBoth.ForeColor = System.Drawing.Color.Black
        Me.optBoth.Location = New System.Drawing.Point(8, 100)
        Me.optBoth.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optBoth.Name = "optBoth"
        Me.optBoth.Size = New System.Drawing.Size(136, 21)
        Me.optBoth.TabIndex = 3
        Me.optBoth.Text = "Both Left && Right"
        Me.optBoth.UseVisualStyleBackColor = True
        '
        'optRight
        '
        Me.optRight.AutoSize = True
        Me.optRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRight.ForeColor = System.Drawing.Color.Black
        Me.optRight.Location = New System.Drawing.Point(8, 65)
        Me.optRight.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optRight.Name = "optRight"
        Me.optRight.Size = New System.Drawing.Size(62, 21)
        Me.optRight.TabIndex = 2
        Me.optRight.Text = "Right"
        Me.optRight.UseVisualStyleBackColor = True
        '
        'optLeft
        '
        Me.optLeft.AutoSize = True
        Me.optLeft.Checked = True
        Me.optLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLeft.ForeColor = System.Drawing.Color.Black
        Me.optLeft.Location = New System.Drawing.Point(8, 29)
        Me.optLeft.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optLeft.Name = "optLeft"
        Me.optLeft.Size = New System.Drawing.Size(53, 21)
        Me.optLeft.TabIndex = 1
        Me.optLeft.TabStop = True
        Me.optLeft.Text = "Left"
        Me.optLeft.UseVisualStyleBackColor = True
        '
        'bntOK
        '
        Me.bntOK.Location = New System.Drawing.Point(225, 42)
        Me.bntOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.bntOK.Name = "bntOK"
        Me.bntOK.Size = New System.Drawing.Size(80, 38)
        Me.bntOK.TabIndex = 6
        Me.bntOK.Text = "OK"
        Me.bntOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(225, 106)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 38)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmStrechedSolidFascia
        '
        Me.AcceptButton = Me.bntOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(319, 162)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.bntOK)
        Me.Controls.Add(Me.grpOritation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStrechedSolidFascia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stretch Solid Fascia"
        Me.TopMost = True
        Me.grpOritation.ResumeLayout(False)
        Me.grpOritation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpOritation As System.Windows.Forms.GroupBox
    Friend WithEvents optBoth As System.Windows.Forms.RadioButton
    Friend WithEvents optRight As System.Windows.Forms.RadioButton
    Friend WithEvents optLeft As System.Windows.Forms.RadioButton
    Friend WithEvents bntOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
