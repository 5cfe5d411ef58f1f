Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart15()
        Me.Standard.Controls.Add(Me.PanelOptions1)
        Me.Standard.Controls.Add(Me.Ex_Standard4)
        Me.Standard.Controls.Add(Me.Label108)
        Me.Standard.Controls.Add(Me.Label268)
        Me.Standard.Controls.Add(Me._lblComm_3)
        Me.Standard.Controls.Add(Me.Ex_Standard3)
        Me.Standard.Controls.Add(Me._lblComm_18)
        Me.Standard.Controls.Add(Me.Ex_Standard0)
        Me.Standard.Controls.Add(Me._lblComm_17)
        Me.Standard.Controls.Add(Me.Ex_Standard1)
        Me.Standard.Controls.Add(Me._lblComm_20)
        Me.Standard.Controls.Add(Me.Ex_Standard2)
        Me.Standard.Location = New System.Drawing.Point(4, 24)
        Me.Standard.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Standard.Name = "Standard"
        Me.Standard.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Standard.Size = New System.Drawing.Size(306, 473)
        Me.Standard.TabIndex = 0
        Me.Standard.Text = "Standard"
        '
        'PanelOptions1
        '
        Me.PanelOptions1.Location = New System.Drawing.Point(284, 2)
        Me.PanelOptions1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelOptions1.Name = "PanelOptions1"
        Me.PanelOptions1.Size = New System.Drawing.Size(17, 16)
        Me.PanelOptions1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelOptions1.TabIndex = 56
        Me.PanelOptions1.TabStop = False
        Me.PanelOptions1.Tag = "1"
        '
        'Ex_Standard4
        '
        Me.Ex_Standard4.Location = New System.Drawing.Point(54, 162)
        Me.Ex_Standard4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Standard4.Name = "Ex_Standard4"
        Me.Ex_Standard4.Size = New System.Drawing.Size(56, 40)
        Me.Ex_Standard4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Standard4.TabIndex = 83
        Me.Ex_Standard4.TabStop = False
        Me.Ex_Standard4.Tag = "4"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(89, 25)
        Me.Label108.Name = "Label108"
        Me.Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label108.Size = New System.Drawing.Size(122, 14)
        Me.Label108.TabIndex = 81
        Me.Label108.Text = "Standard Panels (KP_T)"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.BackColor = System.Drawing.Color.Transparent
        Me.Label268.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label268.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label268.Location = New System.Drawing.Point(65, 206)
        Me.Label268.Name = "Label268"
        Me.Label268.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label268.Size = New System.Drawing.Size(36, 14)
        Me.Label268.TabIndex = 82
        Me.Label268.Text = "30""  H"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblComm_3
        '
        Me._lblComm_3.AutoSize = True
        Me._lblComm_3.BackColor = System.Drawing.Color.Transparent
        Me._lblComm_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComm_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblComm_3.Location = New System.Drawing.Point(131, 206)
        Me._lblComm_3.Name = "_lblComm_3"
        Me._lblComm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComm_3.Size = New System.Drawing.Size(36, 14)
        Me._lblComm_3.TabIndex = 42
        Me._lblComm_3.Text = "36""  H"
        Me._lblComm_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Standard3
        '
        Me.Ex_Standard3.Location = New System.Drawing.Point(186, 274)
        Me.Ex_Standard3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Standard3.Name = "Ex_Standard3"
        Me.Ex_Standard3.Size = New System.Drawing.Size(56, 103)
        Me.Ex_Standard3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Standard3.TabIndex = 62
        Me.Ex_Standard3.TabStop = False
        Me.Ex_Standard3.Tag = "3"
        '
        '_lblComm_18
        '
        Me._lblComm_18.AutoSize = True
        Me._lblComm_18.BackColor = System.Drawing.Color.Transparent
        Me._lblComm_18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComm_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblComm_18.Location = New System.Drawing.Point(133, 380)
        Me._lblComm_18.Name = "_lblComm_18"
        Me._lblComm_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComm_18.Size = New System.Drawing.Size(36, 14)
        Me._lblComm_18.TabIndex = 44
        Me._lblComm_18.Text = "51""  H"
        Me._lblComm_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Standard0
        '
        Me.Ex_Standard0.Location = New System.Drawing.Point(121, 147)
        Me.Ex_Standard0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Standard0.Name = "Ex_Standard0"
        Me.Ex_Standard0.Size = New System.Drawing.Size(56, 55)
        Me.Ex_Standard0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Standard0.TabIndex = 59
        Me.Ex_Standard0.TabStop = False
        Me.Ex_Standard0.Tag = "0"
        '
        '_lblComm_17
        '
        Me._lblComm_17.AutoSize = True
        Me._lblComm_17.BackColor = System.Drawing.Color.Transparent
        Me._lblComm_17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComm_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblComm_17.Location = New System.Drawing.Point(198, 206)
        Me._lblComm_17.Name = "_lblComm_17"
        Me._lblComm_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComm_17.Size = New System.Drawing.Size(36, 14)
        Me._lblComm_17.TabIndex = 45
        Me._lblComm_17.Text = "42""  H"
        Me._lblComm_17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Standard1
        '
        Me.Ex_Standard1.Location = New System.Drawing.Point(186, 132)
        Me.Ex_Standard1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Standard1.Name = "Ex_Standard1"
        Me.Ex_Standard1.Size = New System.Drawing.Size(56, 70)
        Me.Ex_Standard1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Standard1.TabIndex = 58
        Me.Ex_Standard1.TabStop = False
        Me.Ex_Standard1.Tag = "1"
        '
        '_lblComm_20
        '
        Me._lblComm_20.AutoSize = True
        Me._lblComm_20.BackColor = System.Drawing.Color.Transparent
        Me._lblComm_20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComm_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblComm_20.Location = New System.Drawing.Point(201, 380)
        Me._lblComm_20.Name = "_lblComm_20"
        Me._lblComm_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComm_20.Size = New System.Drawing.Size(33, 14)
        Me._lblComm_20.TabIndex = 46
        Me._lblComm_20.Text = "66"" H"
        Me._lblComm_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Standard2
        '
        Me.Ex_Standard2.Location = New System.Drawing.Point(121, 297)
        Me.Ex_Standard2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Standard2.Name = "Ex_Standard2"
        Me.Ex_Standard2.Size = New System.Drawing.Size(56, 80)
        Me.Ex_Standard2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Standard2.TabIndex = 57
        Me.Ex_Standard2.TabStop = False
        Me.Ex_Standard2.Tag = "2"
        '
        'Semi_Segmented
        '
        Me.Semi_Segmented.BackColor = System.Drawing.Color.White
        Me.Semi_Segmented.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Semi_Segmented.Controls.Add(Me.Paneloptions3)
        Me.Semi_Segmented.Controls.Add(Me.Label106)
        Me.Semi_Segmented.Controls.Add(Me.Label101)
        Me.Semi_Segmented.Controls.Add(Me.Ex_Semi_Segmented3)
        Me.Semi_Segmented.Location = New System.Drawing.Point(4, 24)
        Me.Semi_Segmented.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Semi_Segmented.Name = "Semi_Segmented"
        Me.Semi_Segmented.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Semi_Segmented.Size = New System.Drawing.Size(306, 473)
        Me.Semi_Segmented.TabIndex = 1
        Me.Semi_Segmented.Text = "Semi-Segmented"
        '
        'Paneloptions3
        '
        Me.Paneloptions3.Location = New System.Drawing.Point(284, 2)
        Me.Paneloptions3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Paneloptions3.Name = "Paneloptions3"
        Me.Paneloptions3.Size = New System.Drawing.Size(17, 16)
        Me.Paneloptions3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Paneloptions3.TabIndex = 79
        Me.Paneloptions3.TabStop = False
        Me.Paneloptions3.Tag = "3"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(65, 25)
        Me.Label106.Name = "Label106"
        Me.Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label106.Size = New System.Drawing.Size(160, 14)
        Me.Label106.TabIndex = 80
        Me.Label106.Text = "Semi-Segmented Panels (KP_S)"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(133, 260)
        Me.Label101.Name = "Label101"
        Me.Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label101.Size = New System.Drawing.Size(36, 14)
        Me.Label101.TabIndex = 67
        Me.Label101.Text = "66""  H"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Semi_Segmented3
        '
        Me.Ex_Semi_Segmented3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_Semi_Segmented3.Location = New System.Drawing.Point(121, 153)
        Me.Ex_Semi_Segmented3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Semi_Segmented3.Name = "Ex_Semi_Segmented3"
        Me.Ex_Semi_Segmented3.Size = New System.Drawing.Size(56, 103)
        Me.Ex_Semi_Segmented3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Semi_Segmented3.TabIndex = 76
        Me.Ex_Semi_Segmented3.TabStop = False
        Me.Ex_Semi_Segmented3.Tag = "3"
        '
        'Segmented
        '
        Me.Segmented.BackColor = System.Drawing.Color.White
        Me.Segmented.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Segmented.Controls.Add(Me.Paneloptions0)
        Me.Segmented.Controls.Add(Me.Ex_Segmented4)
        Me.Segmented.Controls.Add(Me.Ex_Segmented0)
        Me.Segmented.Controls.Add(Me.Label252)
        Me.Segmented.Controls.Add(Me.Label97)
        Me.Segmented.Controls.Add(Me.Label107)
        Me.Segmented.Controls.Add(Me.Label102)
        Me.Segmented.Controls.Add(Me.Label105)
        Me.Segmented.Controls.Add(Me.Ex_Segmented2)
        Me.Segmented.Controls.Add(Me.Label104)
        Me.Segmented.Controls.Add(Me.Ex_Segmented3)
        Me.Segmented.Controls.Add(Me.Ex_Segmented1)
        Me.Segmented.Location = New System.Drawing.Point(4, 24)
        Me.Segmented.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Segmented.Name = "Segmented"
        Me.Segmented.Size = New System.Drawing.Size(306, 473)
        Me.Segmented.TabIndex = 2
        Me.Segmented.Text = "Segmented"
        '
        'Paneloptions0
        '
        Me.Paneloptions0.Location = New System.Drawing.Point(284, 2)
        Me.Paneloptions0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Paneloptions0.Name = "Paneloptions0"
        Me.Paneloptions0.Size = New System.Drawing.Size(17, 16)
        Me.Paneloptions0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Paneloptions0.TabIndex = 89
        Me.Paneloptions0.TabStop = False
        Me.Paneloptions0.Tag = "0"
        '
        'Ex_Segmented4
        '
        Me.Ex_Segmented4.Location = New System.Drawing.Point(54, 162)
        Me.Ex_Segmented4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Segmented4.Name = "Ex_Segmented4"
        Me.Ex_Segmented4.Size = New System.Drawing.Size(56, 40)
        Me.Ex_Segmented4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Segmented4.TabIndex = 92
        Me.Ex_Segmented4.TabStop = False
        Me.Ex_Segmented4.Tag = "4"
        '
        'Ex_Segmented0
        '
        Me.Ex_Segmented0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_Segmented0.Location = New System.Drawing.Point(121, 147)
        Me.Ex_Segmented0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Segmented0.Name = "Ex_Segmented0"
        Me.Ex_Segmented0.Size = New System.Drawing.Size(56, 55)
        Me.Ex_Segmented0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Segmented0.TabIndex = 85
        Me.Ex_Segmented0.TabStop = False
        Me.Ex_Segmented0.Tag = "0"
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.BackColor = System.Drawing.Color.Transparent
        Me.Label252.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label252.Location = New System.Drawing.Point(66, 206)
        Me.Label252.Name = "Label252"
        Me.Label252.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label252.Size = New System.Drawing.Size(36, 14)
        Me.Label252.TabIndex = 91
        Me.Label252.Text = "30""  H"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(80, 25)
        Me.Label97.Name = "Label97"
        Me.Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label97.Size = New System.Drawing.Size(133, 14)
        Me.Label97.TabIndex = 90
        Me.Label97.Text = "Segmented Panels (KP_C)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(132, 206)
        Me.Label107.Name = "Label107"
        Me.Label107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label107.Size = New System.Drawing.Size(36, 14)
        Me.Label107.TabIndex = 81
        Me.Label107.Text = "36""  H"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(198, 381)
        Me.Label102.Name = "Label102"
        Me.Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label102.Size = New System.Drawing.Size(33, 14)
        Me.Label102.TabIndex = 88
        Me.Label102.Text = "66"" H"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(130, 381)
        Me.Label105.Name = "Label105"
        Me.Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label105.Size = New System.Drawing.Size(36, 14)
        Me.Label105.TabIndex = 82
        Me.Label105.Text = "51""  H"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Segmented2
        '
        Me.Ex_Segmented2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_Segmented2.Location = New System.Drawing.Point(121, 297)
        Me.Ex_Segmented2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Segmented2.Name = "Ex_Segmented2"
        Me.Ex_Segmented2.Size = New System.Drawing.Size(56, 80)
        Me.Ex_Segmented2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Segmented2.TabIndex = 87
        Me.Ex_Segmented2.TabStop = False
        Me.Ex_Segmented2.Tag = "2"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label104.Location = New System.Drawing.Point(199, 206)
        Me.Label104.Name = "Label104"
        Me.Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label104.Size = New System.Drawing.Size(36, 14)
        Me.Label104.TabIndex = 83
        Me.Label104.Text = "42""  H"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_Segmented3
        '
        Me.Ex_Segmented3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_Segmented3.Location = New System.Drawing.Point(186, 274)
        Me.Ex_Segmented3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Segmented3.Name = "Ex_Segmented3"
        Me.Ex_Segmented3.Size = New System.Drawing.Size(56, 103)
        Me.Ex_Segmented3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Segmented3.TabIndex = 86
        Me.Ex_Segmented3.TabStop = False
        Me.Ex_Segmented3.Tag = "3"
        '
        'Ex_Segmented1
        '
        Me.Ex_Segmented1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_Segmented1.Location = New System.Drawing.Point(186, 132)
        Me.Ex_Segmented1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Segmented1.Name = "Ex_Segmented1"
        Me.Ex_Segmented1.Size = New System.Drawing.Size(56, 70)
        Me.Ex_Segmented1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_Segmented1.TabIndex = 84
        Me.Ex_Segmented1.TabStop = False
        Me.Ex_Segmented1.Tag = "1"
        '
        'Segmented_Rail
        '
        Me.Segmented_Rail.BackColor = System.Drawing.Color.White
        Me.Segmented_Rail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Segmented_Rail.Controls.Add(Me.Paneloptions4)
        Me.Segmented_Rail.Controls.Add(Me.Ex_SegmentedRail2)
        Me.Segmented_Rail.Controls.Add(Me.Label182)
        Me.Segmented_Rail.Controls.Add(Me.Label181)
        Me.Segmented_Rail.Controls.Add(Me.Label191)
        Me.Segmented_Rail.Controls.Add(Me.Ex_SegmentedRail3)
        Me.Segmented_Rail.Controls.Add(Me.Label190)
        Me.Segmented_Rail.Controls.Add(Me.Ex_SegmentedRail0)
        Me.Segmented_Rail.Controls.Add(Me.Label189)
        Me.Segmented_Rail.Controls.Add(Me.Ex_SegmentedRail1)
        Me.Segmented_Rail.Location = New System.Drawing.Point(4, 24)
        Me.Segmented_Rail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Segmented_Rail.Name = "Segmented_Rail"
        Me.Segmented_Rail.Size = New System.Drawing.Size(306, 473)
        Me.Segmented_Rail.TabIndex = 3
        Me.Segmented_Rail.Text = "Segmented Rail"
        '
        'Paneloptions4
        '
        Me.Paneloptions4.Location = New System.Drawing.Point(284, 2)
        Me.Paneloptions4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Paneloptions4.Name = "Paneloptions4"
        Me.Paneloptions4.Size = New System.Drawing.Size(17, 16)
        Me.Paneloptions4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Paneloptions4.TabIndex = 119
        Me.Paneloptions4.TabStop = False
        Me.Paneloptions4.Tag = "4"
        '
        'Ex_SegmentedRail2
        '
        Me.Ex_SegmentedRail2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_SegmentedRail2.Location = New System.Drawing.Point(154, 187)
        Me.Ex_SegmentedRail2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_SegmentedRail2.Name = "Ex_SegmentedRail2"
        Me.Ex_SegmentedRail2.Size = New System.Drawing.Size(56, 80)
        Me.Ex_SegmentedRail2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_SegmentedRail2.TabIndex = 116
        Me.Ex_SegmentedRail2.TabStop = False
        Me.Ex_SegmentedRail2.Tag = "2"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.BackColor = System.Drawing.Color.Transparent
        Me.Label182.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label182.Location = New System.Drawing.Point(234, 271)
        Me.Label182.Name = "Label182"
        Me.Label182.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label182.Size = New System.Drawing.Size(33, 14)
        Me.Label182.TabIndex = 117
        Me.Label182.Text = "66"" H"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.BackColor = System.Drawing.Color.Transparent
        Me.Label181.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label181.Location = New System.Drawing.Point(58, 25)
        Me.Label181.Name = "Label181"
        Me.Label181.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label181.Size = New System.Drawing.Size(175, 14)
        Me.Label181.TabIndex = 118
        Me.Label181.Text = "Segmented - 30""Rail Panels (KP_L)"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.BackColor = System.Drawing.Color.Transparent
        Me.Label191.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label191.Location = New System.Drawing.Point(37, 271)
        Me.Label191.Name = "Label191"
        Me.Label191.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label191.Size = New System.Drawing.Size(36, 14)
        Me.Label191.TabIndex = 110
        Me.Label191.Text = "36""  H"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_SegmentedRail3
        '
        Me.Ex_SegmentedRail3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_SegmentedRail3.Location = New System.Drawing.Point(218, 164)
        Me.Ex_SegmentedRail3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_SegmentedRail3.Name = "Ex_SegmentedRail3"
        Me.Ex_SegmentedRail3.Size = New System.Drawing.Size(56, 103)
        Me.Ex_SegmentedRail3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_SegmentedRail3.TabIndex = 115
        Me.Ex_SegmentedRail3.TabStop = False
        Me.Ex_SegmentedRail3.Tag = "3"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.Color.Transparent
        Me.Label190.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label190.Location = New System.Drawing.Point(167, 271)
        Me.Label190.Name = "Label190"
        Me.Label190.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label190.Size = New System.Drawing.Size(36, 14)
        Me.Label190.TabIndex = 111
        Me.Label190.Text = "51""  H"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_SegmentedRail0
        '
        Me.Ex_SegmentedRail0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_SegmentedRail0.Location = New System.Drawing.Point(23, 212)
        Me.Ex_SegmentedRail0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_SegmentedRail0.Name = "Ex_SegmentedRail0"
        Me.Ex_SegmentedRail0.Size = New System.Drawing.Size(56, 55)
        Me.Ex_SegmentedRail0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_SegmentedRail0.TabIndex = 114
        Me.Ex_SegmentedRail0.TabStop = False
        Me.Ex_SegmentedRail0.Tag = "0"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.BackColor = System.Drawing.Color.Transparent
        Me.Label189.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label189.Location = New System.Drawing.Point(102, 271)
        Me.Label189.Name = "Label189"
        Me.Label189.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label189.Size = New System.Drawing.Size(36, 14)
        Me.Label189.TabIndex = 112
        Me.Label189.Text = "42""  H"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ex_SegmentedRail1
        '
        Me.Ex_SegmentedRail1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_SegmentedRail1.Location = New System.Drawing.Point(89, 197)
        Me.Ex_SegmentedRail1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_SegmentedRail1.Name = "Ex_SegmentedRail1"
        Me.Ex_SegmentedRail1.Size = New System.Drawing.Size(56, 70)
        Me.Ex_SegmentedRail1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_SegmentedRail1.TabIndex = 113
        Me.Ex_SegmentedRail1.TabStop = False
        Me.Ex_SegmentedRail1.Tag = "1"
        '
        'Tab_Page16
        '
        Me.Tab_Page16.Controls.Add(Me.TabPage40)
        Me.Tab_Page16.Controls.Add(Me.TabPage46)
        Me.Tab_Page16.Controls.Add(Me.TabPage47)
        Me.Tab_Page16.Controls.Add(Me.TabPage48)
        Me.Tab_Page16.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page16.Name = "Tab_Page16"
        Me.Tab_Page16.Padding = New System.Drawing.Point(20, 3)
        Me.Tab_Page16.SelectedIndex = 0
        Me.Tab_Page16.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page16.TabIndex = 86
        Me.Tab_Page16.TabStop = False
        Me.Tab_Page16.Tag = "16"
        '
        'TabPage40
        '
        Me.TabPage40.BackColor = System.Drawing.Color.White
        Me.TabPage40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage40.Controls.Add(Me.TabControl10)
        Me.TabPage40.Controls.Add(Me.Label283)
        Me.TabPage40.Location = New System.Drawing.Point(4, 24)
        Me.TabPage40.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage40.Name = "TabPage40"
        Me.TabPage40.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage40.Size = New System.Drawing.Size(306, 473)
        Me.TabPage40.TabIndex = 0
        Me.TabPage40.Text = "KEM"
        Me.TabPage40.ToolTipText = "Acoustic Element"
        '
        'TabControl10
        '
        Me.TabControl10.Controls.Add(Me.TabPage75)
        Me.TabControl10.Controls.Add(Me.TabPage76)
        Me.TabControl10.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl10.Name = "TabControl10"
        Me.TabControl10.Padding = New System.Drawing.Point(16, 3)
        Me.TabControl10.SelectedIndex = 0
        Me.TabControl10.Size = New System.Drawing.Size(314, 442)
        Me.TabControl10.TabIndex = 225
        Me.TabControl10.TabStop = False
        Me.TabControl10.Tag = "0"
        '
        'TabPage75
        '
        Me.TabPage75.AutoScroll = True
        Me.TabPage75.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage75.BackColor = System.Drawing.Color.White
        Me.TabPage75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage75.Controls.Add(Me.Label280)
        Me.TabPage75.Controls.Add(Me.ex_Metal6)
        Me.TabPage75.Controls.Add(Me.ex_Metal5)
        Me.TabPage75.Controls.Add(Me.ex_Metal0)
        Me.TabPage75.Controls.Add(Me.Label281)
        Me.TabPage75.Controls.Add(Me.Label289)
        Me.TabPage75.Controls.Add(Me.ex_Metal2)
        Me.TabPage75.Controls.Add(Me.ex_Metal3)
        Me.TabPage75.Controls.Add(Me.Label282)
        Me.TabPage75.Controls.Add(Me.Label288)
        Me.TabPage75.Controls.Add(Me.ex_Metal1)
        Me.TabPage75.Controls.Add(Me.Label287)
        Me.TabPage75.Controls.Add(Me.ex_Metal8)
        Me.TabPage75.Controls.Add(Me.Label284)
        Me.TabPage75.Controls.Add(Me.Label286)
        Me.TabPage75.Controls.Add(Me.ex_Metal12)
        Me.TabPage75.Controls.Add(Me.ex_Metal10)
        Me.TabPage75.Controls.Add(Me.Label285)
        Me.TabPage75.Location = New System.Drawing.Point(4, 24)
        Me.TabPage75.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage75.Name = "TabPage75"
        Me.TabPage75.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage75.Size = New System.Drawing.Size(306, 414)
        Me.TabPage75.TabIndex = 0
        Me.TabPage75.Text = "Standard Width - KEMS"
        Me.TabPage75.UseVisualStyleBackColor = True
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.BackColor = System.Drawing.Color.Transparent
        Me.Label280.Location = New System.Drawing.Point(190, 78)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(39, 15)
        Me.Label280.TabIndex = 69
        Me.Label280.Text = "21""  H"
        '
        'ex_Metal6
        '
        Me.ex_Metal6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal6.Location = New System.Drawing.Point(150, 119)
        Me.ex_Metal6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal6.Name = "ex_Metal6"
        Me.ex_Metal6.Size = New System.Drawing.Size(115, 72)
        Me.ex_Metal6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal6.TabIndex = 55
        Me.ex_Metal6.TabStop = False
        Me.ex_Metal6.Tag = "6"
        '
        'ex_Metal5
        '
        Me.ex_Metal5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal5.Location = New System.Drawing.Point(150, 11)
        Me.ex_Metal5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal5.Name = "ex_Metal5"
        Me.ex_Metal5.Size = New System.Drawing.Size(115, 63)
        Me.ex_Metal5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal5.TabIndex = 68
        Me.ex_Metal5.TabStop = False
        Me.ex_Metal5.Tag = "5"
        '
        'ex_Metal0
        '
        Me.ex_Metal0.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal0.Location = New System.Drawing.Point(10, 11)
        Me.ex_Metal0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal0.Name = "ex_Metal0"
        Me.ex_Metal0.Size = New System.Drawing.Size(115, 18)
        Me.ex_Metal0.TabIndex = 51
        Me.ex_Metal0.TabStop = False
        Me.ex_Metal0.Tag = "0"
        '
        'Label281
        '
        Me.Label281.AutoSize = True
        Me.Label281.BackColor = System.Drawing.Color.Transparent
        Me.Label281.Location = New System.Drawing.Point(50, 227)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(39, 15)
        Me.Label281.TabIndex = 67
        Me.Label281.Text = "12""  H"
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.BackColor = System.Drawing.Color.Transparent
        Me.Label289.Location = New System.Drawing.Point(52, 33)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(36, 15)
        Me.Label289.TabIndex = 52
        Me.Label289.Text = "6""  H "
        '
        'ex_Metal2
        '
        Me.ex_Metal2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal2.Location = New System.Drawing.Point(10, 187)
        Me.ex_Metal2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal2.Name = "ex_Metal2"
        Me.ex_Metal2.Size = New System.Drawing.Size(115, 36)
        Me.ex_Metal2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal2.TabIndex = 66
        Me.ex_Metal2.TabStop = False
        Me.ex_Metal2.Tag = "2"
        '
        'ex_Metal3
        '
        Me.ex_Metal3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal3.Location = New System.Drawing.Point(10, 294)
        Me.ex_Metal3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal3.Name = "ex_Metal3"
        Me.ex_Metal3.Size = New System.Drawing.Size(115, 45)
        Me.ex_Metal3.TabIndex = 53
        Me.ex_Metal3.TabStop = False
        Me.ex_Metal3.Tag = "3"
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.BackColor = System.Drawing.Color.Transparent
        Me.Label282.Location = New System.Drawing.Point(52, 126)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(36, 15)
        Me.Label282.TabIndex = 65
        Me.Label282.Text = "9""  H "
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.BackColor = System.Drawing.Color.Transparent
        Me.Label288.Location = New System.Drawing.Point(52, 343)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(39, 15)
        Me.Label288.TabIndex = 54
        Me.Label288.Text = "15""  H"
        '
        'ex_Metal1
        '
        Me.ex_Metal1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal1.Location = New System.Drawing.Point(10, 94)
        Me.ex_Metal1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal1.Name = "ex_Metal1"
        Me.ex_Metal1.Size = New System.Drawing.Size(115, 28)
        Me.ex_Metal1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal1.TabIndex = 64
        Me.ex_Metal1.TabStop = False
        Me.ex_Metal1.Tag = "1"
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.BackColor = System.Drawing.Color.Transparent
        Me.Label287.Location = New System.Drawing.Point(189, 196)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(39, 15)
        Me.Label287.TabIndex = 56
        Me.Label287.Text = "24""  H"
        '
        'ex_Metal8
        '
        Me.ex_Metal8.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal8.Location = New System.Drawing.Point(150, 249)
        Me.ex_Metal8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal8.Name = "ex_Metal8"
        Me.ex_Metal8.Size = New System.Drawing.Size(115, 90)
        Me.ex_Metal8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal8.TabIndex = 57
        Me.ex_Metal8.TabStop = False
        Me.ex_Metal8.Tag = "8"
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.BackColor = System.Drawing.Color.Transparent
        Me.Label284.Location = New System.Drawing.Point(332, 123)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(39, 15)
        Me.Label284.TabIndex = 62
        Me.Label284.Text = "36""  H"
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.BackColor = System.Drawing.Color.Transparent
        Me.Label286.Location = New System.Drawing.Point(190, 343)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(39, 15)
        Me.Label286.TabIndex = 58
        Me.Label286.Text = "30""  H"
        '
        'ex_Metal12
        '
        Me.ex_Metal12.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal12.Location = New System.Drawing.Point(289, 204)
        Me.ex_Metal12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal12.Name = "ex_Metal12"
        Me.ex_Metal12.Size = New System.Drawing.Size(115, 135)
        Me.ex_Metal12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal12.TabIndex = 61
        Me.ex_Metal12.TabStop = False
        Me.ex_Metal12.Tag = "12"
        '
        'ex_Metal10
        '
        Me.ex_Metal10.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal10.Location = New System.Drawing.Point(289, 11)
        Me.ex_Metal10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal10.Name = "ex_Metal10"
        Me.ex_Metal10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Metal10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal10.TabIndex = 59
        Me.ex_Metal10.TabStop = False
        Me.ex_Metal10.Tag = "10"
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.BackColor = System.Drawing.Color.Transparent
        Me.Label285.Location = New System.Drawing.Point(330, 343)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(39, 15)
        Me.Label285.TabIndex = 60
        Me.Label285.Text = "45""  H"
        '
        'TabPage76
        '
        Me.TabPage76.AutoScroll = True
        Me.TabPage76.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage76.BackColor = System.Drawing.Color.White
        Me.TabPage76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage76.Controls.Add(Me.Label299)
        Me.TabPage76.Controls.Add(Me.Label290)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW12)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW0)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW2)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW3)
        Me.TabPage76.Controls.Add(Me.Label291)
        Me.TabPage76.Controls.Add(Me.Label298)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW6)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW1)
        Me.TabPage76.Controls.Add(Me.Label297)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW8)
        Me.TabPage76.Controls.Add(Me.Label292)
        Me.TabPage76.Controls.Add(Me.Label296)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW10)
        Me.TabPage76.Controls.Add(Me.ex_Metal_CW5)
        Me.TabPage76.Controls.Add(Me.Label295)
        Me.TabPage76.Controls.Add(Me.Label294)
        Me.TabPage76.Location = New System.Drawing.Point(4, 24)
        Me.TabPage76.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage76.Name = "TabPage76"
        Me.TabPage76.Size = New System.Drawing.Size(306, 414)
        Me.TabPage76.TabIndex = 1
        Me.TabPage76.Text = "Corridor Width - KEMC"
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.BackColor = System.Drawing.Color.Transparent
        Me.Label299.Location = New System.Drawing.Point(53, 33)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(36, 15)
        Me.Label299.TabIndex = 76
        Me.Label299.Text = "6""  H "
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.BackColor = System.Drawing.Color.Transparent
        Me.Label290.Location = New System.Drawing.Point(50, 236)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(39, 15)
        Me.Label290.TabIndex = 75
        Me.Label290.Text = "12""  H"
        '
        'ex_Metal_CW12
        '
        Me.ex_Metal_CW12.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW12.Location = New System.Drawing.Point(289, 204)
        Me.ex_Metal_CW12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW12.Name = "ex_Metal_CW12"
        Me.ex_Metal_CW12.Size = New System.Drawing.Size(115, 135)
        Me.ex_Metal_CW12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_CW12.TabIndex = 62
        Me.ex_Metal_CW12.TabStop = False
    End Sub
#End Region
End Class
