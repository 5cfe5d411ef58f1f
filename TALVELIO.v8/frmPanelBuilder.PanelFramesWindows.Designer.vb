Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart15()
        '
        'Ex_WhiteboardL2
        '
        Me.Ex_WhiteboardL2.Name = "Ex_WhiteboardL2"
        Me.Ex_WhiteboardL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_WhiteboardL2.PartNumber = Nothing
        Me.Ex_WhiteboardL2.Picture = My.Resources.Resources.WhiteBoard30
        Me.Ex_WhiteboardL2.Place_Type = TDIPAD.TileTypes.WhiteboardL_UNEMB
        Me.Ex_WhiteboardL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Me.Ex_WhiteboardL2.Placed = False
        Me.Ex_WhiteboardL2.PlacedLeft = 0
        Me.Ex_WhiteboardL2.PlacedLevel = CType(0, Short)
        Me.Ex_WhiteboardL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_WhiteboardL2.PlacedTop = 0
        Me.Ex_WhiteboardL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_WhiteboardL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_WhiteboardL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_WhiteboardL2.Size = New System.Drawing.Size(154, 90)
        Me.Ex_WhiteboardL2.StackOnLevel = CType(0, Short)
        Me.Ex_WhiteboardL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_WhiteboardL2.TabIndex = 177
        Me.Ex_WhiteboardL2.Tag = "30"
        Me.Ex_WhiteboardL2.TileBottom = 0
        Me.Ex_WhiteboardL2.TileHeight = TDIPAD.TileHeights.TH_30
        Me.Ex_WhiteboardL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_WhiteboardL2.VeritcalPosition = 0
        Me.Ex_WhiteboardL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_WhiteboardL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_WhiteboardL1
        '
        Me.Ex_WhiteboardL1.ACADColor = "999"
        Me.Ex_WhiteboardL1.BackColor = System.Drawing.Color.White
        Me.Ex_WhiteboardL1.BackgroundImage = My.Resources.Resources.WhiteBoard24
        Me.Ex_WhiteboardL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_WhiteboardL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WhiteboardL1.ButtonColor = System.Drawing.Color.White
        Me.Ex_WhiteboardL1.Caption = "24'' H"
        Me.Ex_WhiteboardL1.Complete = False
        Me.Ex_WhiteboardL1.Imported = False
        Me.Ex_WhiteboardL1.Index = CType(0, Short)
        Me.Ex_WhiteboardL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_WhiteboardL1.Level = CType(0, Short)
        Me.Ex_WhiteboardL1.Location = New System.Drawing.Point(187, 46)
        Me.Ex_WhiteboardL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_WhiteboardL1.Name = "Ex_WhiteboardL1"
        Me.Ex_WhiteboardL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_WhiteboardL1.PartNumber = Nothing
        Me.Ex_WhiteboardL1.Picture = My.Resources.Resources.WhiteBoard24
        Me.Ex_WhiteboardL1.Place_Type = TDIPAD.TileTypes.WhiteboardL_UNEMB
        Me.Ex_WhiteboardL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Me.Ex_WhiteboardL1.Placed = False
        Me.Ex_WhiteboardL1.PlacedLeft = 0
        Me.Ex_WhiteboardL1.PlacedLevel = CType(0, Short)
        Me.Ex_WhiteboardL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_WhiteboardL1.PlacedTop = 0
        Me.Ex_WhiteboardL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_WhiteboardL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_WhiteboardL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_WhiteboardL1.Size = New System.Drawing.Size(154, 72)
        Me.Ex_WhiteboardL1.StackOnLevel = CType(0, Short)
        Me.Ex_WhiteboardL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_WhiteboardL1.TabIndex = 176
        Me.Ex_WhiteboardL1.Tag = "24"
        Me.Ex_WhiteboardL1.TileBottom = 0
        Me.Ex_WhiteboardL1.TileHeight = TDIPAD.TileHeights.TH_24
        Me.Ex_WhiteboardL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_WhiteboardL1.VeritcalPosition = 0
        Me.Ex_WhiteboardL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_WhiteboardL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_WhiteboardL0
        '
        Me.Ex_WhiteboardL0.ACADColor = "999"
        Me.Ex_WhiteboardL0.BackColor = System.Drawing.Color.White
        Me.Ex_WhiteboardL0.BackgroundImage = My.Resources.Resources.WhiteBoard22
        Me.Ex_WhiteboardL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_WhiteboardL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WhiteboardL0.ButtonColor = System.Drawing.Color.White
        Me.Ex_WhiteboardL0.Caption = "22'' H"
        Me.Ex_WhiteboardL0.Complete = False
        Me.Ex_WhiteboardL0.Imported = False
        Me.Ex_WhiteboardL0.Index = CType(0, Short)
        Me.Ex_WhiteboardL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_WhiteboardL0.Level = CType(0, Short)
        Me.Ex_WhiteboardL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_WhiteboardL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_WhiteboardL0.Name = "Ex_WhiteboardL0"
        Me.Ex_WhiteboardL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_WhiteboardL0.PartNumber = Nothing
        Me.Ex_WhiteboardL0.Picture = My.Resources.Resources.WhiteBoard22
        Me.Ex_WhiteboardL0.Place_Type = TDIPAD.TileTypes.WhiteboardL_UNEMB
        Me.Ex_WhiteboardL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Me.Ex_WhiteboardL0.Placed = False
        Me.Ex_WhiteboardL0.PlacedLeft = 0
        Me.Ex_WhiteboardL0.PlacedLevel = CType(0, Short)
        Me.Ex_WhiteboardL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_WhiteboardL0.PlacedTop = 0
        Me.Ex_WhiteboardL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_WhiteboardL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_WhiteboardL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_WhiteboardL0.Size = New System.Drawing.Size(154, 66)
        Me.Ex_WhiteboardL0.StackOnLevel = CType(0, Short)
        Me.Ex_WhiteboardL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_WhiteboardL0.TabIndex = 175
        Me.Ex_WhiteboardL0.Tag = "22"
        Me.Ex_WhiteboardL0.TileBottom = 0
        Me.Ex_WhiteboardL0.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_WhiteboardL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_WhiteboardL0.VeritcalPosition = 0
        Me.Ex_WhiteboardL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_WhiteboardL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page15
        '
        Me.Tab_Page15.Controls.Add(Me.tbUAFFR)
        Me.Tab_Page15.Controls.Add(Me.tbUAFER)
        Me.Tab_Page15.Controls.Add(Me.tbUAFCR)
        Me.Tab_Page15.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page15.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page15.Name = "Tab_Page15"
        Me.Tab_Page15.Padding = New System.Drawing.Point(31, 3)
        Me.Tab_Page15.SelectedIndex = 0
        Me.Tab_Page15.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page15.TabIndex = 227
        Me.Tab_Page15.Tag = "15"
        Me.Tab_Page15.Visible = False
        '
        'tbUAFFR
        '
        Me.tbUAFFR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUAFFR.Controls.Add(Me.Label66)
        Me.tbUAFFR.Controls.Add(Me.Ex_Flush_Panel0)
        Me.tbUAFFR.Controls.Add(Me.Label70)
        Me.tbUAFFR.Location = New System.Drawing.Point(4, 22)
        Me.tbUAFFR.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUAFFR.Name = "tbUAFFR"
        Me.tbUAFFR.Padding = New System.Windows.Forms.Padding(4)
        Me.tbUAFFR.Size = New System.Drawing.Size(389, 464)
        Me.tbUAFFR.TabIndex = 0
        Me.tbUAFFR.Text = "UAFFR"
        Me.tbUAFFR.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(43, 31)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(217, 14)
        Me.Label66.TabIndex = 91
        Me.Label66.Text = "Flush Panel with Accessory Beam (UAFFR)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Flush_Panel0
        '
        Me.Ex_Flush_Panel0.Image = My.Resources.Resources.Flush_29
        Me.Ex_Flush_Panel0.Location = New System.Drawing.Point(149, 175)
        Me.Ex_Flush_Panel0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Flush_Panel0.Name = "Ex_Flush_Panel0"
        Me.Ex_Flush_Panel0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_Flush_Panel0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Flush_Panel0.TabIndex = 75
        Me.Ex_Flush_Panel0.TabStop = False
        Me.Ex_Flush_Panel0.Tag = "0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(167, 259)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(36, 14)
        Me.Label70.TabIndex = 74
        Me.Label70.Text = "29""  H"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbUAFER
        '
        Me.tbUAFER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUAFER.Controls.Add(Me.Label65)
        Me.tbUAFER.Controls.Add(Me.Ex_Elevated_Panel0)
        Me.tbUAFER.Controls.Add(Me.Label43)
        Me.tbUAFER.Location = New System.Drawing.Point(4, 24)
        Me.tbUAFER.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUAFER.Name = "tbUAFER"
        Me.tbUAFER.Padding = New System.Windows.Forms.Padding(4)
        Me.tbUAFER.Size = New System.Drawing.Size(389, 462)
        Me.tbUAFER.TabIndex = 1
        Me.tbUAFER.Text = "UAFER"
        Me.tbUAFER.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(167, 259)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(36, 14)
        Me.Label65.TabIndex = 65
        Me.Label65.Text = "29""  H"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Elevated_Panel0
        '
        Me.Ex_Elevated_Panel0.Image = My.Resources.Resources.elevated_29
        Me.Ex_Elevated_Panel0.Location = New System.Drawing.Point(149, 175)
        Me.Ex_Elevated_Panel0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Elevated_Panel0.Name = "Ex_Elevated_Panel0"
        Me.Ex_Elevated_Panel0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_Elevated_Panel0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Elevated_Panel0.TabIndex = 73
        Me.Ex_Elevated_Panel0.TabStop = False
        Me.Ex_Elevated_Panel0.Tag = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(32, 31)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(232, 14)
        Me.Label43.TabIndex = 92
        Me.Label43.Text = "Elevated Panel with Accessory Beam (UAFER)"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbUAFCR
        '
        Me.tbUAFCR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUAFCR.Controls.Add(Me.Label71)
        Me.tbUAFCR.Controls.Add(Me.Ex_Convertible_Panel0)
        Me.tbUAFCR.Controls.Add(Me.Label127)
        Me.tbUAFCR.Location = New System.Drawing.Point(4, 24)
        Me.tbUAFCR.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUAFCR.Name = "tbUAFCR"
        Me.tbUAFCR.Size = New System.Drawing.Size(389, 462)
        Me.tbUAFCR.TabIndex = 2
        Me.tbUAFCR.Text = "UAFCR"
        Me.tbUAFCR.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(23, 31)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(246, 14)
        Me.Label71.TabIndex = 100
        Me.Label71.Text = "Convertible Panel with Accessory Beam (UAFCR)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Convertible_Panel0
        '
        Me.Ex_Convertible_Panel0.Location = New System.Drawing.Point(149, 175)
        Me.Ex_Convertible_Panel0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Convertible_Panel0.Name = "Ex_Convertible_Panel0"
        Me.Ex_Convertible_Panel0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_Convertible_Panel0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Convertible_Panel0.TabIndex = 93
        Me.Ex_Convertible_Panel0.TabStop = False
        Me.Ex_Convertible_Panel0.Tag = "0"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label127.Location = New System.Drawing.Point(167, 259)
        Me.Label127.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label127.Size = New System.Drawing.Size(36, 14)
        Me.Label127.TabIndex = 92
        Me.Label127.Text = "29""  H"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tab_Page11
        '
        Me.Tab_Page11.Controls.Add(Me.TabPage15)
        Me.Tab_Page11.Controls.Add(Me.TabPage7)
        Me.Tab_Page11.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page11.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page11.Name = "Tab_Page11"
        Me.Tab_Page11.Padding = New System.Drawing.Point(12, 3)
        Me.Tab_Page11.SelectedIndex = 0
        Me.Tab_Page11.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page11.TabIndex = 77
        Me.Tab_Page11.TabStop = False
        Me.Tab_Page11.Tag = "11"
        Me.Tab_Page11.Visible = False
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.White
        Me.TabPage15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage15.Controls.Add(Me.Ex_FlushSglWindow3)
        Me.TabPage15.Controls.Add(Me.Label24)
        Me.TabPage15.Controls.Add(Me.Ex_FlushSglWindow1)
        Me.TabPage15.Controls.Add(Me.Label25)
        Me.TabPage15.Controls.Add(Me.Label28)
        Me.TabPage15.Controls.Add(Me.Ex_FlushSglWindow0)
        Me.TabPage15.Controls.Add(Me.Label29)
        Me.TabPage15.Controls.Add(Me.Ex_FlushSglWindow2)
        Me.TabPage15.Controls.Add(Me.Label3)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage15.Size = New System.Drawing.Size(389, 464)
        Me.TabPage15.TabIndex = 0
        Me.TabPage15.Text = "Full-Height Single Glazed "
        '
        'Ex_FlushSglWindow3
        '
        Me.Ex_FlushSglWindow3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushSglWindow3.Location = New System.Drawing.Point(284, 134)
        Me.Ex_FlushSglWindow3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushSglWindow3.Name = "Ex_FlushSglWindow3"
        Me.Ex_FlushSglWindow3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_FlushSglWindow3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushSglWindow3.TabIndex = 95
        Me.Ex_FlushSglWindow3.TabStop = False
        Me.Ex_FlushSglWindow3.Tag = "3"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(108, 302)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(36, 14)
        Me.Label24.TabIndex = 98
        Me.Label24.Text = "42""  H"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushSglWindow1
        '
        Me.Ex_FlushSglWindow1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushSglWindow1.Location = New System.Drawing.Point(108, 192)
        Me.Ex_FlushSglWindow1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushSglWindow1.Name = "Ex_FlushSglWindow1"
        Me.Ex_FlushSglWindow1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_FlushSglWindow1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushSglWindow1.TabIndex = 97
        Me.Ex_FlushSglWindow1.TabStop = False
        Me.Ex_FlushSglWindow1.Tag = "1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(196, 302)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(36, 14)
        Me.Label25.TabIndex = 94
        Me.Label25.Text = "51""  H"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(284, 302)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(36, 14)
        Me.Label28.TabIndex = 93
        Me.Label28.Text = "66""  H"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushSglWindow0
        '
        Me.Ex_FlushSglWindow0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushSglWindow0.Location = New System.Drawing.Point(20, 223)
        Me.Ex_FlushSglWindow0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushSglWindow0.Name = "Ex_FlushSglWindow0"
        Me.Ex_FlushSglWindow0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_FlushSglWindow0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushSglWindow0.TabIndex = 92
        Me.Ex_FlushSglWindow0.TabStop = False
        Me.Ex_FlushSglWindow0.Tag = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(20, 302)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(36, 14)
        Me.Label29.TabIndex = 91
        Me.Label29.Text = "29""  H"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushSglWindow2
        '
        Me.Ex_FlushSglWindow2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushSglWindow2.Location = New System.Drawing.Point(196, 162)
        Me.Ex_FlushSglWindow2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushSglWindow2.Name = "Ex_FlushSglWindow2"
        Me.Ex_FlushSglWindow2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_FlushSglWindow2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushSglWindow2.TabIndex = 96
        Me.Ex_FlushSglWindow2.TabStop = False
        Me.Ex_FlushSglWindow2.Tag = "2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(56, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Flush Full-Height Window - Single Glazed"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage7.Controls.Add(Me.Ex_FlushDblWindow3)
        Me.TabPage7.Controls.Add(Me.Label20)
        Me.TabPage7.Controls.Add(Me.Ex_FlushDblWindow1)
        Me.TabPage7.Controls.Add(Me.Label21)
        Me.TabPage7.Controls.Add(Me.Label22)
        Me.TabPage7.Controls.Add(Me.Ex_FlushDblWindow0)
        Me.TabPage7.Controls.Add(Me.Label23)
        Me.TabPage7.Controls.Add(Me.Ex_FlushDblWindow2)
        Me.TabPage7.Controls.Add(Me.Label4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(389, 462)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Full-Height Double Glazed"
        '
        'Ex_FlushDblWindow3
        '
        Me.Ex_FlushDblWindow3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushDblWindow3.Location = New System.Drawing.Point(284, 134)
        Me.Ex_FlushDblWindow3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushDblWindow3.Name = "Ex_FlushDblWindow3"
        Me.Ex_FlushDblWindow3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_FlushDblWindow3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushDblWindow3.TabIndex = 95
        Me.Ex_FlushDblWindow3.TabStop = False
        Me.Ex_FlushDblWindow3.Tag = "3"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(108, 302)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(36, 14)
        Me.Label20.TabIndex = 98
        Me.Label20.Text = "42""  H"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushDblWindow1
        '
        Me.Ex_FlushDblWindow1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushDblWindow1.Location = New System.Drawing.Point(108, 192)
        Me.Ex_FlushDblWindow1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushDblWindow1.Name = "Ex_FlushDblWindow1"
        Me.Ex_FlushDblWindow1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_FlushDblWindow1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushDblWindow1.TabIndex = 97
        Me.Ex_FlushDblWindow1.TabStop = False
        Me.Ex_FlushDblWindow1.Tag = "1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(196, 302)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(36, 14)
        Me.Label21.TabIndex = 94
        Me.Label21.Text = "51""  H"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(284, 302)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(36, 14)
        Me.Label22.TabIndex = 93
        Me.Label22.Text = "66""  H"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushDblWindow0
        '
        Me.Ex_FlushDblWindow0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushDblWindow0.Location = New System.Drawing.Point(20, 223)
        Me.Ex_FlushDblWindow0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushDblWindow0.Name = "Ex_FlushDblWindow0"
        Me.Ex_FlushDblWindow0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_FlushDblWindow0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushDblWindow0.TabIndex = 92
        Me.Ex_FlushDblWindow0.TabStop = False
        Me.Ex_FlushDblWindow0.Tag = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(20, 302)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(36, 14)
        Me.Label23.TabIndex = 91
        Me.Label23.Text = "29""  H"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushDblWindow2
        '
        Me.Ex_FlushDblWindow2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_FlushDblWindow2.Location = New System.Drawing.Point(196, 162)
        Me.Ex_FlushDblWindow2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushDblWindow2.Name = "Ex_FlushDblWindow2"
        Me.Ex_FlushDblWindow2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_FlushDblWindow2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushDblWindow2.TabIndex = 96
        Me.Ex_FlushDblWindow2.TabStop = False
        Me.Ex_FlushDblWindow2.Tag = "2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(206, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Flush Full-Height Window - Double Glazed"
        '
        'Tab_Page13
        '
        Me.Tab_Page13.Controls.Add(Me.TabPage9)
        Me.Tab_Page13.Controls.Add(Me.TabPage12)
        Me.Tab_Page13.ItemSize = New System.Drawing.Size(285, 18)
        Me.Tab_Page13.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page13.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page13.Name = "Tab_Page13"
        Me.Tab_Page13.Padding = New System.Drawing.Point(12, 3)
        Me.Tab_Page13.SelectedIndex = 0
        Me.Tab_Page13.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page13.TabIndex = 93
        Me.Tab_Page13.TabStop = False
        Me.Tab_Page13.Tag = "13"
        Me.Tab_Page13.Visible = False
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage9.Controls.Add(Me.Ex_ElevatedWindow3)
        Me.TabPage9.Controls.Add(Me.Label8)
        Me.TabPage9.Controls.Add(Me.Ex_ElevatedWindow1)
        Me.TabPage9.Controls.Add(Me.Label10)
        Me.TabPage9.Controls.Add(Me.Label11)
        Me.TabPage9.Controls.Add(Me.Ex_ElevatedWindow0)
        Me.TabPage9.Controls.Add(Me.Label13)
        Me.TabPage9.Controls.Add(Me.Ex_ElevatedWindow2)
        Me.TabPage9.Controls.Add(Me.Label14)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Size = New System.Drawing.Size(389, 464)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "Full-Height Single Glazed "
        '
        'Ex_ElevatedWindow3
        '
        Me.Ex_ElevatedWindow3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_ElevatedWindow3.Location = New System.Drawing.Point(284, 134)
        Me.Ex_ElevatedWindow3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedWindow3.Name = "Ex_ElevatedWindow3"
        Me.Ex_ElevatedWindow3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_ElevatedWindow3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedWindow3.TabIndex = 95
        Me.Ex_ElevatedWindow3.TabStop = False
        Me.Ex_ElevatedWindow3.Tag = "3"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(108, 302)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(36, 14)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "42""  H"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_ElevatedWindow1
        '
        Me.Ex_ElevatedWindow1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_ElevatedWindow1.Location = New System.Drawing.Point(108, 192)
        Me.Ex_ElevatedWindow1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedWindow1.Name = "Ex_ElevatedWindow1"
        Me.Ex_ElevatedWindow1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_ElevatedWindow1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedWindow1.TabIndex = 97
        Me.Ex_ElevatedWindow1.TabStop = False
        Me.Ex_ElevatedWindow1.Tag = "1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(196, 302)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(36, 14)
        Me.Label10.TabIndex = 94
        Me.Label10.Text = "51""  H"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(284, 302)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(36, 14)
        Me.Label11.TabIndex = 93
        Me.Label11.Text = "66""  H"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_ElevatedWindow0
        '
        Me.Ex_ElevatedWindow0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_ElevatedWindow0.Location = New System.Drawing.Point(20, 223)
        Me.Ex_ElevatedWindow0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedWindow0.Name = "Ex_ElevatedWindow0"
        Me.Ex_ElevatedWindow0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_ElevatedWindow0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedWindow0.TabIndex = 92
        Me.Ex_ElevatedWindow0.TabStop = False
        Me.Ex_ElevatedWindow0.Tag = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(20, 302)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(36, 14)
        Me.Label13.TabIndex = 91
        Me.Label13.Text = "29""  H"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_ElevatedWindow2
        '
        Me.Ex_ElevatedWindow2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_ElevatedWindow2.Location = New System.Drawing.Point(196, 162)
        Me.Ex_ElevatedWindow2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedWindow2.Name = "Ex_ElevatedWindow2"
        Me.Ex_ElevatedWindow2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_ElevatedWindow2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedWindow2.TabIndex = 96
        Me.Ex_ElevatedWindow2.TabStop = False
        Me.Ex_ElevatedWindow2.Tag = "2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(44, 24)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(218, 13)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Elevated Full-Height Window - Single Glazed"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.White
        Me.TabPage12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage12.Controls.Add(Me.Ex_ElevatedDblWindow3)
        Me.TabPage12.Controls.Add(Me.Label15)
        Me.TabPage12.Controls.Add(Me.Ex_ElevatedDblWindow1)
        Me.TabPage12.Controls.Add(Me.Label16)
        Me.TabPage12.Controls.Add(Me.Label17)
        Me.TabPage12.Controls.Add(Me.Ex_ElevatedDblWindow0)
        Me.TabPage12.Controls.Add(Me.Label37)
        Me.TabPage12.Controls.Add(Me.Ex_ElevatedDblWindow2)
        Me.TabPage12.Controls.Add(Me.Label39)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(389, 464)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Full-Height Double Glazed "
        '
        'Ex_ElevatedDblWindow3
        '
        Me.Ex_ElevatedDblWindow3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_ElevatedDblWindow3.Location = New System.Drawing.Point(284, 134)
        Me.Ex_ElevatedDblWindow3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedDblWindow3.Name = "Ex_ElevatedDblWindow3"
        Me.Ex_ElevatedDblWindow3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_ElevatedDblWindow3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedDblWindow3.TabIndex = 95
        Me.Ex_ElevatedDblWindow3.TabStop = False
        Me.Ex_ElevatedDblWindow3.Tag = "3"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(108, 302)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(36, 14)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "42""  H"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_ElevatedDblWindow1
        '
        Me.Ex_ElevatedDblWindow1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ex_ElevatedDblWindow1.Location = New System.Drawing.Point(108, 192)
        Me.Ex_ElevatedDblWindow1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedDblWindow1.Name = "Ex_ElevatedDblWindow1"
        Me.Ex_ElevatedDblWindow1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_ElevatedDblWindow1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedDblWindow1.TabIndex = 97
        Me.Ex_ElevatedDblWindow1.TabStop = False
        Me.Ex_ElevatedDblWindow1.Tag = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(196, 302)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(36, 14)
        Me.Label16.TabIndex = 94
        Me.Label16.Text = "51""  H"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub
End Class
