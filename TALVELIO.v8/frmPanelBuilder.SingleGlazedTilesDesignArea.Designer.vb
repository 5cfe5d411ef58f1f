Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.Ex_Convertible_Wall1.Name = "Ex_Convertible_Wall1"
        Me.Ex_Convertible_Wall1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_Convertible_Wall1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Convertible_Wall1.TabIndex = 98
        Me.Ex_Convertible_Wall1.TabStop = False
        Me.Ex_Convertible_Wall1.Tag = "1"
        '
        'Ex_Convertible_Wall0
        '
        Me.Ex_Convertible_Wall0.Image = CType(resources.GetObject("Ex_Convertible_Wall0.Image"), System.Drawing.Image)
        Me.Ex_Convertible_Wall0.InitialImage = Nothing
        Me.Ex_Convertible_Wall0.Location = New System.Drawing.Point(17, 223)
        Me.Ex_Convertible_Wall0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Convertible_Wall0.Name = "Ex_Convertible_Wall0"
        Me.Ex_Convertible_Wall0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_Convertible_Wall0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Convertible_Wall0.TabIndex = 93
        Me.Ex_Convertible_Wall0.TabStop = False
        Me.Ex_Convertible_Wall0.Tag = "0"
        '
        'Ex_Convertible_Wall3
        '
        Me.Ex_Convertible_Wall3.Image = CType(resources.GetObject("Ex_Convertible_Wall3.Image"), System.Drawing.Image)
        Me.Ex_Convertible_Wall3.InitialImage = Nothing
        Me.Ex_Convertible_Wall3.Location = New System.Drawing.Point(281, 132)
        Me.Ex_Convertible_Wall3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Convertible_Wall3.Name = "Ex_Convertible_Wall3"
        Me.Ex_Convertible_Wall3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_Convertible_Wall3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Convertible_Wall3.TabIndex = 96
        Me.Ex_Convertible_Wall3.TabStop = False
        Me.Ex_Convertible_Wall3.Tag = "3"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label104.Location = New System.Drawing.Point(119, 302)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label104.Size = New System.Drawing.Size(36, 14)
        Me.Label104.TabIndex = 99
        Me.Label104.Text = "42""  H"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(31, 302)
        Me.Label108.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label108.Size = New System.Drawing.Size(36, 14)
        Me.Label108.TabIndex = 92
        Me.Label108.Text = "29""  H"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabG_15
        '
        Me.TabG_15.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_15.BackColor = System.Drawing.SystemColors.Control
        Me.TabG_15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_15.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_15.FlatAppearance.BorderSize = 2
        Me.TabG_15.Location = New System.Drawing.Point(800, 223)
        Me.TabG_15.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_15.Name = "TabG_15"
        Me.TabG_15.Size = New System.Drawing.Size(47, 94)
        Me.TabG_15.TabIndex = 227
        Me.TabG_15.Tag = "15"
        Me.ToolTip.SetToolTip(Me.TabG_15, "Panel Walls with Accessory Beam")
        Me.TabG_15.UseVisualStyleBackColor = False
        Me.TabG_15.Visible = False
        '
        'TabG_9
        '
        Me.TabG_9.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_9.BackColor = System.Drawing.SystemColors.Control
        Me.TabG_9.BackgroundImage = CType(resources.GetObject("TabG_9.BackgroundImage"), System.Drawing.Image)
        Me.TabG_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_9.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_9.FlatAppearance.BorderSize = 2
        Me.TabG_9.Location = New System.Drawing.Point(800, 223)
        Me.TabG_9.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_9.Name = "TabG_9"
        Me.TabG_9.Size = New System.Drawing.Size(47, 94)
        Me.TabG_9.TabIndex = 228
        Me.TabG_9.Tag = "9"
        Me.ToolTip.SetToolTip(Me.TabG_9, "Panel Walls  with Inset Glass")
        Me.TabG_9.UseVisualStyleBackColor = False
        '
        'Ex_SingleGlazedL2
        '
        Me.Ex_SingleGlazedL2.ACADColor = "999"
        Me.Ex_SingleGlazedL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL2.BackgroundImage = My.Resources.Resources.Glazed15
        Me.Ex_SingleGlazedL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedL2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL2.Caption = "15'' H"
        Me.Ex_SingleGlazedL2.Complete = False
        Me.Ex_SingleGlazedL2.Imported = False
        Me.Ex_SingleGlazedL2.Index = CType(0, Short)
        Me.Ex_SingleGlazedL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedL2.Level = CType(0, Short)
        Me.Ex_SingleGlazedL2.Location = New System.Drawing.Point(13, 229)
        Me.Ex_SingleGlazedL2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedL2.Name = "Ex_SingleGlazedL2"
        Me.Ex_SingleGlazedL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL2.PartNumber = Nothing
        Me.Ex_SingleGlazedL2.Picture = My.Resources.Resources.Glazed15
        Me.Ex_SingleGlazedL2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedL2.Placed = False
        Me.Ex_SingleGlazedL2.PlacedLeft = 0
        Me.Ex_SingleGlazedL2.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL2.PlacedTop = 0
        Me.Ex_SingleGlazedL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedL2.Size = New System.Drawing.Size(155, 45)
        Me.Ex_SingleGlazedL2.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedL2.TabIndex = 190
        Me.Ex_SingleGlazedL2.Tag = "15"
        Me.Ex_SingleGlazedL2.TileBottom = 0
        Me.Ex_SingleGlazedL2.TileHeight = TDIPAD.TileHeights.TH_15
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedL2, "Single Glazed (UNELWS)")
        Me.Ex_SingleGlazedL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL2.VeritcalPosition = 0
        Me.Ex_SingleGlazedL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedL5
        '
        Me.Ex_SingleGlazedL5.ACADColor = "999"
        Me.Ex_SingleGlazedL5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL5.BackgroundImage = My.Resources.Resources.Glazed37
        Me.Ex_SingleGlazedL5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedL5.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL5.Caption = "37'' H"
        Me.Ex_SingleGlazedL5.Complete = False
        Me.Ex_SingleGlazedL5.Imported = False
        Me.Ex_SingleGlazedL5.Index = CType(0, Short)
        Me.Ex_SingleGlazedL5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedL5.Level = CType(0, Short)
        Me.Ex_SingleGlazedL5.Location = New System.Drawing.Point(187, 279)
        Me.Ex_SingleGlazedL5.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedL5.Name = "Ex_SingleGlazedL5"
        Me.Ex_SingleGlazedL5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL5.PartNumber = Nothing
        Me.Ex_SingleGlazedL5.Picture = My.Resources.Resources.Glazed37
        Me.Ex_SingleGlazedL5.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL5.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedL5.Placed = False
        Me.Ex_SingleGlazedL5.PlacedLeft = 0
        Me.Ex_SingleGlazedL5.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedL5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL5.PlacedTop = 0
        Me.Ex_SingleGlazedL5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedL5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedL5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedL5.Size = New System.Drawing.Size(155, 111)
        Me.Ex_SingleGlazedL5.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedL5.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedL5.TabIndex = 185
        Me.Ex_SingleGlazedL5.Tag = "37"
        Me.Ex_SingleGlazedL5.TileBottom = 0
        Me.Ex_SingleGlazedL5.TileHeight = TDIPAD.TileHeights.TH_37
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedL5, "Single Glazed (UNELWS)")
        Me.Ex_SingleGlazedL5.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL5.VeritcalPosition = 0
        Me.Ex_SingleGlazedL5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedL5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedL3
        '
        Me.Ex_SingleGlazedL3.ACADColor = "999"
        Me.Ex_SingleGlazedL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL3.BackgroundImage = My.Resources.Resources.Glazed22
        Me.Ex_SingleGlazedL3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedL3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL3.Caption = "22'' H"
        Me.Ex_SingleGlazedL3.Complete = False
        Me.Ex_SingleGlazedL3.Imported = False
        Me.Ex_SingleGlazedL3.Index = CType(0, Short)
        Me.Ex_SingleGlazedL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedL3.Level = CType(0, Short)
        Me.Ex_SingleGlazedL3.Location = New System.Drawing.Point(13, 337)
        Me.Ex_SingleGlazedL3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedL3.Name = "Ex_SingleGlazedL3"
        Me.Ex_SingleGlazedL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL3.PartNumber = Nothing
        Me.Ex_SingleGlazedL3.Picture = My.Resources.Resources.Glazed22
        Me.Ex_SingleGlazedL3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedL3.Placed = False
        Me.Ex_SingleGlazedL3.PlacedLeft = 0
        Me.Ex_SingleGlazedL3.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL3.PlacedTop = 0
        Me.Ex_SingleGlazedL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedL3.Size = New System.Drawing.Size(155, 66)
        Me.Ex_SingleGlazedL3.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedL3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedL3.TabIndex = 183
        Me.Ex_SingleGlazedL3.Tag = "22"
        Me.Ex_SingleGlazedL3.TileBottom = 0
        Me.Ex_SingleGlazedL3.TileHeight = TDIPAD.TileHeights.TH_22
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedL3, "Single Glazed (UNELWS)")
        Me.Ex_SingleGlazedL3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL3.VeritcalPosition = 0
        Me.Ex_SingleGlazedL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedL1
        '
        Me.Ex_SingleGlazedL1.ACADColor = "999"
        Me.Ex_SingleGlazedL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL1.BackgroundImage = My.Resources.Resources.Glazed13
        Me.Ex_SingleGlazedL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedL1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL1.Caption = "13'' H"
        Me.Ex_SingleGlazedL1.Complete = False
        Me.Ex_SingleGlazedL1.Imported = False
        Me.Ex_SingleGlazedL1.Index = CType(0, Short)
        Me.Ex_SingleGlazedL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedL1.Level = CType(0, Short)
        Me.Ex_SingleGlazedL1.Location = New System.Drawing.Point(13, 129)
        Me.Ex_SingleGlazedL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedL1.Name = "Ex_SingleGlazedL1"
        Me.Ex_SingleGlazedL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL1.PartNumber = Nothing
        Me.Ex_SingleGlazedL1.Picture = My.Resources.Resources.Glazed13
        Me.Ex_SingleGlazedL1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedL1.Placed = False
        Me.Ex_SingleGlazedL1.PlacedLeft = 0
        Me.Ex_SingleGlazedL1.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL1.PlacedTop = 0
        Me.Ex_SingleGlazedL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedL1.Size = New System.Drawing.Size(155, 39)
        Me.Ex_SingleGlazedL1.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedL1.TabIndex = 182
        Me.Ex_SingleGlazedL1.Tag = "13"
        Me.Ex_SingleGlazedL1.TileBottom = 0
        Me.Ex_SingleGlazedL1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedL1, "Single Glazed (UNELWS)")
        Me.Ex_SingleGlazedL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL1.VeritcalPosition = 0
        Me.Ex_SingleGlazedL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedL0
        '
        Me.Ex_SingleGlazedL0.ACADColor = "999"
        Me.Ex_SingleGlazedL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL0.BackgroundImage = My.Resources.Resources.Glazed9
        Me.Ex_SingleGlazedL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL0.Caption = "9'' H"
        Me.Ex_SingleGlazedL0.Complete = False
        Me.Ex_SingleGlazedL0.Imported = False
        Me.Ex_SingleGlazedL0.Index = CType(0, Short)
        Me.Ex_SingleGlazedL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedL0.Level = CType(0, Short)
        Me.Ex_SingleGlazedL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_SingleGlazedL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedL0.Name = "Ex_SingleGlazedL0"
        Me.Ex_SingleGlazedL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL0.PartNumber = Nothing
        Me.Ex_SingleGlazedL0.Picture = My.Resources.Resources.Glazed9
        Me.Ex_SingleGlazedL0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedL0.Placed = False
        Me.Ex_SingleGlazedL0.PlacedLeft = 0
        Me.Ex_SingleGlazedL0.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL0.PlacedTop = 0
        Me.Ex_SingleGlazedL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedL0.Size = New System.Drawing.Size(155, 27)
        Me.Ex_SingleGlazedL0.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedL0.TabIndex = 181
        Me.Ex_SingleGlazedL0.Tag = "9"
        Me.Ex_SingleGlazedL0.TileBottom = 0
        Me.Ex_SingleGlazedL0.TileHeight = TDIPAD.TileHeights.TH_9
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedL0, "Single Glazed (UNELWS)")
        Me.Ex_SingleGlazedL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL0.VeritcalPosition = 0
        Me.Ex_SingleGlazedL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedD1
        '
        Me.Ex_SingleGlazedD1.ACADColor = "999"
        Me.Ex_SingleGlazedD1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD1.BackgroundImage = My.Resources.Resources.Glazed13
        Me.Ex_SingleGlazedD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedD1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD1.Caption = "13'' H"
        Me.Ex_SingleGlazedD1.Complete = False
        Me.Ex_SingleGlazedD1.Imported = False
        Me.Ex_SingleGlazedD1.Index = CType(0, Short)
        Me.Ex_SingleGlazedD1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedD1.Level = CType(0, Short)
        Me.Ex_SingleGlazedD1.Location = New System.Drawing.Point(13, 129)
        Me.Ex_SingleGlazedD1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedD1.Name = "Ex_SingleGlazedD1"
        Me.Ex_SingleGlazedD1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD1.PartNumber = Nothing
        Me.Ex_SingleGlazedD1.Picture = My.Resources.Resources.Glazed13
        Me.Ex_SingleGlazedD1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedD1.Placed = False
        Me.Ex_SingleGlazedD1.PlacedLeft = 0
        Me.Ex_SingleGlazedD1.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedD1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD1.PlacedTop = 0
        Me.Ex_SingleGlazedD1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedD1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedD1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedD1.Size = New System.Drawing.Size(155, 39)
        Me.Ex_SingleGlazedD1.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedD1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedD1.TabIndex = 170
        Me.Ex_SingleGlazedD1.Tag = "13"
        Me.Ex_SingleGlazedD1.TileBottom = 0
        Me.Ex_SingleGlazedD1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedD1, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedD1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD1.VeritcalPosition = 0
        Me.Ex_SingleGlazedD1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedD1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedD3
        '
        Me.Ex_SingleGlazedD3.ACADColor = "999"
        Me.Ex_SingleGlazedD3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD3.BackgroundImage = My.Resources.Resources.Glazed22
        Me.Ex_SingleGlazedD3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedD3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD3.Caption = "22'' H"
        Me.Ex_SingleGlazedD3.Complete = False
        Me.Ex_SingleGlazedD3.Imported = False
        Me.Ex_SingleGlazedD3.Index = CType(0, Short)
        Me.Ex_SingleGlazedD3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedD3.Level = CType(0, Short)
        Me.Ex_SingleGlazedD3.Location = New System.Drawing.Point(13, 337)
        Me.Ex_SingleGlazedD3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedD3.Name = "Ex_SingleGlazedD3"
        Me.Ex_SingleGlazedD3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD3.PartNumber = Nothing
        Me.Ex_SingleGlazedD3.Picture = My.Resources.Resources.Glazed22
        Me.Ex_SingleGlazedD3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedD3.Placed = False
        Me.Ex_SingleGlazedD3.PlacedLeft = 0
        Me.Ex_SingleGlazedD3.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedD3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD3.PlacedTop = 0
        Me.Ex_SingleGlazedD3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedD3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedD3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedD3.Size = New System.Drawing.Size(155, 66)
        Me.Ex_SingleGlazedD3.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedD3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedD3.TabIndex = 171
        Me.Ex_SingleGlazedD3.Tag = "22"
        Me.Ex_SingleGlazedD3.TileBottom = 0
        Me.Ex_SingleGlazedD3.TileHeight = TDIPAD.TileHeights.TH_22
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedD3, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedD3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD3.VeritcalPosition = 0
        Me.Ex_SingleGlazedD3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedD3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedD0
        '
        Me.Ex_SingleGlazedD0.ACADColor = "999"
        Me.Ex_SingleGlazedD0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD0.BackgroundImage = My.Resources.Resources.Glazed9
        Me.Ex_SingleGlazedD0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedD0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD0.Caption = "9'' H"
        Me.Ex_SingleGlazedD0.Complete = False
        Me.Ex_SingleGlazedD0.Imported = False
        Me.Ex_SingleGlazedD0.Index = CType(0, Short)
        Me.Ex_SingleGlazedD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedD0.Level = CType(0, Short)
        Me.Ex_SingleGlazedD0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_SingleGlazedD0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedD0.Name = "Ex_SingleGlazedD0"
        Me.Ex_SingleGlazedD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD0.PartNumber = Nothing
        Me.Ex_SingleGlazedD0.Picture = My.Resources.Resources.Glazed9
        Me.Ex_SingleGlazedD0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedD0.Placed = False
        Me.Ex_SingleGlazedD0.PlacedLeft = 0
        Me.Ex_SingleGlazedD0.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD0.PlacedTop = 0
        Me.Ex_SingleGlazedD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedD0.Size = New System.Drawing.Size(155, 27)
        Me.Ex_SingleGlazedD0.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedD0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedD0.TabIndex = 169
        Me.Ex_SingleGlazedD0.Tag = "9"
        Me.Ex_SingleGlazedD0.TileBottom = 0
        Me.Ex_SingleGlazedD0.TileHeight = TDIPAD.TileHeights.TH_9
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedD0, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedD0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD0.VeritcalPosition = 0
        Me.Ex_SingleGlazedD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedD4
        '
        Me.Ex_SingleGlazedD4.ACADColor = "999"
        Me.Ex_SingleGlazedD4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD4.BackgroundImage = My.Resources.Resources.Glazed24
        Me.Ex_SingleGlazedD4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedD4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD4.Caption = "24'' H"
        Me.Ex_SingleGlazedD4.Complete = False
        Me.Ex_SingleGlazedD4.Imported = False
        Me.Ex_SingleGlazedD4.Index = CType(0, Short)
        Me.Ex_SingleGlazedD4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedD4.Level = CType(0, Short)
        Me.Ex_SingleGlazedD4.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SingleGlazedD4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedD4.Name = "Ex_SingleGlazedD4"
        Me.Ex_SingleGlazedD4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD4.PartNumber = Nothing
        Me.Ex_SingleGlazedD4.Picture = My.Resources.Resources.Glazed24
        Me.Ex_SingleGlazedD4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedD4.Placed = False
        Me.Ex_SingleGlazedD4.PlacedLeft = 0
        Me.Ex_SingleGlazedD4.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedD4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD4.PlacedTop = 0
        Me.Ex_SingleGlazedD4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedD4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedD4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedD4.Size = New System.Drawing.Size(155, 72)
        Me.Ex_SingleGlazedD4.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedD4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedD4.TabIndex = 172
        Me.Ex_SingleGlazedD4.Tag = "24"
        Me.Ex_SingleGlazedD4.TileBottom = 0
        Me.Ex_SingleGlazedD4.TileHeight = TDIPAD.TileHeights.TH_24
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedD4, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedD4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD4.VeritcalPosition = 0
        Me.Ex_SingleGlazedD4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedD4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedD2
        '
        Me.Ex_SingleGlazedD2.ACADColor = "999"
        Me.Ex_SingleGlazedD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD2.BackgroundImage = My.Resources.Resources.Glazed15
        Me.Ex_SingleGlazedD2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedD2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD2.Caption = "15'' H"
        Me.Ex_SingleGlazedD2.Complete = False
        Me.Ex_SingleGlazedD2.Imported = False
        Me.Ex_SingleGlazedD2.Index = CType(0, Short)
        Me.Ex_SingleGlazedD2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedD2.Level = CType(0, Short)
        Me.Ex_SingleGlazedD2.Location = New System.Drawing.Point(13, 229)
        Me.Ex_SingleGlazedD2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedD2.Name = "Ex_SingleGlazedD2"
        Me.Ex_SingleGlazedD2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD2.PartNumber = Nothing
        Me.Ex_SingleGlazedD2.Picture = My.Resources.Resources.Glazed15
        Me.Ex_SingleGlazedD2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedD2.Placed = False
        Me.Ex_SingleGlazedD2.PlacedLeft = 0
        Me.Ex_SingleGlazedD2.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedD2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD2.PlacedTop = 0
        Me.Ex_SingleGlazedD2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedD2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedD2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedD2.Size = New System.Drawing.Size(155, 45)
        Me.Ex_SingleGlazedD2.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedD2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedD2.TabIndex = 178
        Me.Ex_SingleGlazedD2.Tag = "15"
        Me.Ex_SingleGlazedD2.TileBottom = 0
        Me.Ex_SingleGlazedD2.TileHeight = TDIPAD.TileHeights.TH_15
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedD2, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedD2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD2.VeritcalPosition = 0
        Me.Ex_SingleGlazedD2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedD2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedD5
        '
        Me.Ex_SingleGlazedD5.ACADColor = "999"
        Me.Ex_SingleGlazedD5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD5.BackgroundImage = My.Resources.Resources.Glazed37
        Me.Ex_SingleGlazedD5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedD5.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedD5.Caption = "37'' H"
        Me.Ex_SingleGlazedD5.Complete = False
        Me.Ex_SingleGlazedD5.Imported = False
        Me.Ex_SingleGlazedD5.Index = CType(0, Short)
        Me.Ex_SingleGlazedD5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedD5.Level = CType(0, Short)
        Me.Ex_SingleGlazedD5.Location = New System.Drawing.Point(187, 279)
        Me.Ex_SingleGlazedD5.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedD5.Name = "Ex_SingleGlazedD5"
        Me.Ex_SingleGlazedD5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD5.PartNumber = Nothing
        Me.Ex_SingleGlazedD5.Picture = My.Resources.Resources.Glazed37
        Me.Ex_SingleGlazedD5.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD5.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedD5.Placed = False
        Me.Ex_SingleGlazedD5.PlacedLeft = 0
        Me.Ex_SingleGlazedD5.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedD5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedD5.PlacedTop = 0
        Me.Ex_SingleGlazedD5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedD5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedD5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedD5.Size = New System.Drawing.Size(155, 111)
        Me.Ex_SingleGlazedD5.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedD5.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedD5.TabIndex = 173
        Me.Ex_SingleGlazedD5.Tag = "37"
        Me.Ex_SingleGlazedD5.TileBottom = 0
        Me.Ex_SingleGlazedD5.TileHeight = TDIPAD.TileHeights.TH_37
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedD5, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedD5.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedD5.VeritcalPosition = 0
        Me.Ex_SingleGlazedD5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedD5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SingleGlazedL4_1
        '
        Me.Ex_SingleGlazedL4_1.ACADColor = "999"
        Me.Ex_SingleGlazedL4_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL4_1.BackgroundImage = My.Resources.Resources.Glazed24
        Me.Ex_SingleGlazedL4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SingleGlazedL4_1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ex_SingleGlazedL4_1.Caption = "24'' H"
        Me.Ex_SingleGlazedL4_1.Complete = False
        Me.Ex_SingleGlazedL4_1.Imported = False
        Me.Ex_SingleGlazedL4_1.Index = CType(0, Short)
        Me.Ex_SingleGlazedL4_1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SingleGlazedL4_1.Level = CType(0, Short)
        Me.Ex_SingleGlazedL4_1.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SingleGlazedL4_1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SingleGlazedL4_1.Name = "Ex_SingleGlazedL4_1"
        Me.Ex_SingleGlazedL4_1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL4_1.PartNumber = Nothing
        Me.Ex_SingleGlazedL4_1.Picture = My.Resources.Resources.Glazed24
        Me.Ex_SingleGlazedL4_1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL4_1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Unplaced
        Me.Ex_SingleGlazedL4_1.Placed = False
        Me.Ex_SingleGlazedL4_1.PlacedLeft = 0
        Me.Ex_SingleGlazedL4_1.PlacedLevel = CType(0, Short)
        Me.Ex_SingleGlazedL4_1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SingleGlazedL4_1.PlacedTop = 0
        Me.Ex_SingleGlazedL4_1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SingleGlazedL4_1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SingleGlazedL4_1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SingleGlazedL4_1.Size = New System.Drawing.Size(155, 72)
        Me.Ex_SingleGlazedL4_1.StackOnLevel = CType(0, Short)
        Me.Ex_SingleGlazedL4_1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SingleGlazedL4_1.TabIndex = 191
        Me.Ex_SingleGlazedL4_1.Tag = "24"
        Me.Ex_SingleGlazedL4_1.TileBottom = 0
        Me.Ex_SingleGlazedL4_1.TileHeight = TDIPAD.TileHeights.TH_24
        Me.ToolTip.SetToolTip(Me.Ex_SingleGlazedL4_1, "Single Glazed (UNEWSR)")
        Me.Ex_SingleGlazedL4_1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SingleGlazedL4_1.VeritcalPosition = 0
        Me.Ex_SingleGlazedL4_1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SingleGlazedL4_1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'pnlGroup
        '
        Me.pnlGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGroup.BackColor = System.Drawing.Color.Transparent
        Me.pnlGroup.Controls.Add(Me.Tab_Page9)
        Me.pnlGroup.Controls.Add(Me.Tab_Page14)
        Me.pnlGroup.Controls.Add(Me.TabG_9)
        Me.pnlGroup.Controls.Add(Me.TabG_15)
        Me.pnlGroup.Controls.Add(Me.TABG_14)
        Me.pnlGroup.Controls.Add(Me.TabG_12)
        Me.pnlGroup.Controls.Add(Me.TabG_7)
        Me.pnlGroup.Controls.Add(Me.TabG_4)
        Me.pnlGroup.Controls.Add(Me.TabG_2)
        Me.pnlGroup.Controls.Add(Me.TabG_1)
        Me.pnlGroup.Controls.Add(Me.TabG_5)
        Me.pnlGroup.Controls.Add(Me.TabG_10)
        Me.pnlGroup.Controls.Add(Me.TabG_11)
        Me.pnlGroup.Controls.Add(Me.TabG_0)
        Me.pnlGroup.Controls.Add(Me.TabG_6)
        Me.pnlGroup.Controls.Add(Me.TabG_8)
        Me.pnlGroup.Controls.Add(Me.TabG_3)
        Me.pnlGroup.Controls.Add(Me.pnlDesign)
        Me.pnlGroup.Controls.Add(Me.Label1)
        Me.pnlGroup.Controls.Add(Me.pnlProperty)
        Me.pnlGroup.Controls.Add(Me.TabG_13)
        Me.pnlGroup.Controls.Add(Me.Tab_Page0)
        Me.pnlGroup.Controls.Add(Me.Tab_Page8)
        Me.pnlGroup.Controls.Add(Me.Tab_Page4)
        Me.pnlGroup.Controls.Add(Me.Tab_Page6)
        Me.pnlGroup.Controls.Add(Me.Tab_Page5)
        Me.pnlGroup.Controls.Add(Me.Tab_Page12)
        Me.pnlGroup.Controls.Add(Me.Tab_Page2)
        Me.pnlGroup.Controls.Add(Me.Tab_Page7)
        Me.pnlGroup.Controls.Add(Me.Tab_Page3)
        Me.pnlGroup.Controls.Add(Me.Tab_Page15)
        Me.pnlGroup.Controls.Add(Me.Tab_Page11)
        Me.pnlGroup.Controls.Add(Me.Tab_Page13)
        Me.pnlGroup.Controls.Add(Me.Tab_Page10)
        Me.pnlGroup.Controls.Add(Me.Tab_Page1)
        Me.pnlGroup.Location = New System.Drawing.Point(0, 65)
        Me.pnlGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(1083, 811)
        Me.pnlGroup.TabIndex = 140
        '
        'pnlDesign
        '
        Me.pnlDesign.BackColor = System.Drawing.Color.White
        Me.pnlDesign.Controls.Add(Me.lblPanelType)
        Me.pnlDesign.Controls.Add(Me.picHeightBox)
        Me.pnlDesign.Controls.Add(Me.pnlType)
        Me.pnlDesign.Location = New System.Drawing.Point(7, 7)
        Me.pnlDesign.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDesign.Name = "pnlDesign"
        Me.pnlDesign.Size = New System.Drawing.Size(387, 553)
        Me.pnlDesign.TabIndex = 2
        '
        'lblPanelType
        '
        Me.lblPanelType.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPanelType.BackColor = System.Drawing.Color.Transparent
        Me.lblPanelType.ContextMenuStrip = Me.mnuPopupPanel
        Me.lblPanelType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPanelType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPanelType.ForeColor = System.Drawing.Color.Blue
        Me.lblPanelType.Location = New System.Drawing.Point(48, 71)
        Me.lblPanelType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPanelType.Name = "lblPanelType"
        Me.lblPanelType.Size = New System.Drawing.Size(309, 17)
        Me.lblPanelType.TabIndex = 184
        Me.lblPanelType.Tag = "0"
        Me.lblPanelType.Text = "Elevated Panel Wall"
        Me.lblPanelType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHeightBox
        '
        Me.picHeightBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.picHeightBox.Controls.Add(Me.lblTotalHeight)
        Me.picHeightBox.Controls.Add(Me.lblBaseHeight)
        Me.picHeightBox.Controls.Add(Me.LabelBaseHeight)
        Me.picHeightBox.Controls.Add(Me.lblNumberOfAddOn)
        Me.picHeightBox.Controls.Add(Me.lblAddOnHeight)
        Me.picHeightBox.Controls.Add(Me.LabelTotalHeight)
        Me.picHeightBox.Controls.Add(Me.LabelStackHeight)
        Me.picHeightBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picHeightBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picHeightBox.Location = New System.Drawing.Point(1, 0)
        Me.picHeightBox.Margin = New System.Windows.Forms.Padding(4)
        Me.picHeightBox.Name = "picHeightBox"
        Me.picHeightBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picHeightBox.Size = New System.Drawing.Size(393, 37)
        Me.picHeightBox.TabIndex = 158
        '
        'lblTotalHeight
        '
        Me.lblTotalHeight.AutoSize = True
        Me.lblTotalHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lblTotalHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblTotalHeight.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblTotalHeight.Location = New System.Drawing.Point(87, 10)
        Me.lblTotalHeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalHeight.Name = "lblTotalHeight"
        Me.lblTotalHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalHeight.Size = New System.Drawing.Size(25, 13)
        Me.lblTotalHeight.TabIndex = 27
        Me.lblTotalHeight.Text = "000"
        '
        'lblBaseHeight
        '
        Me.lblBaseHeight.AutoSize = True
        Me.lblBaseHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lblBaseHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblBaseHeight.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblBaseHeight.Location = New System.Drawing.Point(207, 10)
        Me.lblBaseHeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBaseHeight.Name = "lblBaseHeight"
        Me.lblBaseHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseHeight.Size = New System.Drawing.Size(19, 13)
        Me.lblBaseHeight.TabIndex = 24
        Me.lblBaseHeight.Text = "00"
        '
        'LabelBaseHeight
        '
        Me.LabelBaseHeight.AutoSize = True
        Me.LabelBaseHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.LabelBaseHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelBaseHeight.ForeColor = System.Drawing.Color.Black
        Me.LabelBaseHeight.Location = New System.Drawing.Point(124, 10)
        Me.LabelBaseHeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelBaseHeight.Name = "LabelBaseHeight"
        Me.LabelBaseHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBaseHeight.Size = New System.Drawing.Size(68, 13)
        Me.LabelBaseHeight.TabIndex = 25
        Me.LabelBaseHeight.Text = "Base Height:"
        '
        'lblNumberOfAddOn
        '
        Me.lblNumberOfAddOn.AutoSize = True
        Me.lblNumberOfAddOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblNumberOfAddOn.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.lblNumberOfAddOn.Location = New System.Drawing.Point(360, 10)
        Me.lblNumberOfAddOn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumberOfAddOn.Name = "lblNumberOfAddOn"
        Me.lblNumberOfAddOn.Size = New System.Drawing.Size(19, 13)
        Me.lblNumberOfAddOn.TabIndex = 30
        Me.lblNumberOfAddOn.Text = "(0)"
        '
        'lblAddOnHeight
        '
        Me.lblAddOnHeight.AutoSize = True
        Me.lblAddOnHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lblAddOnHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAddOnHeight.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblAddOnHeight.Location = New System.Drawing.Point(337, 10)
        Me.lblAddOnHeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddOnHeight.Name = "lblAddOnHeight"
        Me.lblAddOnHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddOnHeight.Size = New System.Drawing.Size(19, 13)
        Me.lblAddOnHeight.TabIndex = 26
        Me.lblAddOnHeight.Text = "00"
        '
        'LabelTotalHeight
        '
        Me.LabelTotalHeight.AutoSize = True
        Me.LabelTotalHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))

    End Sub

End Class
