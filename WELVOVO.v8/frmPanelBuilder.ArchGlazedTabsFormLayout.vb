Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports WELVOVO.v8.DataImporter
Imports System.Runtime.InteropServices
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

    ''' <summary>
    ''' Tab_Page8 and Tab_Page6 share one rectangle at (406, 78), 314 by 501, and carry Tags "8" and
    ''' "6". Changing the bounds of only one puts them out of line.
    ''' </summary>
    Public WithEvents Tab_Page8 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' First page of Tab_Page8, index 0, titled "KEGS". All six pages of Tab_Page8 share one grid.
    ''' The 15, 24 and 30 inch boxes sit at x 10 and y 66, 162 and 293, each 115 wide. Their heights
    ''' are 45, 72 and 90, three pixels per inch, so a 24 inch piece is 24 × 3 = 72 high.
    ''' </summary>
    Public WithEvents TabPage20 As System.Windows.Forms.TabPage
    Public WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' A picture box's Tag is not the height in its name. The 15, 24 and 30 inch pieces hold "3",
    ''' "6" and "8", so code that reads Tag gets 3, not 15.
    ''' </summary>
    Public WithEvents Ex_ArchGlazed15 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Caption for the 15 inch box: the box ends at y 66 + 45 = 111, and this label sits at y 116,
    ''' five pixels below it.
    ''' </summary>
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' Loads its image through resources.GetObject from the form's own resource file, while the 15
    ''' and 24 inch boxes on this page use My.Resources images, so replacing the shared Glazed_Dot
    ''' images leaves this box unchanged.
    ''' </summary>
    Public WithEvents Ex_ArchGlazed30 As System.Windows.Forms.PictureBox
    Public WithEvents Ex_ArchGlazed24 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Index 1, "KEGW"; its boxes use the Glazed_Louvered images, the same ones TabPage36 shows.
    ''' </summary>
    Public WithEvents TabPage23 As System.Windows.Forms.TabPage
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Ex_ArchGlazedSymmetric30 As System.Windows.Forms.PictureBox
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Ex_ArchGlazedSymmetric24 As System.Windows.Forms.PictureBox
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Ex_ArchGlazedSymmetric15 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Index 2, "KEGCW"; unlike TabPage20 and TabPage23 it sets no Padding, and it shares the
    ''' Glazed_Square images with TabPage37.
    ''' </summary>
    Public WithEvents TabPage27 As System.Windows.Forms.TabPage
    Public WithEvents Ex_ArchGlazedCorridor15 As System.Windows.Forms.PictureBox
    Public WithEvents Label96 As System.Windows.Forms.Label
    ''' <summary>
    ''' Title label without AutoSize: a fixed 218 by 41 box with TopCenter alignment lets the long
    ''' text wrap over two lines, as Label47 and Label142 do too.
    ''' </summary>
    Public WithEvents Label95 As System.Windows.Forms.Label
    Public WithEvents Label98 As System.Windows.Forms.Label
    Public WithEvents Label99 As System.Windows.Forms.Label
    Public WithEvents Ex_ArchGlazedCorridor24 As System.Windows.Forms.PictureBox
    Public WithEvents Ex_ArchGlazedCorridor30 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Index 3, "KEGDS"; shows the same Glazed_Dot images as TabPage20's 15 and 24 inch boxes and
    ''' keeps the same 3, 6 and 8 Tags.
    ''' </summary>
    Public WithEvents TabPage35 As System.Windows.Forms.TabPage
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label75 As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Ex_DoubleArchGlazed24 As System.Windows.Forms.PictureBox
    Public WithEvents Ex_DoubleArchGlazed15 As System.Windows.Forms.PictureBox
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Ex_DoubleArchGlazed30 As System.Windows.Forms.PictureBox
    Public WithEvents TabPage36 As System.Windows.Forms.TabPage
    Public WithEvents Ex_DoubleArchGlazedSymmetric15 As System.Windows.Forms.PictureBox
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike their siblings, this box and Ex_DoubleArchGlazedSymmetric24 use AutoSize, so the Size
    ''' set here gives way to the size of the image.
    ''' </summary>
    Public WithEvents Ex_DoubleArchGlazedSymmetric30 As System.Windows.Forms.PictureBox
    Public WithEvents Ex_DoubleArchGlazedSymmetric24 As System.Windows.Forms.PictureBox
    Public WithEvents TabPage37 As System.Windows.Forms.TabPage
    Public WithEvents Label142 As System.Windows.Forms.Label
    Public WithEvents Label141 As System.Windows.Forms.Label
    Public WithEvents Label136 As System.Windows.Forms.Label
    Public WithEvents Ex_ArchDoubleGlazedCorridor15 As System.Windows.Forms.PictureBox
    Public WithEvents Label103 As System.Windows.Forms.Label
    Public WithEvents Ex_ArchDoubleGlazedCorridor30 As System.Windows.Forms.PictureBox
    Public WithEvents Ex_ArchDoubleGlazedCorridor24 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Holds the KPO and KPOB pages; its tab Padding of (34, 3) makes headers wider than
    ''' Tab_Page8's (5, 3), and TabStop is False.
    ''' </summary>
    Public WithEvents Tab_Page6 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A 115 by 27 picture box at (8, 32) with Tag "1".
    ''' </summary>
    Public WithEvents PictureBox59 As PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        '
        'Ex_Metal_Power_Floorflush7
        '
        Me.Ex_Metal_Power_Floorflush7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush7.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush7.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Metal_Power_Floorflush7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush7.Name = "Ex_Metal_Power_Floorflush7"
        Me.Ex_Metal_Power_Floorflush7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Metal_Power_Floorflush7.TabIndex = 98
        Me.Ex_Metal_Power_Floorflush7.TabStop = False
        Me.Ex_Metal_Power_Floorflush7.Tag = "7"
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.BackColor = System.Drawing.Color.Transparent
        Me.Label330.Location = New System.Drawing.Point(50, 78)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(39, 15)
        Me.Label330.TabIndex = 95
        Me.Label330.Text = "20""  H"
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.BackColor = System.Drawing.Color.Transparent
        Me.Label326.Location = New System.Drawing.Point(190, 103)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(39, 15)
        Me.Label326.TabIndex = 99
        Me.Label326.Text = "29""  H"
        '
        'Ex_Metal_Power_Floorflush4
        '
        Me.Ex_Metal_Power_Floorflush4.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush4.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush4.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Metal_Power_Floorflush4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush4.Name = "Ex_Metal_Power_Floorflush4"
        Me.Ex_Metal_Power_Floorflush4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Metal_Power_Floorflush4.TabIndex = 92
        Me.Ex_Metal_Power_Floorflush4.TabStop = False
        Me.Ex_Metal_Power_Floorflush4.Tag = "4"
        '
        'Ex_Metal_Power_Floorflush14
        '
        Me.Ex_Metal_Power_Floorflush14.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush14.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush14.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Metal_Power_Floorflush14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush14.Name = "Ex_Metal_Power_Floorflush14"
        Me.Ex_Metal_Power_Floorflush14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_Metal_Power_Floorflush14.TabIndex = 100
        Me.Ex_Metal_Power_Floorflush14.TabStop = False
        Me.Ex_Metal_Power_Floorflush14.Tag = "14"
        '
        'Ex_Metal_Power_Floorflush11
        '
        Me.Ex_Metal_Power_Floorflush11.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush11.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush11.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush11.Location = New System.Drawing.Point(150, 203)
        Me.Ex_Metal_Power_Floorflush11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush11.Name = "Ex_Metal_Power_Floorflush11"
        Me.Ex_Metal_Power_Floorflush11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Metal_Power_Floorflush11.TabIndex = 94
        Me.Ex_Metal_Power_Floorflush11.TabStop = False
        Me.Ex_Metal_Power_Floorflush11.Tag = "11"
        '
        'Label327
        '
        Me.Label327.AutoSize = True
        Me.Label327.BackColor = System.Drawing.Color.Transparent
        Me.Label327.Location = New System.Drawing.Point(192, 330)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(39, 15)
        Me.Label327.TabIndex = 97
        Me.Label327.Text = "41""  H"
        '
        'Ex_Metal_Power_Floorflush9
        '
        Me.Ex_Metal_Power_Floorflush9.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush9.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush9.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Metal_Power_Floorflush9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush9.Name = "Ex_Metal_Power_Floorflush9"
        Me.Ex_Metal_Power_Floorflush9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Metal_Power_Floorflush9.TabIndex = 93
        Me.Ex_Metal_Power_Floorflush9.TabStop = False
        Me.Ex_Metal_Power_Floorflush9.Tag = "9"
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.BackColor = System.Drawing.Color.Transparent
        Me.Label325.Location = New System.Drawing.Point(339, 167)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(39, 15)
        Me.Label325.TabIndex = 101
        Me.Label325.Text = "50""  H"
        '
        'Label328
        '
        Me.Label328.AutoSize = True
        Me.Label328.BackColor = System.Drawing.Color.Transparent
        Me.Label328.Location = New System.Drawing.Point(52, 330)
        Me.Label328.Name = "Label328"
        Me.Label328.Size = New System.Drawing.Size(39, 15)
        Me.Label328.TabIndex = 96
        Me.Label328.Text = "35""  H"
        '
        'TabPage79
        '
        Me.TabPage79.AutoScroll = True
        Me.TabPage79.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage79.BackColor = System.Drawing.Color.White
        Me.TabPage79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage79.Controls.Add(Me.Ex_Metal_Power_Floorflush_CW7)
        Me.TabPage79.Controls.Add(Me.Label395)
        Me.TabPage79.Controls.Add(Me.Label397)
        Me.TabPage79.Controls.Add(Me.Ex_Metal_Power_Floorflush_CW4)
        Me.TabPage79.Controls.Add(Me.Ex_Metal_Power_Floorflush_CW14)
        Me.TabPage79.Controls.Add(Me.Ex_Metal_Power_Floorflush_CW11)
        Me.TabPage79.Controls.Add(Me.Label399)
        Me.TabPage79.Controls.Add(Me.Ex_Metal_Power_Floorflush_CW9)
        Me.TabPage79.Controls.Add(Me.Label400)
        Me.TabPage79.Controls.Add(Me.Label401)
        Me.TabPage79.Location = New System.Drawing.Point(4, 24)
        Me.TabPage79.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage79.Name = "TabPage79"
        Me.TabPage79.Size = New System.Drawing.Size(306, 414)
        Me.TabPage79.TabIndex = 1
        Me.TabPage79.Text = "Corridor Width - KEMDFC"
        '
        'Ex_Metal_Power_Floorflush_CW7
        '
        Me.Ex_Metal_Power_Floorflush_CW7.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush_CW7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush_CW7.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush_CW7.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush_CW7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Metal_Power_Floorflush_CW7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush_CW7.Name = "Ex_Metal_Power_Floorflush_CW7"
        Me.Ex_Metal_Power_Floorflush_CW7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Metal_Power_Floorflush_CW7.TabIndex = 110
        Me.Ex_Metal_Power_Floorflush_CW7.TabStop = False
        Me.Ex_Metal_Power_Floorflush_CW7.Tag = "7"
        '
        'Label395
        '
        Me.Label395.AutoSize = True
        Me.Label395.BackColor = System.Drawing.Color.Transparent
        Me.Label395.Location = New System.Drawing.Point(50, 78)
        Me.Label395.Name = "Label395"
        Me.Label395.Size = New System.Drawing.Size(39, 15)
        Me.Label395.TabIndex = 107
        Me.Label395.Text = "20""  H"
        '
        'Label397
        '
        Me.Label397.AutoSize = True
        Me.Label397.BackColor = System.Drawing.Color.Transparent
        Me.Label397.Location = New System.Drawing.Point(190, 103)
        Me.Label397.Name = "Label397"
        Me.Label397.Size = New System.Drawing.Size(39, 15)
        Me.Label397.TabIndex = 111
        Me.Label397.Text = "29""  H"
        '
        'Ex_Metal_Power_Floorflush_CW4
        '
        Me.Ex_Metal_Power_Floorflush_CW4.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush_CW4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush_CW4.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush_CW4.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush_CW4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Metal_Power_Floorflush_CW4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush_CW4.Name = "Ex_Metal_Power_Floorflush_CW4"
        Me.Ex_Metal_Power_Floorflush_CW4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Metal_Power_Floorflush_CW4.TabIndex = 104
        Me.Ex_Metal_Power_Floorflush_CW4.TabStop = False
        Me.Ex_Metal_Power_Floorflush_CW4.Tag = "4"
        '
        'Ex_Metal_Power_Floorflush_CW14
        '
        Me.Ex_Metal_Power_Floorflush_CW14.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush_CW14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush_CW14.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush_CW14.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush_CW14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Metal_Power_Floorflush_CW14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush_CW14.Name = "Ex_Metal_Power_Floorflush_CW14"
        Me.Ex_Metal_Power_Floorflush_CW14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_Metal_Power_Floorflush_CW14.TabIndex = 112
        Me.Ex_Metal_Power_Floorflush_CW14.TabStop = False
        Me.Ex_Metal_Power_Floorflush_CW14.Tag = "14"
        '
        'Ex_Metal_Power_Floorflush_CW11
        '
        Me.Ex_Metal_Power_Floorflush_CW11.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush_CW11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush_CW11.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush_CW11.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush_CW11.Location = New System.Drawing.Point(150, 203)
        Me.Ex_Metal_Power_Floorflush_CW11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush_CW11.Name = "Ex_Metal_Power_Floorflush_CW11"
        Me.Ex_Metal_Power_Floorflush_CW11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Metal_Power_Floorflush_CW11.TabIndex = 106
        Me.Ex_Metal_Power_Floorflush_CW11.TabStop = False
        Me.Ex_Metal_Power_Floorflush_CW11.Tag = "11"
        '
        'Label399
        '
        Me.Label399.AutoSize = True
        Me.Label399.BackColor = System.Drawing.Color.Transparent
        Me.Label399.Location = New System.Drawing.Point(190, 332)
        Me.Label399.Name = "Label399"
        Me.Label399.Size = New System.Drawing.Size(39, 15)
        Me.Label399.TabIndex = 109
        Me.Label399.Text = "41""  H"
        '
        'Ex_Metal_Power_Floorflush_CW9
        '
        Me.Ex_Metal_Power_Floorflush_CW9.BackColor = System.Drawing.Color.Silver
        Me.Ex_Metal_Power_Floorflush_CW9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Metal_Power_Floorflush_CW9.Image = CType(resources.GetObject("Ex_Metal_Power_Floorflush_CW9.Image"), System.Drawing.Image)
        Me.Ex_Metal_Power_Floorflush_CW9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Metal_Power_Floorflush_CW9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Metal_Power_Floorflush_CW9.Name = "Ex_Metal_Power_Floorflush_CW9"
        Me.Ex_Metal_Power_Floorflush_CW9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Metal_Power_Floorflush_CW9.TabIndex = 105
        Me.Ex_Metal_Power_Floorflush_CW9.TabStop = False
        Me.Ex_Metal_Power_Floorflush_CW9.Tag = "9"
        '
        'Label400
        '
        Me.Label400.AutoSize = True
        Me.Label400.BackColor = System.Drawing.Color.Transparent
        Me.Label400.Location = New System.Drawing.Point(326, 165)
        Me.Label400.Name = "Label400"
        Me.Label400.Size = New System.Drawing.Size(39, 15)
        Me.Label400.TabIndex = 113
        Me.Label400.Text = "50""  H"
        '
        'Label401
        '
        Me.Label401.AutoSize = True
        Me.Label401.BackColor = System.Drawing.Color.Transparent
        Me.Label401.Location = New System.Drawing.Point(52, 332)
        Me.Label401.Name = "Label401"
        Me.Label401.Size = New System.Drawing.Size(39, 15)
        Me.Label401.TabIndex = 108
        Me.Label401.Text = "35""  H"
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.BackColor = System.Drawing.Color.Transparent
        Me.Label329.Location = New System.Drawing.Point(45, 6)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(230, 15)
        Me.Label329.TabIndex = 91
        Me.Label329.Text = "Metal Power/Comm Element - Floor Flush"
        '
        'Tab_Page8
        '
        Me.Tab_Page8.Controls.Add(Me.TabPage20)
        Me.Tab_Page8.Controls.Add(Me.TabPage23)
        Me.Tab_Page8.Controls.Add(Me.TabPage27)
        Me.Tab_Page8.Controls.Add(Me.TabPage35)
        Me.Tab_Page8.Controls.Add(Me.TabPage36)
        Me.Tab_Page8.Controls.Add(Me.TabPage37)
        Me.Tab_Page8.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page8.Name = "Tab_Page8"
        Me.Tab_Page8.Padding = New System.Drawing.Point(5, 3)
        Me.Tab_Page8.SelectedIndex = 0
        Me.Tab_Page8.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page8.TabIndex = 0
        Me.Tab_Page8.Tag = "8"
        '
        'TabPage20
        '
        Me.TabPage20.BackColor = System.Drawing.Color.White
        Me.TabPage20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage20.Controls.Add(Me.Label30)
        Me.TabPage20.Controls.Add(Me.Ex_ArchGlazed15)
        Me.TabPage20.Controls.Add(Me.Label46)
        Me.TabPage20.Controls.Add(Me.Label42)
        Me.TabPage20.Controls.Add(Me.Label41)
        Me.TabPage20.Controls.Add(Me.Ex_ArchGlazed30)
        Me.TabPage20.Controls.Add(Me.Ex_ArchGlazed24)
        Me.TabPage20.Location = New System.Drawing.Point(4, 24)
        Me.TabPage20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage20.Size = New System.Drawing.Size(306, 473)
        Me.TabPage20.TabIndex = 0
        Me.TabPage20.Text = "KEGS"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(51, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(202, 15)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "Architectural Glazed Elements - KEGS"
        '
        'Ex_ArchGlazed15
        '
        Me.Ex_ArchGlazed15.Image = My.Resources.Resources.Glazed_Dot15
        Me.Ex_ArchGlazed15.Location = New System.Drawing.Point(10, 66)
        Me.Ex_ArchGlazed15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazed15.Name = "Ex_ArchGlazed15"
        Me.Ex_ArchGlazed15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_ArchGlazed15.TabIndex = 54
        Me.Ex_ArchGlazed15.TabStop = False
        Me.Ex_ArchGlazed15.Tag = "3"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(50, 116)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(39, 15)
        Me.Label46.TabIndex = 55
        Me.Label46.Text = "15""  H"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(49, 238)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(39, 15)
        Me.Label42.TabIndex = 57
        Me.Label42.Text = "24""  H"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(46, 390)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(39, 15)
        Me.Label41.TabIndex = 59
        Me.Label41.Text = "30""  H"
        '
        'Ex_ArchGlazed30
        '
        Me.Ex_ArchGlazed30.Image = CType(resources.GetObject("Ex_ArchGlazed30.Image"), System.Drawing.Image)
        Me.Ex_ArchGlazed30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_ArchGlazed30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazed30.Name = "Ex_ArchGlazed30"
        Me.Ex_ArchGlazed30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_ArchGlazed30.TabIndex = 58
        Me.Ex_ArchGlazed30.TabStop = False
        Me.Ex_ArchGlazed30.Tag = "8"
        '
        'Ex_ArchGlazed24
        '
        Me.Ex_ArchGlazed24.Image = My.Resources.Resources.Glazed_Dot24
        Me.Ex_ArchGlazed24.Location = New System.Drawing.Point(10, 162)
        Me.Ex_ArchGlazed24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazed24.Name = "Ex_ArchGlazed24"
        Me.Ex_ArchGlazed24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_ArchGlazed24.TabIndex = 56
        Me.Ex_ArchGlazed24.TabStop = False
        Me.Ex_ArchGlazed24.Tag = "6"
        '
        'TabPage23
        '
        Me.TabPage23.BackColor = System.Drawing.Color.White
        Me.TabPage23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage23.Controls.Add(Me.Label33)
        Me.TabPage23.Controls.Add(Me.Label38)
        Me.TabPage23.Controls.Add(Me.Ex_ArchGlazedSymmetric30)
        Me.TabPage23.Controls.Add(Me.Label39)
        Me.TabPage23.Controls.Add(Me.Ex_ArchGlazedSymmetric24)
        Me.TabPage23.Controls.Add(Me.Label40)
        Me.TabPage23.Controls.Add(Me.Ex_ArchGlazedSymmetric15)
        Me.TabPage23.Location = New System.Drawing.Point(4, 24)
        Me.TabPage23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage23.Size = New System.Drawing.Size(306, 473)
        Me.TabPage23.TabIndex = 1
        Me.TabPage23.Text = "KEGW"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(22, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(267, 15)
        Me.Label33.TabIndex = 67
        Me.Label33.Text = "Symmetric Architectural Glazed Elements - KEGW"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(49, 390)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 15)
        Me.Label38.TabIndex = 65
        Me.Label38.Text = "30""  H"
        '
        'Ex_ArchGlazedSymmetric30
        '
        Me.Ex_ArchGlazedSymmetric30.Image = My.Resources.Resources.Glazed_Louvered30
        Me.Ex_ArchGlazedSymmetric30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_ArchGlazedSymmetric30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazedSymmetric30.Name = "Ex_ArchGlazedSymmetric30"
        Me.Ex_ArchGlazedSymmetric30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_ArchGlazedSymmetric30.TabIndex = 64
        Me.Ex_ArchGlazedSymmetric30.TabStop = False
        Me.Ex_ArchGlazedSymmetric30.Tag = "8"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(48, 240)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(39, 15)
        Me.Label39.TabIndex = 63
        Me.Label39.Text = "24""  H"
        '
        'Ex_ArchGlazedSymmetric24
        '
        Me.Ex_ArchGlazedSymmetric24.Image = My.Resources.Resources.Glazed_Louvered24
        Me.Ex_ArchGlazedSymmetric24.Location = New System.Drawing.Point(10, 162)
        Me.Ex_ArchGlazedSymmetric24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazedSymmetric24.Name = "Ex_ArchGlazedSymmetric24"
        Me.Ex_ArchGlazedSymmetric24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_ArchGlazedSymmetric24.TabIndex = 62
        Me.Ex_ArchGlazedSymmetric24.TabStop = False
        Me.Ex_ArchGlazedSymmetric24.Tag = "6"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(50, 116)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(39, 15)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "15""  H"
        '
        'Ex_ArchGlazedSymmetric15
        '
        Me.Ex_ArchGlazedSymmetric15.Image = My.Resources.Resources.Glazed_Louvered15
        Me.Ex_ArchGlazedSymmetric15.Location = New System.Drawing.Point(10, 66)
        Me.Ex_ArchGlazedSymmetric15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazedSymmetric15.Name = "Ex_ArchGlazedSymmetric15"
        Me.Ex_ArchGlazedSymmetric15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_ArchGlazedSymmetric15.TabIndex = 60
        Me.Ex_ArchGlazedSymmetric15.TabStop = False
        Me.Ex_ArchGlazedSymmetric15.Tag = "3"
        '
        'TabPage27
        '
        Me.TabPage27.BackColor = System.Drawing.Color.White
        Me.TabPage27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage27.Controls.Add(Me.Ex_ArchGlazedCorridor15)
        Me.TabPage27.Controls.Add(Me.Label96)
        Me.TabPage27.Controls.Add(Me.Label95)
        Me.TabPage27.Controls.Add(Me.Label98)
        Me.TabPage27.Controls.Add(Me.Label99)
        Me.TabPage27.Controls.Add(Me.Ex_ArchGlazedCorridor24)
        Me.TabPage27.Controls.Add(Me.Ex_ArchGlazedCorridor30)
        Me.TabPage27.Location = New System.Drawing.Point(4, 24)
        Me.TabPage27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(306, 473)
        Me.TabPage27.TabIndex = 2
        Me.TabPage27.Text = "KEGCW"
        '
        'Ex_ArchGlazedCorridor15
        '
        Me.Ex_ArchGlazedCorridor15.Image = My.Resources.Resources.Glazed_Square15
        Me.Ex_ArchGlazedCorridor15.Location = New System.Drawing.Point(10, 66)
        Me.Ex_ArchGlazedCorridor15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazedCorridor15.Name = "Ex_ArchGlazedCorridor15"
        Me.Ex_ArchGlazedCorridor15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_ArchGlazedCorridor15.TabIndex = 69
        Me.Ex_ArchGlazedCorridor15.TabStop = False
        Me.Ex_ArchGlazedCorridor15.Tag = "3"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(50, 390)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(39, 15)
        Me.Label96.TabIndex = 74
        Me.Label96.Text = "30""  H"
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(52, 9)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(218, 41)
        Me.Label95.TabIndex = 75
        Me.Label95.Text = "Symmetric Architectural Glazed Elements - Corridor Width - KEGCW"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Location = New System.Drawing.Point(50, 240)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(39, 15)
        Me.Label98.TabIndex = 72
        Me.Label98.Text = "24""  H"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Location = New System.Drawing.Point(51, 114)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(39, 15)
        Me.Label99.TabIndex = 70
        Me.Label99.Text = "15""  H"
        '
        'Ex_ArchGlazedCorridor24
        '
        Me.Ex_ArchGlazedCorridor24.Image = My.Resources.Resources.Glazed_Square24
        Me.Ex_ArchGlazedCorridor24.Location = New System.Drawing.Point(10, 162)
        Me.Ex_ArchGlazedCorridor24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazedCorridor24.Name = "Ex_ArchGlazedCorridor24"
        Me.Ex_ArchGlazedCorridor24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_ArchGlazedCorridor24.TabIndex = 71
        Me.Ex_ArchGlazedCorridor24.TabStop = False
        Me.Ex_ArchGlazedCorridor24.Tag = "6"
        '
        'Ex_ArchGlazedCorridor30
        '
        Me.Ex_ArchGlazedCorridor30.Image = My.Resources.Resources.Glazed_Square30
        Me.Ex_ArchGlazedCorridor30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_ArchGlazedCorridor30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchGlazedCorridor30.Name = "Ex_ArchGlazedCorridor30"
        Me.Ex_ArchGlazedCorridor30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_ArchGlazedCorridor30.TabIndex = 73
        Me.Ex_ArchGlazedCorridor30.TabStop = False
        Me.Ex_ArchGlazedCorridor30.Tag = "8"
        '
        'TabPage35
        '
        Me.TabPage35.BackColor = System.Drawing.Color.White
        Me.TabPage35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage35.Controls.Add(Me.Label50)
        Me.TabPage35.Controls.Add(Me.Label75)
        Me.TabPage35.Controls.Add(Me.Label63)
        Me.TabPage35.Controls.Add(Me.Ex_DoubleArchGlazed24)
        Me.TabPage35.Controls.Add(Me.Ex_DoubleArchGlazed15)
        Me.TabPage35.Controls.Add(Me.Label62)
        Me.TabPage35.Controls.Add(Me.Ex_DoubleArchGlazed30)
        Me.TabPage35.Location = New System.Drawing.Point(4, 24)
        Me.TabPage35.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Size = New System.Drawing.Size(306, 473)
        Me.TabPage35.TabIndex = 3
        Me.TabPage35.Text = "KEGDS"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(30, 25)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(251, 15)
        Me.Label50.TabIndex = 81
        Me.Label50.Text = "Double Architectural Glazed Elements - KEGDS"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(48, 115)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(39, 15)
        Me.Label75.TabIndex = 70
        Me.Label75.Text = "15""  H"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(50, 237)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(39, 15)
        Me.Label63.TabIndex = 72
        Me.Label63.Text = "24""  H"
        '
        'Ex_DoubleArchGlazed24
        '
        Me.Ex_DoubleArchGlazed24.Image = My.Resources.Resources.Glazed_Dot24
        Me.Ex_DoubleArchGlazed24.Location = New System.Drawing.Point(10, 162)
        Me.Ex_DoubleArchGlazed24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleArchGlazed24.Name = "Ex_DoubleArchGlazed24"
        Me.Ex_DoubleArchGlazed24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_DoubleArchGlazed24.TabIndex = 71
        Me.Ex_DoubleArchGlazed24.TabStop = False
        Me.Ex_DoubleArchGlazed24.Tag = "6"
        '
        'Ex_DoubleArchGlazed15
        '
        Me.Ex_DoubleArchGlazed15.Image = My.Resources.Resources.Glazed_Dot15
        Me.Ex_DoubleArchGlazed15.Location = New System.Drawing.Point(10, 66)
        Me.Ex_DoubleArchGlazed15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleArchGlazed15.Name = "Ex_DoubleArchGlazed15"
        Me.Ex_DoubleArchGlazed15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_DoubleArchGlazed15.TabIndex = 69
        Me.Ex_DoubleArchGlazed15.TabStop = False
        Me.Ex_DoubleArchGlazed15.Tag = "3"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(48, 387)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(39, 15)
        Me.Label62.TabIndex = 74
        Me.Label62.Text = "30""  H"
        '
        'Ex_DoubleArchGlazed30
        '
        Me.Ex_DoubleArchGlazed30.Image = My.Resources.Resources.Glazed_Dot30
        Me.Ex_DoubleArchGlazed30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_DoubleArchGlazed30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleArchGlazed30.Name = "Ex_DoubleArchGlazed30"
        Me.Ex_DoubleArchGlazed30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_DoubleArchGlazed30.TabIndex = 73
        Me.Ex_DoubleArchGlazed30.TabStop = False
        Me.Ex_DoubleArchGlazed30.Tag = "8"
        '
        'TabPage36
        '
        Me.TabPage36.BackColor = System.Drawing.Color.White
        Me.TabPage36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage36.Controls.Add(Me.Ex_DoubleArchGlazedSymmetric15)
        Me.TabPage36.Controls.Add(Me.Label61)
        Me.TabPage36.Controls.Add(Me.Label47)
        Me.TabPage36.Controls.Add(Me.Label52)
        Me.TabPage36.Controls.Add(Me.Label51)
        Me.TabPage36.Controls.Add(Me.Ex_DoubleArchGlazedSymmetric30)
        Me.TabPage36.Controls.Add(Me.Ex_DoubleArchGlazedSymmetric24)
        Me.TabPage36.Location = New System.Drawing.Point(4, 24)
        Me.TabPage36.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage36.Name = "TabPage36"
        Me.TabPage36.Size = New System.Drawing.Size(306, 473)
        Me.TabPage36.TabIndex = 4
        Me.TabPage36.Text = "KEGDW"
        '
        'Ex_DoubleArchGlazedSymmetric15
        '
        Me.Ex_DoubleArchGlazedSymmetric15.Image = My.Resources.Resources.Glazed_Louvered15
        Me.Ex_DoubleArchGlazedSymmetric15.Location = New System.Drawing.Point(10, 66)
        Me.Ex_DoubleArchGlazedSymmetric15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleArchGlazedSymmetric15.Name = "Ex_DoubleArchGlazedSymmetric15"
        Me.Ex_DoubleArchGlazedSymmetric15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_DoubleArchGlazedSymmetric15.TabIndex = 75
        Me.Ex_DoubleArchGlazedSymmetric15.TabStop = False
        Me.Ex_DoubleArchGlazedSymmetric15.Tag = "3"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(47, 118)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(39, 15)
        Me.Label61.TabIndex = 76
        Me.Label61.Text = "15""  H"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(52, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(198, 41)
        Me.Label47.TabIndex = 83
        Me.Label47.Text = "Symmetric Double Architectural Glazed Elements - KEGDW"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(50, 238)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(39, 15)
        Me.Label52.TabIndex = 78
        Me.Label52.Text = "24""  H"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(50, 387)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(39, 15)
        Me.Label51.TabIndex = 80
        Me.Label51.Text = "30""  H"
        '
        'Ex_DoubleArchGlazedSymmetric30
        '
        Me.Ex_DoubleArchGlazedSymmetric30.Image = My.Resources.Resources.Glazed_Louvered30
        Me.Ex_DoubleArchGlazedSymmetric30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_DoubleArchGlazedSymmetric30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleArchGlazedSymmetric30.Name = "Ex_DoubleArchGlazedSymmetric30"
        Me.Ex_DoubleArchGlazedSymmetric30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_DoubleArchGlazedSymmetric30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_DoubleArchGlazedSymmetric30.TabIndex = 79
        Me.Ex_DoubleArchGlazedSymmetric30.TabStop = False
        Me.Ex_DoubleArchGlazedSymmetric30.Tag = "8"
        '
        'Ex_DoubleArchGlazedSymmetric24
        '
        Me.Ex_DoubleArchGlazedSymmetric24.Image = My.Resources.Resources.Glazed_Louvered24
        Me.Ex_DoubleArchGlazedSymmetric24.Location = New System.Drawing.Point(10, 162)
        Me.Ex_DoubleArchGlazedSymmetric24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleArchGlazedSymmetric24.Name = "Ex_DoubleArchGlazedSymmetric24"
        Me.Ex_DoubleArchGlazedSymmetric24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_DoubleArchGlazedSymmetric24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_DoubleArchGlazedSymmetric24.TabIndex = 77
        Me.Ex_DoubleArchGlazedSymmetric24.TabStop = False
        Me.Ex_DoubleArchGlazedSymmetric24.Tag = "6"
        '
        'TabPage37
        '
        Me.TabPage37.BackColor = System.Drawing.Color.White
        Me.TabPage37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage37.Controls.Add(Me.Label142)
        Me.TabPage37.Controls.Add(Me.Label141)
        Me.TabPage37.Controls.Add(Me.Label136)
        Me.TabPage37.Controls.Add(Me.Ex_ArchDoubleGlazedCorridor15)
        Me.TabPage37.Controls.Add(Me.Label103)
        Me.TabPage37.Controls.Add(Me.Ex_ArchDoubleGlazedCorridor30)
        Me.TabPage37.Controls.Add(Me.Ex_ArchDoubleGlazedCorridor24)
        Me.TabPage37.Location = New System.Drawing.Point(4, 24)
        Me.TabPage37.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage37.Name = "TabPage37"
        Me.TabPage37.Size = New System.Drawing.Size(306, 473)
        Me.TabPage37.TabIndex = 5
        Me.TabPage37.Text = "KEGDCW"
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Location = New System.Drawing.Point(6, 9)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(292, 38)
        Me.Label142.TabIndex = 91
        Me.Label142.Text = "Symmetric Double Architectural Glazed Elements - Corridor Width - KEGDCW"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        Me.Label141.Location = New System.Drawing.Point(50, 116)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(39, 15)
        Me.Label141.TabIndex = 85
        Me.Label141.Text = "15""  H"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Location = New System.Drawing.Point(51, 240)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(39, 15)
        Me.Label136.TabIndex = 87
        Me.Label136.Text = "24""  H"
        '
        'Ex_ArchDoubleGlazedCorridor15
        '
        Me.Ex_ArchDoubleGlazedCorridor15.Image = My.Resources.Resources.Glazed_Square15
        Me.Ex_ArchDoubleGlazedCorridor15.Location = New System.Drawing.Point(10, 66)
        Me.Ex_ArchDoubleGlazedCorridor15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchDoubleGlazedCorridor15.Name = "Ex_ArchDoubleGlazedCorridor15"
        Me.Ex_ArchDoubleGlazedCorridor15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_ArchDoubleGlazedCorridor15.TabIndex = 84
        Me.Ex_ArchDoubleGlazedCorridor15.TabStop = False
        Me.Ex_ArchDoubleGlazedCorridor15.Tag = "3"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Location = New System.Drawing.Point(48, 386)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(39, 15)
        Me.Label103.TabIndex = 89
        Me.Label103.Text = "30""  H"
        '
        'Ex_ArchDoubleGlazedCorridor30
        '
        Me.Ex_ArchDoubleGlazedCorridor30.Image = My.Resources.Resources.Glazed_Square30
        Me.Ex_ArchDoubleGlazedCorridor30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_ArchDoubleGlazedCorridor30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchDoubleGlazedCorridor30.Name = "Ex_ArchDoubleGlazedCorridor30"
        Me.Ex_ArchDoubleGlazedCorridor30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_ArchDoubleGlazedCorridor30.TabIndex = 88
        Me.Ex_ArchDoubleGlazedCorridor30.TabStop = False
        Me.Ex_ArchDoubleGlazedCorridor30.Tag = "8"
        '
        'Ex_ArchDoubleGlazedCorridor24
        '
        Me.Ex_ArchDoubleGlazedCorridor24.Image = My.Resources.Resources.Glazed_Square24
        Me.Ex_ArchDoubleGlazedCorridor24.Location = New System.Drawing.Point(10, 162)
        Me.Ex_ArchDoubleGlazedCorridor24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_ArchDoubleGlazedCorridor24.Name = "Ex_ArchDoubleGlazedCorridor24"
        Me.Ex_ArchDoubleGlazedCorridor24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_ArchDoubleGlazedCorridor24.TabIndex = 86
        Me.Ex_ArchDoubleGlazedCorridor24.TabStop = False
        Me.Ex_ArchDoubleGlazedCorridor24.Tag = "6"
        '
        'Tab_Page6
        '
        Me.Tab_Page6.Controls.Add(Me.KPO)
        Me.Tab_Page6.Controls.Add(Me.KPOB)
        Me.Tab_Page6.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page6.Name = "Tab_Page6"
        Me.Tab_Page6.Padding = New System.Drawing.Point(34, 3)
        Me.Tab_Page6.SelectedIndex = 0
        Me.Tab_Page6.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page6.TabIndex = 70
        Me.Tab_Page6.TabStop = False
        Me.Tab_Page6.Tag = "6"
        '
        'PictureBox59
        '
        Me.PictureBox59.BackColor = System.Drawing.Color.Silver
        Me.PictureBox59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox59.Image = CType(resources.GetObject("PictureBox59.Image"), System.Drawing.Image)
        Me.PictureBox59.Location = New System.Drawing.Point(8, 32)
        Me.PictureBox59.Name = "PictureBox59"
        Me.PictureBox59.Size = New System.Drawing.Size(115, 27)
        Me.PictureBox59.TabIndex = 144
        Me.PictureBox59.TabStop = False
        Me.PictureBox59.Tag = "1"
        '
        'frmPanelBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(954, 678)
        Me.Controls.Add(Me.MnuToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.pnlGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(968, 711)
        Me.Name = "frmPanelBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Leverage "
        Me.TopMost = True
        CType(Me.Ex_laminate_CW10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Acoustic_FloorFlush29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Acoustic_FloorFlush41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Acoustic_FloorFlush35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Acoustic_FloorFlush20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Acoustic_FloorFlushCW29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Page3.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        Me.TabControl26.ResumeLayout(False)
        Me.TabPage102.ResumeLayout(False)
        Me.TabPage102.PerformLayout()
        CType(Me.Ex_Whiteboard24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage103.ResumeLayout(False)
        Me.TabPage103.PerformLayout()
        CType(Me.Ex_Whiteboard_c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard_c5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard_c2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard_c10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard_c3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Whiteboard_c8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl27.ResumeLayout(False)
        Me.TabPage104.ResumeLayout(False)
        Me.TabPage104.PerformLayout()
        CType(Me.Ex_WhiteboardNO24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage105.ResumeLayout(False)
        Me.TabPage105.PerformLayout()
        CType(Me.Ex_WhiteboardNO_C6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO_C10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO_C8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_WhiteboardNO_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Accessory3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Accessory2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Accessory0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Internationai_Power9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Internationai_Power21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ex_Internationai_Power30, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
