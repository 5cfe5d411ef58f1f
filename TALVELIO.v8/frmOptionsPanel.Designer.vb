<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionsPanel
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkDisplayWindow = New System.Windows.Forms.CheckBox()
        Me.grpTopCap = New System.Windows.Forms.GroupBox()
        Me.optInsertGlassStandard = New System.Windows.Forms.RadioButton()
        Me.optNone = New System.Windows.Forms.RadioButton()
        Me.optStandard = New System.Windows.Forms.RadioButton()
        Me.grpInsertGlass = New System.Windows.Forms.GroupBox()
        Me.ExtendedOneSide = New System.Windows.Forms.RadioButton()
        Me.ExtendedBothSide = New System.Windows.Forms.RadioButton()
        Me.StandardGlass = New System.Windows.Forms.RadioButton()
        Me.grpTopCap.SuspendLayout()
        Me.grpInsertGlass.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(350, 146)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 30)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(269, 146)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 30)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkDisplayWindow
        '
        Me.chkDisplayWindow.AutoSize = True
        Me.chkDisplayWindow.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayWindow.Checked = True
        Me.chkDisplayWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayWindow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayWindow.Location = New System.Drawing.Point(10, 146)
        Me.chkDisplayWindow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkDisplayWindow.Name = "chkDisplayWindow"
        Me.chkDisplayWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisplayWindow.Size = New System.Drawing.Size(158, 18)
        Me.chkDisplayWindow.TabIndex = 38
        Me.chkDisplayWindow.Text = "Always show this window"
        Me.chkDisplayWindow.UseVisualStyleBackColor = False
        '
        'grpTopCap
        '
        Me.grpTopCap.Controls.Add(Me.optInsertGlassStandard)
        Me.grpTopCap.Controls.Add(Me.optNone)
        Me.grpTopCap.Controls.Add(Me.optStandard)
        Me.grpTopCap.Location = New System.Drawing.Point(10, 14)
        Me.grpTopCap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpTopCap.Name = "grpTopCap"
        Me.grpTopCap.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpTopCap.Size = New System.Drawing.Size(356, 58)
        Me.grpTopCap.TabIndex = 39
        Me.grpTopCap.TabStop = False
        Me.grpTopCap.Text = "Top Trim"
        '
        'optInsertGlassStandard
        '
        Me.optInsertGlassStandard.AutoSize = True
        Me.optInsertGlassStandard.Location = New System.Drawing.Point(121, 23)
        Me.optInsertGlassStandard.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInsertGlassStandard.Name = "optInsertGlassStandard"
        Me.optInsertGlassStandard.Size = New System.Drawing.Size(112, 17)
        Me.optInsertGlassStandard.TabIndex = 10
        Me.optInsertGlassStandard.Text = "With Insert Glass"
        Me.optInsertGlassStandard.UseVisualStyleBackColor = True
        '
        'optNone
        '
        Me.optNone.AutoSize = True
        Me.optNone.Checked = True
        Me.optNone.Location = New System.Drawing.Point(266, 23)
        Me.optNone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optNone.Name = "optNone"
        Me.optNone.Size = New System.Drawing.Size(53, 17)
        Me.optNone.TabIndex = 9
        Me.optNone.TabStop = True
        Me.optNone.Text = "None"
        Me.optNone.UseVisualStyleBackColor = True
        '
        'optStandard
        '
        Me.optStandard.AutoSize = True
        Me.optStandard.Location = New System.Drawing.Point(15, 23)
        Me.optStandard.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optStandard.Name = "optStandard"
        Me.optStandard.Size = New System.Drawing.Size(72, 17)
        Me.optStandard.TabIndex = 7
        Me.optStandard.Text = "Standard"
        Me.optStandard.UseVisualStyleBackColor = True
        '
        'grpInsertGlass
        '
        Me.grpInsertGlass.Controls.Add(Me.ExtendedOneSide)
        Me.grpInsertGlass.Controls.Add(Me.ExtendedBothSide)
        Me.grpInsertGlass.Controls.Add(Me.StandardGlass)
        Me.grpInsertGlass.Enabled = False
        Me.grpInsertGlass.Location = New System.Drawing.Point(10, 80)
        Me.grpInsertGlass.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpInsertGlass.Name = "grpInsertGlass"
        Me.grpInsertGlass.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpInsertGlass.Size = New System.Drawing.Size(422, 58)
        Me.grpInsertGlass.TabIndex = 40
        Me.grpInsertGlass.TabStop = False
        Me.grpInsertGlass.Text = "Insert Glass"
        '
        'ExtendedOneSide
        '
        Me.ExtendedOneSide.AutoSize = True
        Me.ExtendedOneSide.Location = New System.Drawing.Point(112, 23)
        Me.ExtendedOneSide.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ExtendedOneSide.Name = "ExtendedOneSide"
        Me.ExtendedOneSide.Size = New System.Drawing.Size(138, 17)
        Me.ExtendedOneSide.TabIndex = 10
        Me.ExtendedOneSide.Text = "Extended One Side (E)"
        Me.ExtendedOneSide.UseVisualStyleBackColor = True
        '
        'ExtendedBothSide
        '
        Me.ExtendedBothSide.AutoSize = True
        Me.ExtendedBothSide.Location = New System.Drawing.Point(265, 23)
        Me.ExtendedBothSide.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ExtendedBothSide.Name = "ExtendedBothSide"
        Me.ExtendedBothSide.Size = New System.Drawing.Size(147, 17)
        Me.ExtendedBothSide.TabIndex = 9
        Me.ExtendedBothSide.Text = "Extended Both Sides (B)"
        Me.ExtendedBothSide.UseVisualStyleBackColor = True
        '
        'StandardGlass
        '
        Me.StandardGlass.AutoSize = True
        Me.StandardGlass.Checked = True
        Me.StandardGlass.Location = New System.Drawing.Point(15, 23)
        Me.StandardGlass.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StandardGlass.Name = "StandardGlass"
        Me.StandardGlass.Size = New System.Drawing.Size(84, 17)
        Me.StandardGlass.TabIndex = 7
        Me.StandardGlass.TabStop = True
        Me.StandardGlass.Text = "Standard(S)"
        Me.StandardGlass.UseVisualStyleBackColor = True
        '
        'frmOptionsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(441, 180)
        Me.Controls.Add(Me.grpInsertGlass)
        Me.Controls.Add(Me.chkDisplayWindow)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpTopCap)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionsPanel"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Panel Top Trim Options"
        Me.TopMost = True
        Me.grpTopCap.ResumeLayout(False)
        Me.grpTopCap.PerformLayout()
        Me.grpInsertGlass.ResumeLayout(False)
        Me.grpInsertGlass.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents chkDisplayWindow As System.Windows.Forms.CheckBox
    Friend WithEvents grpTopCap As System.Windows.Forms.GroupBox
    Friend WithEvents optStandard As System.Windows.Forms.RadioButton
    Friend WithEvents optNone As System.Windows.Forms.RadioButton
    Friend WithEvents optInsertGlassStandard As System.Windows.Forms.RadioButton
    Friend WithEvents grpInsertGlass As System.Windows.Forms.GroupBox
    Friend WithEvents ExtendedOneSide As RadioButton
    Friend WithEvents ExtendedBothSide As RadioButton
    Friend WithEvents StandardGlass As RadioButton
End Class
