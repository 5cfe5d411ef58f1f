Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.Ex_Solid8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid8.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid8.Caption = "30'' H"
        Me.Ex_Solid8.Complete = False
        Me.Ex_Solid8.Imported = False
        Me.Ex_Solid8.Index = CType(0, Short)
        Me.Ex_Solid8.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid8.Level = CType(0, Short)
        Me.Ex_Solid8.Location = New System.Drawing.Point(187, 301)
        Me.Ex_Solid8.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid8.Name = "Ex_Solid8"
        Me.Ex_Solid8.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid8.PartNumber = Nothing
        Me.Ex_Solid8.Picture = Nothing
        Me.Ex_Solid8.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid8.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid8.Placed = False
        Me.Ex_Solid8.PlacedLeft = 0
        Me.Ex_Solid8.PlacedLevel = CType(0, Short)
        Me.Ex_Solid8.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid8.PlacedTop = 0
        Me.Ex_Solid8.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid8.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid8.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid8.Size = New System.Drawing.Size(154, 90)
        Me.Ex_Solid8.StackOnLevel = CType(0, Short)
        Me.Ex_Solid8.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid8.TabIndex = 139
        Me.Ex_Solid8.Tag = "30"
        Me.Ex_Solid8.TileBottom = 0
        Me.Ex_Solid8.TileHeight = TDIPAD.TileHeights.TH_30
        Me.Ex_Solid8.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid8.VeritcalPosition = 0
        Me.Ex_Solid8.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid8.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid7
        '
        Me.Ex_Solid7.ACADColor = "999"
        Me.Ex_Solid7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid7.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid7.Caption = "28'' H"
        Me.Ex_Solid7.Complete = False
        Me.Ex_Solid7.Imported = False
        Me.Ex_Solid7.Index = CType(0, Short)
        Me.Ex_Solid7.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid7.Level = CType(0, Short)
        Me.Ex_Solid7.Location = New System.Drawing.Point(187, 165)
        Me.Ex_Solid7.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid7.Name = "Ex_Solid7"
        Me.Ex_Solid7.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid7.PartNumber = Nothing
        Me.Ex_Solid7.Picture = Nothing
        Me.Ex_Solid7.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid7.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid7.Placed = False
        Me.Ex_Solid7.PlacedLeft = 0
        Me.Ex_Solid7.PlacedLevel = CType(0, Short)
        Me.Ex_Solid7.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid7.PlacedTop = 0
        Me.Ex_Solid7.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid7.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid7.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid7.Size = New System.Drawing.Size(154, 84)
        Me.Ex_Solid7.StackOnLevel = CType(0, Short)
        Me.Ex_Solid7.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid7.TabIndex = 138
        Me.Ex_Solid7.Tag = "28"
        Me.Ex_Solid7.TileBottom = 0
        Me.Ex_Solid7.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_Solid7.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid7.VeritcalPosition = 0
        Me.Ex_Solid7.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid7.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid6
        '
        Me.Ex_Solid6.ACADColor = "999"
        Me.Ex_Solid6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid6.Caption = "24'' H"
        Me.Ex_Solid6.Complete = False
        Me.Ex_Solid6.Imported = False
        Me.Ex_Solid6.Index = CType(0, Short)
        Me.Ex_Solid6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid6.Level = CType(0, Short)
        Me.Ex_Solid6.Location = New System.Drawing.Point(187, 46)
        Me.Ex_Solid6.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid6.Name = "Ex_Solid6"
        Me.Ex_Solid6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid6.PartNumber = Nothing
        Me.Ex_Solid6.Picture = Nothing
        Me.Ex_Solid6.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid6.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid6.Placed = False
        Me.Ex_Solid6.PlacedLeft = 0
        Me.Ex_Solid6.PlacedLevel = CType(0, Short)
        Me.Ex_Solid6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid6.PlacedTop = 0
        Me.Ex_Solid6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid6.Size = New System.Drawing.Size(154, 72)
        Me.Ex_Solid6.StackOnLevel = CType(0, Short)
        Me.Ex_Solid6.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid6.TabIndex = 137
        Me.Ex_Solid6.Tag = "24"
        Me.Ex_Solid6.TileBottom = 0
        Me.Ex_Solid6.TileHeight = TDIPAD.TileHeights.TH_24
        Me.Ex_Solid6.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid6.VeritcalPosition = 0
        Me.Ex_Solid6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid5
        '
        Me.Ex_Solid5.ACADColor = "999"
        Me.Ex_Solid5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid5.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid5.Caption = "22'' H"
        Me.Ex_Solid5.Complete = False
        Me.Ex_Solid5.Imported = False
        Me.Ex_Solid5.Index = CType(0, Short)
        Me.Ex_Solid5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid5.Level = CType(0, Short)
        Me.Ex_Solid5.Location = New System.Drawing.Point(13, 332)
        Me.Ex_Solid5.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid5.Name = "Ex_Solid5"
        Me.Ex_Solid5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid5.PartNumber = Nothing
        Me.Ex_Solid5.Picture = Nothing
        Me.Ex_Solid5.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid5.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid5.Placed = False
        Me.Ex_Solid5.PlacedLeft = 0
        Me.Ex_Solid5.PlacedLevel = CType(0, Short)
        Me.Ex_Solid5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid5.PlacedTop = 0
        Me.Ex_Solid5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid5.Size = New System.Drawing.Size(154, 66)
        Me.Ex_Solid5.StackOnLevel = CType(0, Short)
        Me.Ex_Solid5.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid5.TabIndex = 136
        Me.Ex_Solid5.Tag = "22"
        Me.Ex_Solid5.TileBottom = 0
        Me.Ex_Solid5.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_Solid5.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid5.VeritcalPosition = 0
        Me.Ex_Solid5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid4
        '
        Me.Ex_Solid4.ACADColor = "999"
        Me.Ex_Solid4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid4.Caption = "15'' H"
        Me.Ex_Solid4.Complete = False
        Me.Ex_Solid4.Imported = False
        Me.Ex_Solid4.Index = CType(0, Short)
        Me.Ex_Solid4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid4.Level = CType(0, Short)
        Me.Ex_Solid4.Location = New System.Drawing.Point(13, 251)
        Me.Ex_Solid4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid4.Name = "Ex_Solid4"
        Me.Ex_Solid4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid4.PartNumber = Nothing
        Me.Ex_Solid4.Picture = Nothing
        Me.Ex_Solid4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid4.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid4.Placed = False
        Me.Ex_Solid4.PlacedLeft = 0
        Me.Ex_Solid4.PlacedLevel = CType(0, Short)
        Me.Ex_Solid4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid4.PlacedTop = 0
        Me.Ex_Solid4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid4.Size = New System.Drawing.Size(154, 45)
        Me.Ex_Solid4.StackOnLevel = CType(0, Short)
        Me.Ex_Solid4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid4.TabIndex = 135
        Me.Ex_Solid4.Tag = "15"
        Me.Ex_Solid4.TileBottom = 0
        Me.Ex_Solid4.TileHeight = TDIPAD.TileHeights.TH_15
        Me.Ex_Solid4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid4.VeritcalPosition = 0
        Me.Ex_Solid4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid3
        '
        Me.Ex_Solid3.ACADColor = "999"
        Me.Ex_Solid3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid3.Caption = "13'' H"
        Me.Ex_Solid3.Complete = False
        Me.Ex_Solid3.Imported = False
        Me.Ex_Solid3.Index = CType(0, Short)
        Me.Ex_Solid3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid3.Level = CType(0, Short)
        Me.Ex_Solid3.Location = New System.Drawing.Point(13, 183)
        Me.Ex_Solid3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid3.Name = "Ex_Solid3"
        Me.Ex_Solid3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid3.PartNumber = Nothing
        Me.Ex_Solid3.Picture = Nothing
        Me.Ex_Solid3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid3.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid3.Placed = False
        Me.Ex_Solid3.PlacedLeft = 0
        Me.Ex_Solid3.PlacedLevel = CType(0, Short)
        Me.Ex_Solid3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid3.PlacedTop = 0
        Me.Ex_Solid3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid3.Size = New System.Drawing.Size(154, 39)
        Me.Ex_Solid3.StackOnLevel = CType(0, Short)
        Me.Ex_Solid3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid3.TabIndex = 134
        Me.Ex_Solid3.Tag = "13"
        Me.Ex_Solid3.TileBottom = 0
        Me.Ex_Solid3.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_Solid3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid3.VeritcalPosition = 0
        Me.Ex_Solid3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid2
        '
        Me.Ex_Solid2.ACADColor = "999"
        Me.Ex_Solid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid2.Caption = "9'' H"
        Me.Ex_Solid2.Complete = False
        Me.Ex_Solid2.Imported = False
        Me.Ex_Solid2.Index = CType(0, Short)
        Me.Ex_Solid2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid2.Level = CType(0, Short)
        Me.Ex_Solid2.Location = New System.Drawing.Point(13, 131)
        Me.Ex_Solid2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid2.Name = "Ex_Solid2"
        Me.Ex_Solid2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid2.PartNumber = Nothing
        Me.Ex_Solid2.Picture = Nothing
        Me.Ex_Solid2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid2.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid2.Placed = False
        Me.Ex_Solid2.PlacedLeft = 0
        Me.Ex_Solid2.PlacedLevel = CType(0, Short)
        Me.Ex_Solid2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid2.PlacedTop = 0
        Me.Ex_Solid2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid2.Size = New System.Drawing.Size(154, 27)
        Me.Ex_Solid2.StackOnLevel = CType(0, Short)
        Me.Ex_Solid2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid2.TabIndex = 133
        Me.Ex_Solid2.Tag = "9"
        Me.Ex_Solid2.TileBottom = 0
        Me.Ex_Solid2.TileHeight = TDIPAD.TileHeights.TH_9
        Me.Ex_Solid2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid2.VeritcalPosition = 0
        Me.Ex_Solid2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid1
        '
        Me.Ex_Solid1.ACADColor = "999"
        Me.Ex_Solid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid1.Caption = "7'' H"
        Me.Ex_Solid1.Complete = False
        Me.Ex_Solid1.Imported = False
        Me.Ex_Solid1.Index = CType(0, Short)
        Me.Ex_Solid1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid1.Level = CType(0, Short)
        Me.Ex_Solid1.Location = New System.Drawing.Point(13, 87)
        Me.Ex_Solid1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid1.Name = "Ex_Solid1"
        Me.Ex_Solid1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid1.PartNumber = Nothing
        Me.Ex_Solid1.Picture = Nothing
        Me.Ex_Solid1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid1.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid1.Placed = False
        Me.Ex_Solid1.PlacedLeft = 0
        Me.Ex_Solid1.PlacedLevel = CType(0, Short)
        Me.Ex_Solid1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid1.PlacedTop = 0
        Me.Ex_Solid1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid1.Size = New System.Drawing.Size(154, 21)
        Me.Ex_Solid1.StackOnLevel = CType(0, Short)
        Me.Ex_Solid1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid1.TabIndex = 132
        Me.Ex_Solid1.Tag = "7"
        Me.Ex_Solid1.TileBottom = 0
        Me.Ex_Solid1.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_Solid1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid1.VeritcalPosition = 0
        Me.Ex_Solid1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid0
        '
        Me.Ex_Solid0.ACADColor = "999"
        Me.Ex_Solid0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid0.Caption = "6'' H"
        Me.Ex_Solid0.Complete = False
        Me.Ex_Solid0.Imported = False
        Me.Ex_Solid0.Index = CType(0, Short)
        Me.Ex_Solid0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid0.Level = CType(0, Short)
        Me.Ex_Solid0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_Solid0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid0.Name = "Ex_Solid0"
        Me.Ex_Solid0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid0.PartNumber = Nothing
        Me.Ex_Solid0.Picture = Nothing
        Me.Ex_Solid0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid0.Placed = False
        Me.Ex_Solid0.PlacedLeft = 0
        Me.Ex_Solid0.PlacedLevel = CType(0, Short)
        Me.Ex_Solid0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid0.PlacedTop = 0
        Me.Ex_Solid0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid0.Size = New System.Drawing.Size(154, 18)
        Me.Ex_Solid0.StackOnLevel = CType(0, Short)
        Me.Ex_Solid0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid0.TabIndex = 131
        Me.Ex_Solid0.Tag = "6"
        Me.Ex_Solid0.TileBottom = 0
        Me.Ex_Solid0.TileHeight = TDIPAD.TileHeights.TH_6
        Me.Ex_Solid0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid0.VeritcalPosition = 0
        Me.Ex_Solid0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(104, 13)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(111, 13)
        Me.Label60.TabIndex = 82
        Me.Label60.Text = "Solid Fascia (UNESD)"
        '
        'Ex_Solid27
        '
        Me.Ex_Solid27.ACADColor = "999"
        Me.Ex_Solid27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid27.Caption = "27'' H"
        Me.Ex_Solid27.Complete = False
        Me.Ex_Solid27.Imported = False
        Me.Ex_Solid27.Index = CType(0, Short)
        Me.Ex_Solid27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid27.Level = CType(0, Short)
        Me.Ex_Solid27.Location = New System.Drawing.Point(187, 165)
        Me.Ex_Solid27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid27.Name = "Ex_Solid27"
        Me.Ex_Solid27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid27.PartNumber = Nothing
        Me.Ex_Solid27.Picture = Nothing
        Me.Ex_Solid27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid27.Placed = False
        Me.Ex_Solid27.PlacedLeft = 0
        Me.Ex_Solid27.PlacedLevel = CType(0, Short)
        Me.Ex_Solid27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid27.PlacedTop = 0
        Me.Ex_Solid27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_Solid27.StackOnLevel = CType(0, Short)
        Me.Ex_Solid27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid27.TabIndex = 153
        Me.Ex_Solid27.Tag = "27"
        Me.Ex_Solid27.TileBottom = 0
        Me.Ex_Solid27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_Solid27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid27.VeritcalPosition = 0
        Me.Ex_Solid27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid27.Visible = False
        Me.Ex_Solid27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid21
        '
        Me.Ex_Solid21.ACADColor = "999"
        Me.Ex_Solid21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_Solid21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Solid21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_Solid21.Caption = "21'' H"
        Me.Ex_Solid21.Complete = False
        Me.Ex_Solid21.Imported = False
        Me.Ex_Solid21.Index = CType(0, Short)
        Me.Ex_Solid21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_Solid21.Level = CType(0, Short)
        Me.Ex_Solid21.Location = New System.Drawing.Point(13, 336)
        Me.Ex_Solid21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_Solid21.Name = "Ex_Solid21"
        Me.Ex_Solid21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid21.PartNumber = Nothing
        Me.Ex_Solid21.Picture = Nothing
        Me.Ex_Solid21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_Solid21.Placed = False
        Me.Ex_Solid21.PlacedLeft = 0
        Me.Ex_Solid21.PlacedLevel = CType(0, Short)
        Me.Ex_Solid21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_Solid21.PlacedTop = 0
        Me.Ex_Solid21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_Solid21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_Solid21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_Solid21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_Solid21.StackOnLevel = CType(0, Short)
        Me.Ex_Solid21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_Solid21.TabIndex = 229
        Me.Ex_Solid21.Tag = "21"
        Me.Ex_Solid21.TileBottom = 0
        Me.Ex_Solid21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_Solid21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_Solid21.VeritcalPosition = 0
        Me.Ex_Solid21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_Solid21.Visible = False
        Me.Ex_Solid21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage20
        '
        Me.TabPage20.BackColor = System.Drawing.Color.White
        Me.TabPage20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage20.Controls.Add(Me.Label114)
        Me.TabPage20.Controls.Add(Me.Ex_FullHeightSolid1)
        Me.TabPage20.Controls.Add(Me.Ex_FullHeightSolid0)
        Me.TabPage20.Location = New System.Drawing.Point(4, 24)
        Me.TabPage20.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(389, 462)
        Me.TabPage20.TabIndex = 2
        Me.TabPage20.Text = "UNESF"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(75, 13)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(168, 13)
        Me.Label114.TabIndex = 164
        Me.Label114.Text = "Solid Fascia - Full Height (UNESF)"
        '
        'Ex_FullHeightSolid1
        '
        Me.Ex_FullHeightSolid1.ACADColor = "999"
        Me.Ex_FullHeightSolid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_FullHeightSolid1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_FullHeightSolid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_FullHeightSolid1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_FullHeightSolid1.Caption = "41'' H"
        Me.Ex_FullHeightSolid1.Complete = False
        Me.Ex_FullHeightSolid1.Imported = False
        Me.Ex_FullHeightSolid1.Index = CType(0, Short)
        Me.Ex_FullHeightSolid1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_FullHeightSolid1.Level = CType(0, Short)
        Me.Ex_FullHeightSolid1.Location = New System.Drawing.Point(187, 46)
        Me.Ex_FullHeightSolid1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_FullHeightSolid1.Name = "Ex_FullHeightSolid1"
        Me.Ex_FullHeightSolid1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_FullHeightSolid1.PartNumber = Nothing
        Me.Ex_FullHeightSolid1.Picture = Nothing
        Me.Ex_FullHeightSolid1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_FullHeightSolid1.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_FullHeightSolid1.Placed = False
        Me.Ex_FullHeightSolid1.PlacedLeft = 0
        Me.Ex_FullHeightSolid1.PlacedLevel = CType(0, Short)
        Me.Ex_FullHeightSolid1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_FullHeightSolid1.PlacedTop = 0
        Me.Ex_FullHeightSolid1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_FullHeightSolid1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_FullHeightSolid1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_FullHeightSolid1.Size = New System.Drawing.Size(154, 123)
        Me.Ex_FullHeightSolid1.StackOnLevel = CType(0, Short)
        Me.Ex_FullHeightSolid1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_FullHeightSolid1.TabIndex = 160
        Me.Ex_FullHeightSolid1.Tag = "41"
        Me.Ex_FullHeightSolid1.TileBottom = 0
        Me.Ex_FullHeightSolid1.TileHeight = TDIPAD.TileHeights.TH_41
        Me.Ex_FullHeightSolid1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_FullHeightSolid1.VeritcalPosition = 0
        Me.Ex_FullHeightSolid1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_FullHeightSolid1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_FullHeightSolid0
        '
        Me.Ex_FullHeightSolid0.ACADColor = "999"
        Me.Ex_FullHeightSolid0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_FullHeightSolid0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_FullHeightSolid0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_FullHeightSolid0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_FullHeightSolid0.Caption = "35'' H"
        Me.Ex_FullHeightSolid0.Complete = False
        Me.Ex_FullHeightSolid0.Imported = False
        Me.Ex_FullHeightSolid0.Index = CType(0, Short)
        Me.Ex_FullHeightSolid0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_FullHeightSolid0.Level = CType(0, Short)
        Me.Ex_FullHeightSolid0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_FullHeightSolid0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_FullHeightSolid0.Name = "Ex_FullHeightSolid0"
        Me.Ex_FullHeightSolid0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_FullHeightSolid0.PartNumber = Nothing
        Me.Ex_FullHeightSolid0.Picture = Nothing
        Me.Ex_FullHeightSolid0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_FullHeightSolid0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_FullHeightSolid0.Placed = False
        Me.Ex_FullHeightSolid0.PlacedLeft = 0
        Me.Ex_FullHeightSolid0.PlacedLevel = CType(0, Short)
        Me.Ex_FullHeightSolid0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_FullHeightSolid0.PlacedTop = 0
        Me.Ex_FullHeightSolid0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_FullHeightSolid0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_FullHeightSolid0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_FullHeightSolid0.Size = New System.Drawing.Size(154, 105)
        Me.Ex_FullHeightSolid0.StackOnLevel = CType(0, Short)
        Me.Ex_FullHeightSolid0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_FullHeightSolid0.TabIndex = 159
        Me.Ex_FullHeightSolid0.Tag = "35"
        Me.Ex_FullHeightSolid0.TileBottom = 0
        Me.Ex_FullHeightSolid0.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_FullHeightSolid0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_FullHeightSolid0.VeritcalPosition = 0
        Me.Ex_FullHeightSolid0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_FullHeightSolid0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage37
        '
        Me.TabPage37.AutoScrollMargin = New System.Drawing.Size(0, 13)
        Me.TabPage37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage37.Controls.Add(Me.Ex_SolidA35)
        Me.TabPage37.Controls.Add(Me.Label233)
        Me.TabPage37.Controls.Add(Me.Ex_SolidA41)
        Me.TabPage37.Controls.Add(Me.Ex_SolidA22)
        Me.TabPage37.Controls.Add(Me.Ex_SolidA28)
        Me.TabPage37.Controls.Add(Me.Ex_SolidA6)
        Me.TabPage37.Controls.Add(Me.Ex_SolidA21)
        Me.TabPage37.Controls.Add(Me.Ex_SolidA27)
        Me.TabPage37.Location = New System.Drawing.Point(4, 24)
        Me.TabPage37.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage37.Name = "TabPage37"
        Me.TabPage37.Size = New System.Drawing.Size(389, 462)
        Me.TabPage37.TabIndex = 3
        Me.TabPage37.Text = "UAESD"
        Me.TabPage37.UseVisualStyleBackColor = True
        '
        'Ex_SolidA35
        '
        Me.Ex_SolidA35.ACADColor = "999"
        Me.Ex_SolidA35.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA35.Caption = "35'' H"
        Me.Ex_SolidA35.Complete = False
        Me.Ex_SolidA35.Imported = False
        Me.Ex_SolidA35.Index = CType(0, Short)
        Me.Ex_SolidA35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA35.Level = CType(0, Short)
        Me.Ex_SolidA35.Location = New System.Drawing.Point(13, 309)
        Me.Ex_SolidA35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA35.Name = "Ex_SolidA35"
        Me.Ex_SolidA35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA35.PartNumber = Nothing
        Me.Ex_SolidA35.Picture = Nothing
        Me.Ex_SolidA35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA35.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA35.Placed = False
        Me.Ex_SolidA35.PlacedLeft = 0
        Me.Ex_SolidA35.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA35.PlacedTop = 0
        Me.Ex_SolidA35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_SolidA35.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA35.TabIndex = 166
        Me.Ex_SolidA35.Tag = "35"
        Me.Ex_SolidA35.TileBottom = 0
        Me.Ex_SolidA35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_SolidA35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA35.VeritcalPosition = 0
        Me.Ex_SolidA35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.BackColor = System.Drawing.Color.Transparent
        Me.Label233.Location = New System.Drawing.Point(61, 13)
        Me.Label233.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(189, 13)
        Me.Label233.TabIndex = 165
        Me.Label233.Text = "Solid Fascia for Freestanding (UAESD)"
        '
        'Ex_SolidA41
        '
        Me.Ex_SolidA41.ACADColor = "999"
        Me.Ex_SolidA41.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA41.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA41.Caption = "41'' H"
        Me.Ex_SolidA41.Complete = False
        Me.Ex_SolidA41.Imported = False
        Me.Ex_SolidA41.Index = CType(0, Short)
        Me.Ex_SolidA41.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA41.Level = CType(0, Short)
        Me.Ex_SolidA41.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidA41.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA41.Name = "Ex_SolidA41"
        Me.Ex_SolidA41.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA41.PartNumber = Nothing
        Me.Ex_SolidA41.Picture = Nothing
        Me.Ex_SolidA41.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA41.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA41.Placed = False
        Me.Ex_SolidA41.PlacedLeft = 0
        Me.Ex_SolidA41.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA41.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA41.PlacedTop = 0
        Me.Ex_SolidA41.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA41.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA41.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA41.Size = New System.Drawing.Size(154, 123)
        Me.Ex_SolidA41.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA41.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA41.TabIndex = 160
        Me.Ex_SolidA41.Tag = "41"
        Me.Ex_SolidA41.TileBottom = 0
        Me.Ex_SolidA41.TileHeight = TDIPAD.TileHeights.TH_41
        Me.Ex_SolidA41.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA41.VeritcalPosition = 0
        Me.Ex_SolidA41.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA41.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidA22
        '
        Me.Ex_SolidA22.ACADColor = "999"
        Me.Ex_SolidA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA22.Caption = "22'' H"
        Me.Ex_SolidA22.Complete = False
        Me.Ex_SolidA22.Imported = False
        Me.Ex_SolidA22.Index = CType(0, Short)
        Me.Ex_SolidA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA22.Level = CType(0, Short)
        Me.Ex_SolidA22.Location = New System.Drawing.Point(13, 83)
        Me.Ex_SolidA22.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA22.Name = "Ex_SolidA22"
        Me.Ex_SolidA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA22.PartNumber = Nothing
        Me.Ex_SolidA22.Picture = Nothing
        Me.Ex_SolidA22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA22.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA22.Placed = False
        Me.Ex_SolidA22.PlacedLeft = 0
        Me.Ex_SolidA22.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA22.PlacedTop = 0
        Me.Ex_SolidA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA22.Size = New System.Drawing.Size(154, 66)
        Me.Ex_SolidA22.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA22.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA22.TabIndex = 158
        Me.Ex_SolidA22.Tag = "22"
        Me.Ex_SolidA22.TileBottom = 0
        Me.Ex_SolidA22.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_SolidA22.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA22.VeritcalPosition = 0
        Me.Ex_SolidA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidA28
        '
        Me.Ex_SolidA28.ACADColor = "999"
        Me.Ex_SolidA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA28.Caption = "28'' H"
        Me.Ex_SolidA28.Complete = False
        Me.Ex_SolidA28.Imported = False
        Me.Ex_SolidA28.Index = CType(0, Short)
        Me.Ex_SolidA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA28.Level = CType(0, Short)
        Me.Ex_SolidA28.Location = New System.Drawing.Point(13, 184)
        Me.Ex_SolidA28.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA28.Name = "Ex_SolidA28"
        Me.Ex_SolidA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA28.PartNumber = Nothing
        Me.Ex_SolidA28.Picture = Nothing
        Me.Ex_SolidA28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA28.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA28.Placed = False
        Me.Ex_SolidA28.PlacedLeft = 0
        Me.Ex_SolidA28.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA28.PlacedTop = 0
        Me.Ex_SolidA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA28.Size = New System.Drawing.Size(154, 84)
        Me.Ex_SolidA28.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA28.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA28.TabIndex = 156
        Me.Ex_SolidA28.Tag = "28"
        Me.Ex_SolidA28.TileBottom = 0
        Me.Ex_SolidA28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_SolidA28.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA28.VeritcalPosition = 0
        Me.Ex_SolidA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidA6
        '
        Me.Ex_SolidA6.ACADColor = "999"
        Me.Ex_SolidA6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA6.Caption = "6'' H"
        Me.Ex_SolidA6.Complete = False
        Me.Ex_SolidA6.Imported = False
        Me.Ex_SolidA6.Index = CType(0, Short)
        Me.Ex_SolidA6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA6.Level = CType(0, Short)
        Me.Ex_SolidA6.Location = New System.Drawing.Point(13, 46)
        Me.Ex_SolidA6.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA6.Name = "Ex_SolidA6"
        Me.Ex_SolidA6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA6.PartNumber = Nothing
        Me.Ex_SolidA6.Picture = Nothing
        Me.Ex_SolidA6.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA6.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA6.Placed = False
        Me.Ex_SolidA6.PlacedLeft = 0
        Me.Ex_SolidA6.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA6.PlacedTop = 0
        Me.Ex_SolidA6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA6.Size = New System.Drawing.Size(154, 18)
        Me.Ex_SolidA6.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA6.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA6.TabIndex = 150
        Me.Ex_SolidA6.Tag = "6"
        Me.Ex_SolidA6.TileBottom = 0
        Me.Ex_SolidA6.TileHeight = TDIPAD.TileHeights.TH_6
        Me.Ex_SolidA6.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA6.VeritcalPosition = 0
        Me.Ex_SolidA6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidA21
        '
        Me.Ex_SolidA21.ACADColor = "999"
        Me.Ex_SolidA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA21.Caption = "21'' H"
        Me.Ex_SolidA21.Complete = False
        Me.Ex_SolidA21.Imported = False
        Me.Ex_SolidA21.Index = CType(0, Short)
        Me.Ex_SolidA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA21.Level = CType(0, Short)
        Me.Ex_SolidA21.Location = New System.Drawing.Point(13, 83)
        Me.Ex_SolidA21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA21.Name = "Ex_SolidA21"
        Me.Ex_SolidA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA21.PartNumber = Nothing
        Me.Ex_SolidA21.Picture = Nothing
        Me.Ex_SolidA21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA21.Placed = False
        Me.Ex_SolidA21.PlacedLeft = 0
        Me.Ex_SolidA21.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA21.PlacedTop = 0
        Me.Ex_SolidA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_SolidA21.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA21.TabIndex = 154
        Me.Ex_SolidA21.Tag = "21"
        Me.Ex_SolidA21.TileBottom = 0
        Me.Ex_SolidA21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_SolidA21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA21.VeritcalPosition = 0
        Me.Ex_SolidA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA21.Visible = False
        Me.Ex_SolidA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidA27
        '
        Me.Ex_SolidA27.ACADColor = "999"
        Me.Ex_SolidA27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidA27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidA27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidA27.Caption = "27'' H"
        Me.Ex_SolidA27.Complete = False
        Me.Ex_SolidA27.Imported = False
        Me.Ex_SolidA27.Index = CType(0, Short)
        Me.Ex_SolidA27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidA27.Level = CType(0, Short)
        Me.Ex_SolidA27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidA27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidA27.Name = "Ex_SolidA27"
        Me.Ex_SolidA27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA27.PartNumber = Nothing
        Me.Ex_SolidA27.Picture = Nothing
        Me.Ex_SolidA27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidA27.Placed = False
        Me.Ex_SolidA27.PlacedLeft = 0
        Me.Ex_SolidA27.PlacedLevel = CType(0, Short)
        Me.Ex_SolidA27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidA27.PlacedTop = 0
        Me.Ex_SolidA27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidA27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidA27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidA27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_SolidA27.StackOnLevel = CType(0, Short)
        Me.Ex_SolidA27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidA27.TabIndex = 151
        Me.Ex_SolidA27.Tag = "27"
        Me.Ex_SolidA27.TileBottom = 0
        Me.Ex_SolidA27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_SolidA27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidA27.VeritcalPosition = 0
        Me.Ex_SolidA27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidA27.Visible = False
        Me.Ex_SolidA27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage22
        '
        Me.TabPage22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub
End Class
