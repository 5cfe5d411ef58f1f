<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TDIPAD
    Inherits DragButtonLib.v8.PBDragButton

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCALAPower = New System.Windows.Forms.PictureBox()
        Me.picCALAPower2 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCALAPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCALAPower2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picOption
        '
        Me.picOption.Location = New System.Drawing.Point(91, 25)
        Me.picOption.Size = New System.Drawing.Size(11, 11)
        Me.picOption.Visible = False
        '
        'lnLeft
        '
        Me.lnLeft.Size = New System.Drawing.Size(1, 65)
        '
        'lnTop
        '
        Me.lnTop.Size = New System.Drawing.Size(114, 1)
        '
        'lnRight
        '
        Me.lnRight.Location = New System.Drawing.Point(115, 0)
        Me.lnRight.Margin = New System.Windows.Forms.Padding(3)
        Me.lnRight.Size = New System.Drawing.Size(1, 66)
        '
        'lnBottom
        '
        Me.lnBottom.Location = New System.Drawing.Point(0, 65)
        Me.lnBottom.Margin = New System.Windows.Forms.Padding(3, 0, 43, 0)
        Me.lnBottom.Size = New System.Drawing.Size(115, 1)
        '
        'ToolTip
        '
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'picCALAPower
        '
        Me.picCALAPower.BackColor = System.Drawing.Color.Transparent
        Me.picCALAPower.Image = My.Resources.CALA2CutOut
        Me.picCALAPower.Location = New System.Drawing.Point(5, 5)
        Me.picCALAPower.Name = "picCALAPower"
        Me.picCALAPower.Size = New System.Drawing.Size(16, 10)
        Me.picCALAPower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCALAPower.TabIndex = 20
        Me.picCALAPower.TabStop = False
        Me.picCALAPower.Visible = False
        '
        'picCALAPower2
        '
        Me.picCALAPower2.BackColor = System.Drawing.Color.Transparent
        Me.picCALAPower2.Image = My.Resources.CALA2CutOut
        Me.picCALAPower2.Location = New System.Drawing.Point(83, 3)
        Me.picCALAPower2.Name = "picCALAPower2"
        Me.picCALAPower2.Size = New System.Drawing.Size(16, 10)
        Me.picCALAPower2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCALAPower2.TabIndex = 21
        Me.picCALAPower2.TabStop = False
        Me.picCALAPower2.Visible = False
        '
        'TDIPAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Caption = "TDI"
        Me.Controls.Add(Me.picCALAPower2)
        Me.Controls.Add(Me.picCALAPower)
        Me.Name = "TDIPAD"
        Me.Size = New System.Drawing.Size(116, 66)
        Me.Controls.SetChildIndex(Me.lnRight, 0)
        Me.Controls.SetChildIndex(Me.lnBottom, 0)
        Me.Controls.SetChildIndex(Me.lnLeft, 0)
        Me.Controls.SetChildIndex(Me.lnTop, 0)
        Me.Controls.SetChildIndex(Me.picOption, 0)
        Me.Controls.SetChildIndex(Me.picCALAPower, 0)
        Me.Controls.SetChildIndex(Me.picCALAPower2, 0)
        CType(Me.picOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCALAPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCALAPower2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents picCALAPower As System.Windows.Forms.PictureBox
    Friend WithEvents picCALAPower2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
