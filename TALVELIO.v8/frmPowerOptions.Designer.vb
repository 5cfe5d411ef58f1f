<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPowerOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpHOritation = New System.Windows.Forms.GroupBox()
        Me.optCenteredR = New System.Windows.Forms.RadioButton()
        Me.optCenteredL = New System.Windows.Forms.RadioButton()
        Me.optCenteredLR = New System.Windows.Forms.RadioButton()
        Me.optRight = New System.Windows.Forms.RadioButton()
        Me.optLeft = New System.Windows.Forms.RadioButton()
        Me.optCentered = New System.Windows.Forms.RadioButton()
        Me.optBoth = New System.Windows.Forms.RadioButton()
        Me.grpIntPower = New System.Windows.Forms.GroupBox()
        Me.optInternationalCALA4Outlet = New System.Windows.Forms.RadioButton()
        Me.optInternationalCALA2Outlet = New System.Windows.Forms.RadioButton()
        Me.optInt4 = New System.Windows.Forms.RadioButton()
        Me.optInt3 = New System.Windows.Forms.RadioButton()
        Me.optInt2 = New System.Windows.Forms.RadioButton()
        Me.grpPower = New System.Windows.Forms.GroupBox()
        Me.opt2duplex = New System.Windows.Forms.RadioButton()
        Me.opt1duplex = New System.Windows.Forms.RadioButton()
        Me.bntCancel = New System.Windows.Forms.Button()
        Me.bntOK = New System.Windows.Forms.Button()
        Me.grpVertOritation = New System.Windows.Forms.GroupBox()
        Me.optFlush = New System.Windows.Forms.RadioButton()
        Me.optBottom = New System.Windows.Forms.RadioButton()
        Me.optTop = New System.Windows.Forms.RadioButton()
        Me.grpHOritationFD = New System.Windows.Forms.GroupBox()
        Me.optRightCentLeft_FD = New System.Windows.Forms.RadioButton()
        Me.optleftCentRight_FD = New System.Windows.Forms.RadioButton()
        Me.optRightCenter_FD = New System.Windows.Forms.RadioButton()
        Me.optBothLeftRight_FD = New System.Windows.Forms.RadioButton()
        Me.optRight_FD = New System.Windows.Forms.RadioButton()
        Me.optLeft_FD = New System.Windows.Forms.RadioButton()
        Me.optLeftCent_FD = New System.Windows.Forms.RadioButton()
        Me.grpHOritation.SuspendLayout()
        Me.grpIntPower.SuspendLayout()
        Me.grpPower.SuspendLayout()
        Me.grpVertOritation.SuspendLayout()
        Me.grpHOritationFD.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpHOritation
        '
        Me.grpHOritation.Controls.Add(Me.optCenteredR)
        Me.grpHOritation.Controls.Add(Me.optCenteredL)
        Me.grpHOritation.Controls.Add(Me.optCenteredLR)
        Me.grpHOritation.Controls.Add(Me.optRight)
        Me.grpHOritation.Controls.Add(Me.optLeft)
        Me.grpHOritation.Controls.Add(Me.optCentered)
        Me.grpHOritation.Controls.Add(Me.optBoth)
        Me.grpHOritation.Location = New System.Drawing.Point(6, 6)
        Me.grpHOritation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpHOritation.Name = "grpHOritation"
        Me.grpHOritation.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpHOritation.Size = New System.Drawing.Size(323, 130)
        Me.grpHOritation.TabIndex = 0
        Me.grpHOritation.TabStop = False
        Me.grpHOritation.Text = "Horizontal Orientation"
        '
        'optCenteredR
        '
        Me.optCenteredR.AutoSize = True
        Me.optCenteredR.Location = New System.Drawing.Point(159, 71)
        Me.optCenteredR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCenteredR.Name = "optCenteredR"
        Me.optCenteredR.Size = New System.Drawing.Size(105, 17)
        Me.optCenteredR.TabIndex = 6
        Me.optCenteredR.Text = "(F) Right Centre"
        Me.optCenteredR.UseVisualStyleBackColor = True
        '
        'optCenteredL
        '
        Me.optCenteredL.AutoSize = True
        Me.optCenteredL.Location = New System.Drawing.Point(159, 46)
        Me.optCenteredL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCenteredL.Name = "optCenteredL"
        Me.optCenteredL.Size = New System.Drawing.Size(96, 17)
        Me.optCenteredL.TabIndex = 5
        Me.optCenteredL.Text = "(E) Left Centre"
        Me.optCenteredL.UseVisualStyleBackColor = True
        '
        'optCenteredLR
        '
        Me.optCenteredLR.AutoSize = True
        Me.optCenteredLR.Location = New System.Drawing.Point(159, 20)
        Me.optCenteredLR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCenteredLR.Name = "optCenteredLR"
        Me.optCenteredLR.Size = New System.Drawing.Size(154, 17)
        Me.optCenteredLR.TabIndex = 4
        Me.optCenteredLR.Text = "(D) Centered Left && Right"
        Me.optCenteredLR.UseVisualStyleBackColor = True
        '
        'optRight
        '
        Me.optRight.AutoSize = True
        Me.optRight.Location = New System.Drawing.Point(6, 98)
        Me.optRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optRight.Name = "optRight"
        Me.optRight.Size = New System.Drawing.Size(69, 17)
        Me.optRight.TabIndex = 2
        Me.optRight.Text = "(R) Right"
        Me.optRight.UseVisualStyleBackColor = True
        '
        'optLeft
        '
        Me.optLeft.AutoSize = True
        Me.optLeft.Location = New System.Drawing.Point(6, 71)
        Me.optLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optLeft.Name = "optLeft"
        Me.optLeft.Size = New System.Drawing.Size(58, 17)
        Me.optLeft.TabIndex = 1
        Me.optLeft.Text = "(L) Left"
        Me.optLeft.UseVisualStyleBackColor = True
        '
        'optCentered
        '
        Me.optCentered.AutoSize = True
        Me.optCentered.Location = New System.Drawing.Point(6, 46)
        Me.optCentered.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCentered.Name = "optCentered"
        Me.optCentered.Size = New System.Drawing.Size(75, 17)
        Me.optCentered.TabIndex = 0
        Me.optCentered.Text = "(C) Centre"
        Me.optCentered.UseVisualStyleBackColor = True
        '
        'optBoth
        '
        Me.optBoth.AutoSize = True
        Me.optBoth.Location = New System.Drawing.Point(6, 20)
        Me.optBoth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optBoth.Name = "optBoth"
        Me.optBoth.Size = New System.Drawing.Size(131, 17)
        Me.optBoth.TabIndex = 3
        Me.optBoth.Text = "(B) Both Left && Right"
        Me.optBoth.UseVisualStyleBackColor = True
        '
        'grpIntPower
        '
        Me.grpIntPower.Controls.Add(Me.optInternationalCALA4Outlet)
        Me.grpIntPower.Controls.Add(Me.optInternationalCALA2Outlet)
        Me.grpIntPower.Controls.Add(Me.optInt4)
        Me.grpIntPower.Controls.Add(Me.optInt3)
        Me.grpIntPower.Controls.Add(Me.optInt2)
        Me.grpIntPower.Location = New System.Drawing.Point(6, 222)
        Me.grpIntPower.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpIntPower.Name = "grpIntPower"
        Me.grpIntPower.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpIntPower.Size = New System.Drawing.Size(323, 142)
        Me.grpIntPower.TabIndex = 1
        Me.grpIntPower.TabStop = False
        Me.grpIntPower.Text = "Outlet Configuration"
        '
        'optInternationalCALA4Outlet
        '
        Me.optInternationalCALA4Outlet.AutoSize = True
        Me.optInternationalCALA4Outlet.Location = New System.Drawing.Point(6, 118)
        Me.optInternationalCALA4Outlet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalCALA4Outlet.Name = "optInternationalCALA4Outlet"
        Me.optInternationalCALA4Outlet.Size = New System.Drawing.Size(230, 17)
        Me.optInternationalCALA4Outlet.TabIndex = 20
        Me.optInternationalCALA4Outlet.Text = "CALA Power && Communication 4 Outlet "
        Me.optInternationalCALA4Outlet.UseVisualStyleBackColor = True
        '
        'optInternationalCALA2Outlet
        '
        Me.optInternationalCALA2Outlet.AutoSize = True
        Me.optInternationalCALA2Outlet.Location = New System.Drawing.Point(6, 94)
        Me.optInternationalCALA2Outlet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalCALA2Outlet.Name = "optInternationalCALA2Outlet"
        Me.optInternationalCALA2Outlet.Size = New System.Drawing.Size(230, 17)
        Me.optInternationalCALA2Outlet.TabIndex = 19
        Me.optInternationalCALA2Outlet.Text = "CALA Power && Communication 2 Outlet "
        Me.optInternationalCALA2Outlet.UseVisualStyleBackColor = True
        '
        'optInt4
        '
        Me.optInt4.AutoSize = True
        Me.optInt4.Location = New System.Drawing.Point(6, 69)
        Me.optInt4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInt4.Name = "optInt4"
        Me.optInt4.Size = New System.Drawing.Size(187, 17)
        Me.optInt4.TabIndex = 2
        Me.optInt4.Text = "4 Cut out for 4 electrical outlets"
        Me.optInt4.UseVisualStyleBackColor = True
        '
        'optInt3
        '
        Me.optInt3.AutoSize = True
        Me.optInt3.Location = New System.Drawing.Point(6, 44)
        Me.optInt3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInt3.Name = "optInt3"
        Me.optInt3.Size = New System.Drawing.Size(187, 17)
        Me.optInt3.TabIndex = 1
        Me.optInt3.Text = "3 Cut out for 2 electrical outlets"
        Me.optInt3.UseVisualStyleBackColor = True
        '
        'optInt2
        '
        Me.optInt2.AutoSize = True
        Me.optInt2.Location = New System.Drawing.Point(6, 20)
        Me.optInt2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInt2.Name = "optInt2"
        Me.optInt2.Size = New System.Drawing.Size(187, 17)
        Me.optInt2.TabIndex = 0
        Me.optInt2.Text = "2 Cut out for 2 electrical outlets"
        Me.optInt2.UseVisualStyleBackColor = True
        '
        'grpPower
        '
        Me.grpPower.Controls.Add(Me.opt2duplex)
        Me.grpPower.Controls.Add(Me.opt1duplex)
        Me.grpPower.Location = New System.Drawing.Point(6, 220)
        Me.grpPower.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpPower.Name = "grpPower"
        Me.grpPower.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpPower.Size = New System.Drawing.Size(323, 142)
        Me.grpPower.TabIndex = 2
        Me.grpPower.TabStop = False
        Me.grpPower.Text = "Outlet Configuration"
        '
        'opt2duplex
        '
        Me.opt2duplex.AutoSize = True
        Me.opt2duplex.Location = New System.Drawing.Point(6, 46)
        Me.opt2duplex.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.opt2duplex.Name = "opt2duplex"
        Me.opt2duplex.Size = New System.Drawing.Size(161, 17)
        Me.opt2duplex.TabIndex = 1
        Me.opt2duplex.Text = "2 duplex outlets plus VDM"
        Me.opt2duplex.UseVisualStyleBackColor = True
        '
        'opt1duplex
        '
        Me.opt1duplex.AutoSize = True
        Me.opt1duplex.Location = New System.Drawing.Point(6, 20)
        Me.opt1duplex.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.opt1duplex.Name = "opt1duplex"
        Me.opt1duplex.Size = New System.Drawing.Size(156, 17)
        Me.opt1duplex.TabIndex = 0
        Me.opt1duplex.Text = "1 duplex outlet plus VDM"
        Me.opt1duplex.UseVisualStyleBackColor = True
        '
        'bntCancel
        '
        Me.bntCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bntCancel.Location = New System.Drawing.Point(176, 372)
        Me.bntCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bntCancel.Name = "bntCancel"
        Me.bntCancel.Size = New System.Drawing.Size(64, 30)
        Me.bntCancel.TabIndex = 3
        Me.bntCancel.Text = "Cancel"
        Me.bntCancel.UseVisualStyleBackColor = True
        '
        'bntOK
        '
        Me.bntOK.Location = New System.Drawing.Point(265, 372)
        Me.bntOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bntOK.Name = "bntOK"
        Me.bntOK.Size = New System.Drawing.Size(64, 30)
        Me.bntOK.TabIndex = 4
        Me.bntOK.Text = "Ok"
        Me.bntOK.UseVisualStyleBackColor = True
        '
        'grpVertOritation
        '
        Me.grpVertOritation.Controls.Add(Me.optFlush)
        Me.grpVertOritation.Controls.Add(Me.optBottom)
        Me.grpVertOritation.Controls.Add(Me.optTop)
        Me.grpVertOritation.Location = New System.Drawing.Point(6, 149)
        Me.grpVertOritation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpVertOritation.Name = "grpVertOritation"
        Me.grpVertOritation.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpVertOritation.Size = New System.Drawing.Size(323, 58)
        Me.grpVertOritation.TabIndex = 5
        Me.grpVertOritation.TabStop = False
        Me.grpVertOritation.Text = "Vertical Orientation"
        '
        'optFlush
        '
        Me.optFlush.AutoSize = True
        Me.optFlush.Location = New System.Drawing.Point(159, 20)
        Me.optFlush.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optFlush.Name = "optFlush"
        Me.optFlush.Size = New System.Drawing.Size(53, 17)
        Me.optFlush.TabIndex = 2
        Me.optFlush.Text = "Flush"
        Me.optFlush.UseVisualStyleBackColor = True
        '
        'optBottom
        '
        Me.optBottom.AutoSize = True
        Me.optBottom.Location = New System.Drawing.Point(74, 20)
        Me.optBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optBottom.Name = "optBottom"
        Me.optBottom.Size = New System.Drawing.Size(63, 17)
        Me.optBottom.TabIndex = 1
        Me.optBottom.Text = "Bottom"
        Me.optBottom.UseVisualStyleBackColor = True
        '
        'optTop
        '
        Me.optTop.AutoSize = True
        Me.optTop.Location = New System.Drawing.Point(6, 20)
        Me.optTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optTop.Name = "optTop"
        Me.optTop.Size = New System.Drawing.Size(43, 17)
        Me.optTop.TabIndex = 0
        Me.optTop.Text = "Top"
        Me.optTop.UseVisualStyleBackColor = True
        '
        'grpHOritationFD
        '
        Me.grpHOritationFD.Controls.Add(Me.optRightCentLeft_FD)
        Me.grpHOritationFD.Controls.Add(Me.optleftCentRight_FD)
        Me.grpHOritationFD.Controls.Add(Me.optRightCenter_FD)
        Me.grpHOritationFD.Controls.Add(Me.optBothLeftRight_FD)
        Me.grpHOritationFD.Controls.Add(Me.optRight_FD)
        Me.grpHOritationFD.Controls.Add(Me.optLeft_FD)
        Me.grpHOritationFD.Controls.Add(Me.optLeftCent_FD)
        Me.grpHOritationFD.Location = New System.Drawing.Point(6, 6)
        Me.grpHOritationFD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpHOritationFD.Name = "grpHOritationFD"
        Me.grpHOritationFD.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpHOritationFD.Size = New System.Drawing.Size(282, 123)
        Me.grpHOritationFD.TabIndex = 6
        Me.grpHOritationFD.TabStop = False
        Me.grpHOritationFD.Text = "Horizontal Orientation"
        '
        'optRightCentLeft_FD
        '
        Me.optRightCentLeft_FD.AutoSize = True
        Me.optRightCentLeft_FD.Location = New System.Drawing.Point(146, 71)
        Me.optRightCentLeft_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optRightCentLeft_FD.Name = "optRightCentLeft_FD"
        Me.optRightCentLeft_FD.Size = New System.Drawing.Size(137, 17)
        Me.optRightCentLeft_FD.TabIndex = 6
        Me.optRightCentLeft_FD.Text = "Right Centered && Left"
        Me.optRightCentLeft_FD.UseVisualStyleBackColor = True
        '
        'optleftCentRight_FD
        '
        Me.optleftCentRight_FD.AutoSize = True
        Me.optleftCentRight_FD.Location = New System.Drawing.Point(146, 46)
        Me.optleftCentRight_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optleftCentRight_FD.Name = "optleftCentRight_FD"
        Me.optleftCentRight_FD.Size = New System.Drawing.Size(137, 17)
        Me.optleftCentRight_FD.TabIndex = 5
        Me.optleftCentRight_FD.Text = "Left Centered && Right"
        Me.optleftCentRight_FD.UseVisualStyleBackColor = True
        '
        'optRightCenter_FD
        '
        Me.optRightCenter_FD.AutoSize = True
        Me.optRightCenter_FD.Location = New System.Drawing.Point(6, 71)
        Me.optRightCenter_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optRightCenter_FD.Name = "optRightCenter_FD"
        Me.optRightCenter_FD.Size = New System.Drawing.Size(103, 17)
        Me.optRightCenter_FD.TabIndex = 4
        Me.optRightCenter_FD.Text = "Right Centered"
        Me.optRightCenter_FD.UseVisualStyleBackColor = True
        '
        'optBothLeftRight_FD
        '
        Me.optBothLeftRight_FD.AutoSize = True
        Me.optBothLeftRight_FD.Location = New System.Drawing.Point(146, 20)
        Me.optBothLeftRight_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optBothLeftRight_FD.Name = "optBothLeftRight_FD"
        Me.optBothLeftRight_FD.Size = New System.Drawing.Size(115, 17)
        Me.optBothLeftRight_FD.TabIndex = 3
        Me.optBothLeftRight_FD.Text = "Both Left && Right"
        Me.optBothLeftRight_FD.UseVisualStyleBackColor = True
        '
        'optRight_FD
        '
        Me.optRight_FD.AutoSize = True
        Me.optRight_FD.Location = New System.Drawing.Point(73, 20)
        Me.optRight_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optRight_FD.Name = "optRight_FD"
        Me.optRight_FD.Size = New System.Drawing.Size(53, 17)
        Me.optRight_FD.TabIndex = 2
        Me.optRight_FD.Text = "Right"
        Me.optRight_FD.UseVisualStyleBackColor = True
        '
        'optLeft_FD
        '
        Me.optLeft_FD.AutoSize = True
        Me.optLeft_FD.Location = New System.Drawing.Point(6, 20)
        Me.optLeft_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optLeft_FD.Name = "optLeft_FD"
        Me.optLeft_FD.Size = New System.Drawing.Size(44, 17)
        Me.optLeft_FD.TabIndex = 1
        Me.optLeft_FD.Text = "Left"
        Me.optLeft_FD.UseVisualStyleBackColor = True
        '
        'optLeftCent_FD
        '
        Me.optLeftCent_FD.AutoSize = True
        Me.optLeftCent_FD.Location = New System.Drawing.Point(6, 46)
        Me.optLeftCent_FD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optLeftCent_FD.Name = "optLeftCent_FD"
        Me.optLeftCent_FD.Size = New System.Drawing.Size(94, 17)
        Me.optLeftCent_FD.TabIndex = 0
        Me.optLeftCent_FD.Text = "Left Centered"
        Me.optLeftCent_FD.UseVisualStyleBackColor = True
        '
        'frmPowerOptions
        '
        Me.AcceptButton = Me.bntOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bntCancel
        Me.ClientSize = New System.Drawing.Size(338, 411)
        Me.Controls.Add(Me.bntOK)
        Me.Controls.Add(Me.bntCancel)
        Me.Controls.Add(Me.grpHOritation)
        Me.Controls.Add(Me.grpHOritationFD)
        Me.Controls.Add(Me.grpVertOritation)
        Me.Controls.Add(Me.grpPower)
        Me.Controls.Add(Me.grpIntPower)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPowerOptions"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Power/Communication Options"
        Me.TopMost = True
        Me.grpHOritation.ResumeLayout(False)
        Me.grpHOritation.PerformLayout()
        Me.grpIntPower.ResumeLayout(False)
        Me.grpIntPower.PerformLayout()
        Me.grpPower.ResumeLayout(False)
        Me.grpPower.PerformLayout()
        Me.grpVertOritation.ResumeLayout(False)
        Me.grpVertOritation.PerformLayout()
        Me.grpHOritationFD.ResumeLayout(False)
        Me.grpHOritationFD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpHOritation As System.Windows.Forms.GroupBox
    Friend WithEvents optRight As System.Windows.Forms.RadioButton
    Friend WithEvents optLeft As System.Windows.Forms.RadioButton
    Friend WithEvents optCentered As System.Windows.Forms.RadioButton
    Friend WithEvents grpIntPower As System.Windows.Forms.GroupBox
    Friend WithEvents optInt4 As System.Windows.Forms.RadioButton
    Friend WithEvents optInt3 As System.Windows.Forms.RadioButton
    Friend WithEvents optInt2 As System.Windows.Forms.RadioButton
    Friend WithEvents grpPower As System.Windows.Forms.GroupBox
    Friend WithEvents opt2duplex As System.Windows.Forms.RadioButton
    Friend WithEvents opt1duplex As System.Windows.Forms.RadioButton
    Friend WithEvents bntCancel As System.Windows.Forms.Button
    Friend WithEvents bntOK As System.Windows.Forms.Button
    Friend WithEvents grpVertOritation As System.Windows.Forms.GroupBox
    Friend WithEvents optFlush As System.Windows.Forms.RadioButton
    Friend WithEvents optBottom As System.Windows.Forms.RadioButton
    Friend WithEvents optTop As System.Windows.Forms.RadioButton
    Friend WithEvents optBoth As System.Windows.Forms.RadioButton
    Friend WithEvents grpHOritationFD As System.Windows.Forms.GroupBox
    Friend WithEvents optRightCentLeft_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optleftCentRight_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optRightCenter_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optBothLeftRight_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optRight_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optLeft_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optLeftCent_FD As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalCALA4Outlet As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalCALA2Outlet As System.Windows.Forms.RadioButton
    Friend WithEvents optCenteredR As System.Windows.Forms.RadioButton
    Friend WithEvents optCenteredL As System.Windows.Forms.RadioButton
    Friend WithEvents optCenteredLR As System.Windows.Forms.RadioButton
End Class
