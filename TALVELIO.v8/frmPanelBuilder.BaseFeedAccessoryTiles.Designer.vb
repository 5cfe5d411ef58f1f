Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart13()
        Ex_MetalA28.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalA28.Name = "Ex_MetalA28"
        Ex_MetalA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA28.PartNumber = Nothing
        Ex_MetalA28.Picture = Nothing
        Ex_MetalA28.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA28.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MetalA28.Placed = False
        Ex_MetalA28.PlacedLeft = 0
        Ex_MetalA28.PlacedLevel = CType(0, Short)
        Ex_MetalA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA28.PlacedTop = 0
        Ex_MetalA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalA28.Size = New System.Drawing.Size(154, 84)
        Ex_MetalA28.StackOnLevel = CType(0, Short)
        Ex_MetalA28.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalA28.TabIndex = 175
        Ex_MetalA28.Tag = "28"
        Ex_MetalA28.TileBottom = 0
        Ex_MetalA28.TileHeight = TDIPAD.TileHeights.TH_28
        Ex_MetalA28.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA28.VeritcalPosition = 0
        Ex_MetalA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalA22
        '
        Ex_MetalA22.ACADColor = "999"
        Ex_MetalA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA22.Caption = "22'' H"
        Ex_MetalA22.Complete = False
        Ex_MetalA22.Imported = False
        Ex_MetalA22.Index = CType(0, Short)
        Ex_MetalA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalA22.Level = CType(0, Short)
        Ex_MetalA22.Location = New System.Drawing.Point(13, 93)
        Ex_MetalA22.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalA22.Name = "Ex_MetalA22"
        Ex_MetalA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA22.PartNumber = Nothing
        Ex_MetalA22.Picture = Nothing
        Ex_MetalA22.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA22.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MetalA22.Placed = False
        Ex_MetalA22.PlacedLeft = 0
        Ex_MetalA22.PlacedLevel = CType(0, Short)
        Ex_MetalA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA22.PlacedTop = 0
        Ex_MetalA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalA22.Size = New System.Drawing.Size(154, 66)
        Ex_MetalA22.StackOnLevel = CType(0, Short)
        Ex_MetalA22.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalA22.TabIndex = 174
        Ex_MetalA22.Tag = "22"
        Ex_MetalA22.TileBottom = 0
        Ex_MetalA22.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_MetalA22.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA22.VeritcalPosition = 0
        Ex_MetalA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalA21
        '
        Ex_MetalA21.ACADColor = "999"
        Ex_MetalA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA21.Caption = "21'' H"
        Ex_MetalA21.Complete = False
        Ex_MetalA21.Imported = False
        Ex_MetalA21.Index = CType(0, Short)
        Ex_MetalA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalA21.Level = CType(0, Short)
        Ex_MetalA21.Location = New System.Drawing.Point(13, 97)
        Ex_MetalA21.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalA21.Name = "Ex_MetalA21"
        Ex_MetalA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA21.PartNumber = Nothing
        Ex_MetalA21.Picture = Nothing
        Ex_MetalA21.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MetalA21.Placed = False
        Ex_MetalA21.PlacedLeft = 0
        Ex_MetalA21.PlacedLevel = CType(0, Short)
        Ex_MetalA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA21.PlacedTop = 0
        Ex_MetalA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalA21.Size = New System.Drawing.Size(154, 63)
        Ex_MetalA21.StackOnLevel = CType(0, Short)
        Ex_MetalA21.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalA21.TabIndex = 172
        Ex_MetalA21.Tag = "21"
        Ex_MetalA21.TileBottom = 0
        Ex_MetalA21.TileHeight = TDIPAD.TileHeights.TH_21
        Ex_MetalA21.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA21.VeritcalPosition = 0
        Ex_MetalA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalA21.Visible = False
        Ex_MetalA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalA6
        '
        Ex_MetalA6.ACADColor = "999"
        Ex_MetalA6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalA6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalA6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA6.Caption = "6'' H"
        Ex_MetalA6.Complete = False
        Ex_MetalA6.Imported = False
        Ex_MetalA6.Index = CType(0, Short)
        Ex_MetalA6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalA6.Level = CType(0, Short)
        Ex_MetalA6.Location = New System.Drawing.Point(13, 46)
        Ex_MetalA6.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalA6.Name = "Ex_MetalA6"
        Ex_MetalA6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA6.PartNumber = Nothing
        Ex_MetalA6.Picture = Nothing
        Ex_MetalA6.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA6.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MetalA6.Placed = False
        Ex_MetalA6.PlacedLeft = 0
        Ex_MetalA6.PlacedLevel = CType(0, Short)
        Ex_MetalA6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA6.PlacedTop = 0
        Ex_MetalA6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalA6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalA6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalA6.Size = New System.Drawing.Size(154, 18)
        Ex_MetalA6.StackOnLevel = CType(0, Short)
        Ex_MetalA6.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalA6.TabIndex = 170
        Ex_MetalA6.Tag = "6"
        Ex_MetalA6.TileBottom = 0
        Ex_MetalA6.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_MetalA6.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA6.VeritcalPosition = 0
        Ex_MetalA6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalA6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalA27
        '
        Ex_MetalA27.ACADColor = "999"
        Ex_MetalA27.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalA27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalA27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA27.Caption = "27'' H"
        Ex_MetalA27.Complete = False
        Ex_MetalA27.Imported = False
        Ex_MetalA27.Index = CType(0, Short)
        Ex_MetalA27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalA27.Level = CType(0, Short)
        Ex_MetalA27.Location = New System.Drawing.Point(13, 202)
        Ex_MetalA27.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalA27.Name = "Ex_MetalA27"
        Ex_MetalA27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA27.PartNumber = Nothing
        Ex_MetalA27.Picture = Nothing
        Ex_MetalA27.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MetalA27.Placed = False
        Ex_MetalA27.PlacedLeft = 0
        Ex_MetalA27.PlacedLevel = CType(0, Short)
        Ex_MetalA27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA27.PlacedTop = 0
        Ex_MetalA27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalA27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalA27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalA27.Size = New System.Drawing.Size(154, 81)
        Ex_MetalA27.StackOnLevel = CType(0, Short)
        Ex_MetalA27.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalA27.TabIndex = 162
        Ex_MetalA27.Tag = "27"
        Ex_MetalA27.TileBottom = 0
        Ex_MetalA27.TileHeight = TDIPAD.TileHeights.TH_27
        Ex_MetalA27.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA27.VeritcalPosition = 0
        Ex_MetalA27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalA27.Visible = False
        Ex_MetalA27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalA35
        '
        Ex_MetalA35.ACADColor = "999"
        Ex_MetalA35.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalA35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalA35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA35.Caption = "35'' H"
        Ex_MetalA35.Complete = False
        Ex_MetalA35.Imported = False
        Ex_MetalA35.Index = CType(0, Short)
        Ex_MetalA35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalA35.Level = CType(0, Short)
        Ex_MetalA35.Location = New System.Drawing.Point(187, 46)
        Ex_MetalA35.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalA35.Name = "Ex_MetalA35"
        Ex_MetalA35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA35.PartNumber = Nothing
        Ex_MetalA35.Picture = Nothing
        Ex_MetalA35.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA35.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MetalA35.Placed = False
        Ex_MetalA35.PlacedLeft = 0
        Ex_MetalA35.PlacedLevel = CType(0, Short)
        Ex_MetalA35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalA35.PlacedTop = 0
        Ex_MetalA35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalA35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalA35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalA35.Size = New System.Drawing.Size(154, 105)
        Ex_MetalA35.StackOnLevel = CType(0, Short)
        Ex_MetalA35.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalA35.TabIndex = 179
        Ex_MetalA35.Tag = "35"
        Ex_MetalA35.TileBottom = 0
        Ex_MetalA35.TileHeight = TDIPAD.TileHeights.TH_35
        Ex_MetalA35.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalA35.VeritcalPosition = 0
        Ex_MetalA35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalA35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page12
        '
        Tab_Page12.Controls.Add(Me.TabPage6)
        Tab_Page12.Controls.Add(Me.TabPage34)
        Tab_Page12.Controls.Add(Me.TabPage35)
        Tab_Page12.Controls.Add(Me.TabPage39)
        Tab_Page12.ItemSize = New System.Drawing.Size(200, 18)
        Tab_Page12.Location = New System.Drawing.Point(403, 78)
        Tab_Page12.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page12.Name = "Tab_Page12"
        Tab_Page12.Padding = New System.Drawing.Point(14, 3)
        Tab_Page12.SelectedIndex = 0
        Tab_Page12.Size = New System.Drawing.Size(397, 490)
        Tab_Page12.TabIndex = 83
        Tab_Page12.TabStop = False
        Tab_Page12.Tag = "12"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage6.Controls.Add(Me.Label158)
        Me.TabPage6.Controls.Add(Me.Ex_FBaseFeedL0)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Size = New System.Drawing.Size(389, 464)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "UNELFB "
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.BackColor = System.Drawing.Color.Transparent
        Me.Label158.Location = New System.Drawing.Point(73, 13)
        Me.Label158.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(175, 13)
        Me.Label158.TabIndex = 190
        Me.Label158.Text = "Fabric Base Feed Fascia (UNELFB)"
        '
        'Ex_FBaseFeedL0
        '
        Ex_FBaseFeedL0.ACADColor = "999"
        Ex_FBaseFeedL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_FBaseFeedL0.BackgroundImage = My.Resources.Resources.FabricBaseFeed6
        Ex_FBaseFeedL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_FBaseFeedL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_FBaseFeedL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_FBaseFeedL0.Caption = "6'' H"
        Ex_FBaseFeedL0.Complete = False
        Ex_FBaseFeedL0.Imported = False
        Ex_FBaseFeedL0.Index = CType(0, Short)
        Ex_FBaseFeedL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_FBaseFeedL0.Level = CType(0, Short)
        Ex_FBaseFeedL0.Location = New System.Drawing.Point(13, 46)
        Ex_FBaseFeedL0.Margin = New System.Windows.Forms.Padding(5)
        Ex_FBaseFeedL0.Name = "Ex_FBaseFeedL0"
        Ex_FBaseFeedL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_FBaseFeedL0.PartNumber = Nothing
        Ex_FBaseFeedL0.Picture = My.Resources.Resources.FabricBaseFeed6
        Ex_FBaseFeedL0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_FBaseFeedL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_FBaseFeedL0.Placed = False
        Ex_FBaseFeedL0.PlacedLeft = 0
        Ex_FBaseFeedL0.PlacedLevel = CType(0, Short)
        Ex_FBaseFeedL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_FBaseFeedL0.PlacedTop = 0
        Ex_FBaseFeedL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_FBaseFeedL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_FBaseFeedL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_FBaseFeedL0.Size = New System.Drawing.Size(154, 18)
        Ex_FBaseFeedL0.StackOnLevel = CType(0, Short)
        Ex_FBaseFeedL0.StretchSide = TDIPAD.StrecthSides.N
        Ex_FBaseFeedL0.TabIndex = 171
        Ex_FBaseFeedL0.Tag = "6"
        Ex_FBaseFeedL0.TileBottom = 0
        Ex_FBaseFeedL0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_FBaseFeedL0.Type = TDIPAD.TileTypes.None_PT
        Ex_FBaseFeedL0.VeritcalPosition = 0
        Ex_FBaseFeedL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_FBaseFeedL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage34
        '
        Me.TabPage34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage34.Controls.Add(Me.Label113)
        Me.TabPage34.Controls.Add(Me.Ex_MBaseFeedL0)
        Me.TabPage34.Location = New System.Drawing.Point(4, 22)
        Me.TabPage34.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Size = New System.Drawing.Size(389, 464)
        Me.TabPage34.TabIndex = 1
        Me.TabPage34.Text = "UNELMB "
        Me.TabPage34.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Location = New System.Drawing.Point(73, 13)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(175, 13)
        Me.Label113.TabIndex = 193
        Me.Label113.Text = "Metal Base Feed Fascia (UNELMB)"
        '
        'Ex_MBaseFeedL0
        '
        Ex_MBaseFeedL0.ACADColor = "999"
        Ex_MBaseFeedL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MBaseFeedL0.BackgroundImage = My.Resources.Resources.MetalBaseFeed6
        Ex_MBaseFeedL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MBaseFeedL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MBaseFeedL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MBaseFeedL0.Caption = "6'' H"
        Ex_MBaseFeedL0.Complete = False
        Ex_MBaseFeedL0.Imported = False
        Ex_MBaseFeedL0.Index = CType(0, Short)
        Ex_MBaseFeedL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MBaseFeedL0.Level = CType(0, Short)
        Ex_MBaseFeedL0.Location = New System.Drawing.Point(13, 46)
        Ex_MBaseFeedL0.Margin = New System.Windows.Forms.Padding(5)
        Ex_MBaseFeedL0.Name = "Ex_MBaseFeedL0"
        Ex_MBaseFeedL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MBaseFeedL0.PartNumber = Nothing
        Ex_MBaseFeedL0.Picture = My.Resources.Resources.MetalBaseFeed6
        Ex_MBaseFeedL0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MBaseFeedL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MBaseFeedL0.Placed = False
        Ex_MBaseFeedL0.PlacedLeft = 0
        Ex_MBaseFeedL0.PlacedLevel = CType(0, Short)
        Ex_MBaseFeedL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MBaseFeedL0.PlacedTop = 0
        Ex_MBaseFeedL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MBaseFeedL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MBaseFeedL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MBaseFeedL0.Size = New System.Drawing.Size(154, 18)
        Ex_MBaseFeedL0.StackOnLevel = CType(0, Short)
        Ex_MBaseFeedL0.StretchSide = TDIPAD.StrecthSides.N
        Ex_MBaseFeedL0.TabIndex = 191
        Ex_MBaseFeedL0.Tag = "6"
        Ex_MBaseFeedL0.TileBottom = 0
        Ex_MBaseFeedL0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_MBaseFeedL0.Type = TDIPAD.TileTypes.None_PT
        Ex_MBaseFeedL0.VeritcalPosition = 0
        Ex_MBaseFeedL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MBaseFeedL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage35
        '
        Me.TabPage35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage35.Controls.Add(Me.Label240)
        Me.TabPage35.Controls.Add(Me.Ex_FBaseFeedA0)
        Me.TabPage35.Location = New System.Drawing.Point(4, 22)
        Me.TabPage35.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Size = New System.Drawing.Size(389, 464)
        Me.TabPage35.TabIndex = 2
        Me.TabPage35.Text = "UAELFB "
        Me.TabPage35.UseVisualStyleBackColor = True
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.BackColor = System.Drawing.Color.Transparent
        Me.Label240.Location = New System.Drawing.Point(19, 13)
        Me.Label240.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(253, 13)
        Me.Label240.TabIndex = 192
        Me.Label240.Text = "Fabric Base Feed Fascia for Freestanding (UAELFB)"
        '
        'Ex_FBaseFeedA0
        '
        Ex_FBaseFeedA0.ACADColor = "999"
        Ex_FBaseFeedA0.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_FBaseFeedA0.BackgroundImage = My.Resources.Resources.FabricBaseFeed6
        Ex_FBaseFeedA0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_FBaseFeedA0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_FBaseFeedA0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_FBaseFeedA0.Caption = "6'' H"
        Ex_FBaseFeedA0.Complete = False
        Ex_FBaseFeedA0.Imported = False
        Ex_FBaseFeedA0.Index = CType(0, Short)
        Ex_FBaseFeedA0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_FBaseFeedA0.Level = CType(0, Short)
        Ex_FBaseFeedA0.Location = New System.Drawing.Point(13, 46)
        Ex_FBaseFeedA0.Margin = New System.Windows.Forms.Padding(5)
        Ex_FBaseFeedA0.Name = "Ex_FBaseFeedA0"
        Ex_FBaseFeedA0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_FBaseFeedA0.PartNumber = Nothing
        Ex_FBaseFeedA0.Picture = My.Resources.Resources.FabricBaseFeed6
        Ex_FBaseFeedA0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_FBaseFeedA0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_FBaseFeedA0.Placed = False
        Ex_FBaseFeedA0.PlacedLeft = 0
        Ex_FBaseFeedA0.PlacedLevel = CType(0, Short)
        Ex_FBaseFeedA0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_FBaseFeedA0.PlacedTop = 0
        Ex_FBaseFeedA0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_FBaseFeedA0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_FBaseFeedA0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_FBaseFeedA0.Size = New System.Drawing.Size(154, 18)
        Ex_FBaseFeedA0.StackOnLevel = CType(0, Short)
        Ex_FBaseFeedA0.StretchSide = TDIPAD.StrecthSides.N
        Ex_FBaseFeedA0.TabIndex = 190
        Ex_FBaseFeedA0.Tag = "6"
        Ex_FBaseFeedA0.TileBottom = 0
        Ex_FBaseFeedA0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_FBaseFeedA0.Type = TDIPAD.TileTypes.None_PT
        Ex_FBaseFeedA0.VeritcalPosition = 0
        Ex_FBaseFeedA0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_FBaseFeedA0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage39
        '
        Me.TabPage39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage39.Controls.Add(Me.Label5)
        Me.TabPage39.Controls.Add(Me.Ex_MBaseFeedA0)
        Me.TabPage39.Location = New System.Drawing.Point(4, 22)
        Me.TabPage39.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage39.Name = "TabPage39"
        Me.TabPage39.Size = New System.Drawing.Size(389, 464)
        Me.TabPage39.TabIndex = 3
        Me.TabPage39.Text = "UAELMB"
        Me.TabPage39.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(21, 13)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(253, 13)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Metal Base Feed Fascia for Freestanding (UAELMB)"
        '
        'Ex_MBaseFeedA0
        '
        Ex_MBaseFeedA0.ACADColor = "999"
        Ex_MBaseFeedA0.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MBaseFeedA0.BackgroundImage = My.Resources.Resources.MetalBaseFeed6
        Ex_MBaseFeedA0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MBaseFeedA0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MBaseFeedA0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MBaseFeedA0.Caption = "6'' H"
        Ex_MBaseFeedA0.Complete = False
        Ex_MBaseFeedA0.Imported = False
        Ex_MBaseFeedA0.Index = CType(0, Short)
        Ex_MBaseFeedA0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MBaseFeedA0.Level = CType(0, Short)
        Ex_MBaseFeedA0.Location = New System.Drawing.Point(13, 46)
        Ex_MBaseFeedA0.Margin = New System.Windows.Forms.Padding(5)
        Ex_MBaseFeedA0.Name = "Ex_MBaseFeedA0"
        Ex_MBaseFeedA0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MBaseFeedA0.PartNumber = Nothing
        Ex_MBaseFeedA0.Picture = My.Resources.Resources.MetalBaseFeed6
        Ex_MBaseFeedA0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MBaseFeedA0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_MBaseFeedA0.Placed = False
        Ex_MBaseFeedA0.PlacedLeft = 0
        Ex_MBaseFeedA0.PlacedLevel = CType(0, Short)
        Ex_MBaseFeedA0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MBaseFeedA0.PlacedTop = 0
        Ex_MBaseFeedA0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MBaseFeedA0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MBaseFeedA0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MBaseFeedA0.Size = New System.Drawing.Size(154, 18)
        Ex_MBaseFeedA0.StackOnLevel = CType(0, Short)
        Ex_MBaseFeedA0.StretchSide = TDIPAD.StrecthSides.N
        Ex_MBaseFeedA0.TabIndex = 194
        Ex_MBaseFeedA0.Tag = "6"
        Ex_MBaseFeedA0.TileBottom = 0
        Ex_MBaseFeedA0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_MBaseFeedA0.Type = TDIPAD.TileTypes.None_PT
        Ex_MBaseFeedA0.VeritcalPosition = 0
        Ex_MBaseFeedA0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MBaseFeedA0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page2
        '
        Tab_Page2.Controls.Add(Me.TabPage10)
        Tab_Page2.Controls.Add(Me.TabPage16)
        Tab_Page2.Location = New System.Drawing.Point(403, 78)
        Tab_Page2.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page2.Name = "Tab_Page2"
        Tab_Page2.Padding = New System.Drawing.Point(53, 3)
        Tab_Page2.SelectedIndex = 0
        Tab_Page2.Size = New System.Drawing.Size(397, 490)
        Tab_Page2.TabIndex = 94
        Tab_Page2.TabStop = False
        Tab_Page2.Tag = "2"
        '
        'TabPage10
        '
        Me.TabPage10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage10.Controls.Add(Me.Ex_AccessoryD0)
        Me.TabPage10.Controls.Add(Me.Label91)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(389, 464)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "UNEUAR"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Ex_AccessoryD0
        '
        Ex_AccessoryD0.ACADColor = "999"
        Ex_AccessoryD0.BackColor = System.Drawing.Color.Gray
        Ex_AccessoryD0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_AccessoryD0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_AccessoryD0.ButtonColor = System.Drawing.Color.Gray
        Ex_AccessoryD0.Caption = "6'' H"
        Ex_AccessoryD0.Complete = False
        Ex_AccessoryD0.Imported = False
        Ex_AccessoryD0.Index = CType(0, Short)
        Ex_AccessoryD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_AccessoryD0.Level = CType(0, Short)
        Ex_AccessoryD0.Location = New System.Drawing.Point(13, 46)
        Ex_AccessoryD0.Margin = New System.Windows.Forms.Padding(5)
        Ex_AccessoryD0.Name = "Ex_AccessoryD0"
        Ex_AccessoryD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryD0.PartNumber = Nothing
        Ex_AccessoryD0.Picture = Nothing
        Ex_AccessoryD0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryD0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_AccessoryD0.Placed = False
        Ex_AccessoryD0.PlacedLeft = 0
        Ex_AccessoryD0.PlacedLevel = CType(0, Short)
        Ex_AccessoryD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryD0.PlacedTop = 0
        Ex_AccessoryD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_AccessoryD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_AccessoryD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_AccessoryD0.Size = New System.Drawing.Size(154, 18)
        Ex_AccessoryD0.StackOnLevel = CType(0, Short)
        Ex_AccessoryD0.StretchSide = TDIPAD.StrecthSides.N
        Ex_AccessoryD0.TabIndex = 190
        Ex_AccessoryD0.Tag = "6"
        Ex_AccessoryD0.TileBottom = 0
        Ex_AccessoryD0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_AccessoryD0.Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryD0.VeritcalPosition = 0
        Ex_AccessoryD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_AccessoryD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Location = New System.Drawing.Point(93, 13)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(145, 13)
        Me.Label91.TabIndex = 30
        Me.Label91.Text = "Accessory Fascia (UNEUAR)"
        '
        'TabPage16
        '
        Me.TabPage16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage16.Controls.Add(Me.Label90)
        Me.TabPage16.Controls.Add(Me.Ex_AccessoryL2)
        Me.TabPage16.Controls.Add(Me.Ex_AccessoryL1)
        Me.TabPage16.Controls.Add(Me.Ex_AccessoryL0)
        Me.TabPage16.Location = New System.Drawing.Point(4, 24)
        Me.TabPage16.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TabPage16.Size = New System.Drawing.Size(389, 462)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "UNELA"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(48, 13)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(195, 13)
        Me.Label90.TabIndex = 31
        Me.Label90.Text = "Accessory Fascia - Slot Mount (UNELA)"
        '
        'Ex_AccessoryL2
        '
        Ex_AccessoryL2.ACADColor = "999"
        Ex_AccessoryL2.BackColor = System.Drawing.Color.Silver
        Ex_AccessoryL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_AccessoryL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_AccessoryL2.ButtonColor = System.Drawing.Color.Silver
        Ex_AccessoryL2.Caption = "15'' H"
        Ex_AccessoryL2.Complete = False
        Ex_AccessoryL2.Imported = False
        Ex_AccessoryL2.Index = CType(0, Short)
        Ex_AccessoryL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_AccessoryL2.Level = CType(0, Short)
        Ex_AccessoryL2.Location = New System.Drawing.Point(13, 195)
        Ex_AccessoryL2.Margin = New System.Windows.Forms.Padding(5)
        Ex_AccessoryL2.Name = "Ex_AccessoryL2"
        Ex_AccessoryL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryL2.PartNumber = Nothing
        Ex_AccessoryL2.Picture = Nothing
        Ex_AccessoryL2.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_AccessoryL2.Placed = False
        Ex_AccessoryL2.PlacedLeft = 0
        Ex_AccessoryL2.PlacedLevel = CType(0, Short)
        Ex_AccessoryL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryL2.PlacedTop = 0
        Ex_AccessoryL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_AccessoryL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_AccessoryL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_AccessoryL2.Size = New System.Drawing.Size(154, 45)
        Ex_AccessoryL2.StackOnLevel = CType(0, Short)
        Ex_AccessoryL2.StretchSide = TDIPAD.StrecthSides.N
        Ex_AccessoryL2.TabIndex = 192
        Ex_AccessoryL2.Tag = "15"
        Ex_AccessoryL2.TileBottom = 0
        Ex_AccessoryL2.TileHeight = TDIPAD.TileHeights.TH_15
        Ex_AccessoryL2.Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryL2.VeritcalPosition = 0
        Ex_AccessoryL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_AccessoryL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_AccessoryL1
        '
        Ex_AccessoryL1.ACADColor = "999"
        Ex_AccessoryL1.BackColor = System.Drawing.Color.Silver
        Ex_AccessoryL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_AccessoryL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_AccessoryL1.ButtonColor = System.Drawing.Color.Silver
        Ex_AccessoryL1.Caption = "13'' H"
        Ex_AccessoryL1.Complete = False
        Ex_AccessoryL1.Imported = False
        Ex_AccessoryL1.Index = CType(0, Short)
        Ex_AccessoryL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_AccessoryL1.Level = CType(0, Short)
        Ex_AccessoryL1.Location = New System.Drawing.Point(13, 109)
        Ex_AccessoryL1.Margin = New System.Windows.Forms.Padding(5)
        Ex_AccessoryL1.Name = "Ex_AccessoryL1"
        Ex_AccessoryL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryL1.PartNumber = Nothing
        Ex_AccessoryL1.Picture = Nothing
        Ex_AccessoryL1.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_AccessoryL1.Placed = False
        Ex_AccessoryL1.PlacedLeft = 0
        Ex_AccessoryL1.PlacedLevel = CType(0, Short)
        Ex_AccessoryL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryL1.PlacedTop = 0
        Ex_AccessoryL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_AccessoryL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_AccessoryL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_AccessoryL1.Size = New System.Drawing.Size(154, 39)
        Ex_AccessoryL1.StackOnLevel = CType(0, Short)
        Ex_AccessoryL1.StretchSide = TDIPAD.StrecthSides.N
        Ex_AccessoryL1.TabIndex = 191
        Ex_AccessoryL1.Tag = "13"
        Ex_AccessoryL1.TileBottom = 0
        Ex_AccessoryL1.TileHeight = TDIPAD.TileHeights.TH_13
        Ex_AccessoryL1.Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryL1.VeritcalPosition = 0
        Ex_AccessoryL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_AccessoryL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_AccessoryL0
        '
        Ex_AccessoryL0.ACADColor = "999"
        Ex_AccessoryL0.BackColor = System.Drawing.Color.Silver
        Ex_AccessoryL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_AccessoryL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_AccessoryL0.ButtonColor = System.Drawing.Color.Silver
        Ex_AccessoryL0.Caption = "6'' H"
        Ex_AccessoryL0.Complete = False
        Ex_AccessoryL0.Imported = False
        Ex_AccessoryL0.Index = CType(0, Short)
        Ex_AccessoryL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_AccessoryL0.Level = CType(0, Short)
        Ex_AccessoryL0.Location = New System.Drawing.Point(13, 46)
        Ex_AccessoryL0.Margin = New System.Windows.Forms.Padding(5)
        Ex_AccessoryL0.Name = "Ex_AccessoryL0"
        Ex_AccessoryL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryL0.PartNumber = Nothing
        Ex_AccessoryL0.Picture = Nothing
        Ex_AccessoryL0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
        Ex_AccessoryL0.Placed = False
        Ex_AccessoryL0.PlacedLeft = 0
        Ex_AccessoryL0.PlacedLevel = CType(0, Short)
        Ex_AccessoryL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_AccessoryL0.PlacedTop = 0
        Ex_AccessoryL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_AccessoryL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_AccessoryL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_AccessoryL0.Size = New System.Drawing.Size(154, 18)
        Ex_AccessoryL0.StackOnLevel = CType(0, Short)
        Ex_AccessoryL0.StretchSide = TDIPAD.StrecthSides.N
        Ex_AccessoryL0.TabIndex = 190
        Ex_AccessoryL0.Tag = "6"
        Ex_AccessoryL0.TileBottom = 0
        Ex_AccessoryL0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_AccessoryL0.Type = TDIPAD.TileTypes.None_PT
        Ex_AccessoryL0.VeritcalPosition = 0
        Ex_AccessoryL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_AccessoryL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page7
        '
        Tab_Page7.Controls.Add(Me.tabSingleGlazedL)
        Tab_Page7.Controls.Add(Me.TabPage33)
        Tab_Page7.Controls.Add(Me.tabDoubleGlazedL)
        Tab_Page7.Controls.Add(Me.TabPage36)
        Tab_Page7.Location = New System.Drawing.Point(403, 78)
        Tab_Page7.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page7.Name = "Tab_Page7"
        Tab_Page7.Padding = New System.Drawing.Point(12, 3)
        Tab_Page7.SelectedIndex = 0
        Tab_Page7.Size = New System.Drawing.Size(397, 490)
        Tab_Page7.TabIndex = 88
        Tab_Page7.TabStop = False
        Tab_Page7.Tag = "7"
        '
        'tabSingleGlazedL
        '
        Me.tabSingleGlazedL.AutoScroll = True
        Me.tabSingleGlazedL.BackColor = System.Drawing.Color.White
        Me.tabSingleGlazedL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabSingleGlazedL.Controls.Add(Me.Ex_SingleGlazedL4_1)
        Me.tabSingleGlazedL.Controls.Add(Me.Label181)
        Me.tabSingleGlazedL.Controls.Add(Me.Ex_SingleGlazedL2)
        Me.tabSingleGlazedL.Controls.Add(Me.Ex_SingleGlazedL5)
        Me.tabSingleGlazedL.Controls.Add(Me.Ex_SingleGlazedL3)
        Me.tabSingleGlazedL.Controls.Add(Me.Ex_SingleGlazedL1)
        Me.tabSingleGlazedL.Controls.Add(Me.Ex_SingleGlazedL0)
        Me.tabSingleGlazedL.Location = New System.Drawing.Point(4, 22)
        Me.tabSingleGlazedL.Margin = New System.Windows.Forms.Padding(4)
        Me.tabSingleGlazedL.Name = "tabSingleGlazedL"
        Me.tabSingleGlazedL.Size = New System.Drawing.Size(389, 464)
        Me.tabSingleGlazedL.TabIndex = 2
        Me.tabSingleGlazedL.Text = "UNELWS"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.BackColor = System.Drawing.Color.Transparent
        Me.Label181.Location = New System.Drawing.Point(47, 13)
        Me.Label181.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(210, 13)
        Me.Label181.TabIndex = 178
        Me.Label181.Text = "Window (L-Style) - Single Glass (UNELWS)"
        '
        'TabPage33
        '
        Me.TabPage33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage33.Controls.Add(Me.Label261)
        Me.TabPage33.Controls.Add(Me.Ex_SingleGlazedD1)
        Me.TabPage33.Controls.Add(Me.Ex_SingleGlazedD3)
        Me.TabPage33.Controls.Add(Me.Ex_SingleGlazedD0)
        Me.TabPage33.Controls.Add(Me.Ex_SingleGlazedD4)
        Me.TabPage33.Controls.Add(Me.Ex_SingleGlazedD2)
        Me.TabPage33.Controls.Add(Me.Ex_SingleGlazedD5)
        Me.TabPage33.Location = New System.Drawing.Point(4, 24)
        Me.TabPage33.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Size = New System.Drawing.Size(389, 462)
        Me.TabPage33.TabIndex = 4
        Me.TabPage33.Text = "UNEWSR"
        Me.TabPage33.UseVisualStyleBackColor = True
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.BackColor = System.Drawing.Color.Transparent
        Me.Label261.Location = New System.Drawing.Point(44, 13)
        Me.Label261.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(214, 13)
        Me.Label261.TabIndex = 200
        Me.Label261.Text = "Window (D-Style) - Single Glass (UNEWSR)"
        '
        'tabDoubleGlazedL
        '
        Me.tabDoubleGlazedL.AutoScroll = True
        Me.tabDoubleGlazedL.BackColor = System.Drawing.Color.White
        Me.tabDoubleGlazedL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabDoubleGlazedL.Controls.Add(Me.Label191)
        Me.tabDoubleGlazedL.Controls.Add(Me.Ex_DoubleGlazedL2)
        Me.tabDoubleGlazedL.Controls.Add(Me.Ex_DoubleGlazedL5)
        Me.tabDoubleGlazedL.Controls.Add(Me.Ex_DoubleGlazedL4)
        Me.tabDoubleGlazedL.Controls.Add(Me.Ex_DoubleGlazedL3)
        Me.tabDoubleGlazedL.Controls.Add(Me.Ex_DoubleGlazedL1)
        Me.tabDoubleGlazedL.Controls.Add(Me.Ex_DoubleGlazedL0)
        Me.tabDoubleGlazedL.Location = New System.Drawing.Point(4, 24)
        Me.tabDoubleGlazedL.Margin = New System.Windows.Forms.Padding(4)
        Me.tabDoubleGlazedL.Name = "tabDoubleGlazedL"
        Me.tabDoubleGlazedL.Size = New System.Drawing.Size(389, 462)
        Me.tabDoubleGlazedL.TabIndex = 3
        Me.tabDoubleGlazedL.Text = "UNELWD"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.BackColor = System.Drawing.Color.Transparent
        Me.Label191.Location = New System.Drawing.Point(43, 13)
        Me.Label191.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(216, 13)
        Me.Label191.TabIndex = 192
        Me.Label191.Text = "Window (L-Style) - Double Glass (UNELWD)"
        '
        'Ex_DoubleGlazedL2
        '
        Ex_DoubleGlazedL2.ACADColor = "999"
        Ex_DoubleGlazedL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL2.BackgroundImage = My.Resources.Resources.GlazedDbl15
    End Sub

End Class
