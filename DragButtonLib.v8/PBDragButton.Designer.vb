<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PBDragButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        lnBottom = New Label()
        lnRight = New Label()
        lnLeft = New Label()
        lnTop = New Label()
        picOption = New PictureBox()
        CType(picOption, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lnBottom
        ' 
        lnBottom.BackColor = Color.Black
        lnBottom.Dock = DockStyle.Bottom
        lnBottom.Location = New Point(0, 38)
        lnBottom.Margin = New Padding(4, 0, 4, 0)
        lnBottom.Name = "lnBottom"
        lnBottom.Size = New Size(200, 1)
        lnBottom.TabIndex = 9
        ' 
        ' lnRight
        ' 
        lnRight.BackColor = Color.Black
        lnRight.Dock = DockStyle.Right
        lnRight.Location = New Point(200, 0)
        lnRight.Margin = New Padding(4, 0, 4, 0)
        lnRight.Name = "lnRight"
        lnRight.Size = New Size(1, 39)
        lnRight.TabIndex = 8
        ' 
        ' lnLeft
        ' 
        lnLeft.BackColor = Color.White
        lnLeft.Dock = DockStyle.Left
        lnLeft.Location = New Point(0, 0)
        lnLeft.Margin = New Padding(4, 0, 4, 0)
        lnLeft.Name = "lnLeft"
        lnLeft.Size = New Size(1, 38)
        lnLeft.TabIndex = 10
        ' 
        ' lnTop
        ' 
        lnTop.BackColor = Color.White
        lnTop.Dock = DockStyle.Top
        lnTop.Location = New Point(1, 0)
        lnTop.Margin = New Padding(4, 0, 4, 0)
        lnTop.Name = "lnTop"
        lnTop.Size = New Size(199, 1)
        lnTop.TabIndex = 11
        ' 
        ' picOption
        ' 
        picOption.Anchor = AnchorStyles.Right
        picOption.BackColor = Color.Transparent
        picOption.Location = New Point(167, 11)
        picOption.Margin = New Padding(4, 4, 4, 4)
        picOption.Name = "picOption"
        picOption.Size = New Size(19, 17)
        picOption.SizeMode = PictureBoxSizeMode.StretchImage
        picOption.TabIndex = 18
        picOption.TabStop = False
        ' 
        ' PBDragButton
        ' 
        AutoScaleDimensions = New SizeF(120F, 120F)
        AutoScaleMode = AutoScaleMode.Dpi
        BackgroundImageLayout = ImageLayout.Stretch
        Controls.Add(picOption)
        Controls.Add(lnTop)
        Controls.Add(lnLeft)
        Controls.Add(lnBottom)
        Controls.Add(lnRight)
        Margin = New Padding(4, 4, 4, 4)
        Name = "PBDragButton"
        Size = New Size(201, 39)
        CType(picOption, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Public WithEvents picOption As PictureBox
    Public WithEvents lnLeft As Label
    Public WithEvents lnTop As Label
    Public WithEvents lnRight As Label
    Public WithEvents lnBottom As Label
End Class
