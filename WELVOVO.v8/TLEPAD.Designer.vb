Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TLEPAD
    Inherits DragButtonLib.v8.PBDragButton

    'Designer Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Designer Form
    Private components As IContainer

    'NOTE: The following procedure is required by the Designer Form
    'It can be modified using the Designer Form.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TLEPAD))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPowerComm = New System.Windows.Forms.PictureBox
        Me.picIntComm = New System.Windows.Forms.PictureBox
        Me.picIntPower = New System.Windows.Forms.PictureBox
        CType(Me.picOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPowerComm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIntComm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIntPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picOption
        '
        Me.picOption.Image = My.Resources.Complete
        Me.picOption.Location = New System.Drawing.Point(100, 16)
        Me.picOption.Size = New System.Drawing.Size(11, 11)
        Me.picOption.Visible = False
        '
        'lnLeft
        '
        Me.lnLeft.Size = New System.Drawing.Size(1, 44)
        '
        'lnTop
        '
        Me.lnTop.Size = New System.Drawing.Size(113, 1)
        '
        'lnRight
        '
        Me.lnRight.Location = New System.Drawing.Point(114, 0)
        Me.lnRight.Size = New System.Drawing.Size(1, 45)
        '
        'lnBottom
        '
        Me.lnBottom.Location = New System.Drawing.Point(0, 44)
        Me.lnBottom.Size = New System.Drawing.Size(114, 1)
        '
        'ToolTip
        '
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'picPowerComm
        '
        Me.picPowerComm.BackColor = System.Drawing.Color.Transparent
        Me.picPowerComm.Image = My.Resources.CALA4CutOut
        Me.picPowerComm.Location = New System.Drawing.Point(41, 16)
        Me.picPowerComm.Name = "picPowerComm"
        Me.picPowerComm.Size = New System.Drawing.Size(32, 10)
        Me.picPowerComm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPowerComm.TabIndex = 19
        Me.picPowerComm.TabStop = False
        Me.picPowerComm.Visible = False
        '
        'picIntComm
        '
        Me.picIntComm.BackColor = System.Drawing.Color.Transparent
        Me.picIntComm.Image = CType(resources.GetObject("picIntComm.Image"), System.Drawing.Image)
        Me.picIntComm.Location = New System.Drawing.Point(24, 30)
        Me.picIntComm.Name = "picIntComm"
        Me.picIntComm.Size = New System.Drawing.Size(17, 10)
        Me.picIntComm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIntComm.TabIndex = 20
        Me.picIntComm.TabStop = False
        Me.picIntComm.Visible = False
        '
        'picIntPower
        '
        Me.picIntPower.BackColor = System.Drawing.Color.Transparent
        Me.picIntPower.Image = CType(resources.GetObject("picIntPower.Image"), System.Drawing.Image)
        Me.picIntPower.Location = New System.Drawing.Point(49, 30)
        Me.picIntPower.Name = "picIntPower"
        Me.picIntPower.Size = New System.Drawing.Size(41, 10)
        Me.picIntPower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIntPower.TabIndex = 21
        Me.picIntPower.TabStop = False
        Me.picIntPower.Visible = False
        '
        'TLEPAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.picIntPower)
        Me.Controls.Add(Me.picIntComm)
        Me.Controls.Add(Me.picPowerComm)
        Me.Name = "TLEPAD"
        Me.Picture = CType(resources.GetObject("$this.Picture"), System.Drawing.Image)
        Me.Size = New System.Drawing.Size(115, 45)
        Me.Controls.SetChildIndex(Me.lnRight, 0)
        Me.Controls.SetChildIndex(Me.lnBottom, 0)
        Me.Controls.SetChildIndex(Me.lnLeft, 0)
        Me.Controls.SetChildIndex(Me.lnTop, 0)
        Me.Controls.SetChildIndex(Me.picOption, 0)
        Me.Controls.SetChildIndex(Me.picPowerComm, 0)
        Me.Controls.SetChildIndex(Me.picIntComm, 0)
        Me.Controls.SetChildIndex(Me.picIntPower, 0)
        CType(Me.picOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPowerComm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIntComm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIntPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents picPowerComm As PictureBox
    Friend WithEvents picIntComm As PictureBox
    Friend WithEvents picIntPower As PictureBox
End Class
