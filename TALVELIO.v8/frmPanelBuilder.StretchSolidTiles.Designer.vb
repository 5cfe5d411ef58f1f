Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        TabPage22.Controls.Add(Ex_StretchSolid41)
        TabPage22.Controls.Add(Ex_StretchSolid35)
        TabPage22.Controls.Add(Ex_StretchSolid27)
        TabPage22.Controls.Add(Ex_StretchSolid28)
        TabPage22.Controls.Add(Ex_StretchSolid22)
        TabPage22.Controls.Add(Ex_StretchSolid6)
        TabPage22.Controls.Add(Label53)
        TabPage22.Controls.Add(Ex_StretchSolid21)
        TabPage22.Location = New System.Drawing.Point(4, 24)
        TabPage22.Margin = New System.Windows.Forms.Padding(4)
        TabPage22.Name = "TabPage22"
        TabPage22.Size = New System.Drawing.Size(389, 462)
        TabPage22.TabIndex = 4
        TabPage22.Text = "UNYSD"
        TabPage22.UseVisualStyleBackColor = True
        '
        'Ex_StretchSolid41
        '
        Ex_StretchSolid41.ACADColor = "999"
        Ex_StretchSolid41.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid41.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid41.Caption = "41'' H"
        Ex_StretchSolid41.Complete = False
        Ex_StretchSolid41.Imported = False
        Ex_StretchSolid41.Index = CType(0, Short)
        Ex_StretchSolid41.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid41.Level = CType(0, Short)
        Ex_StretchSolid41.Location = New System.Drawing.Point(187, 46)
        Ex_StretchSolid41.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid41.Name = "Ex_StretchSolid41"
        Ex_StretchSolid41.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid41.PartNumber = Nothing
        Ex_StretchSolid41.Picture = Nothing
        Ex_StretchSolid41.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid41.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid41.Placed = False
        Ex_StretchSolid41.PlacedLeft = 0
        Ex_StretchSolid41.PlacedLevel = CType(0, Short)
        Ex_StretchSolid41.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid41.PlacedTop = 0
        Ex_StretchSolid41.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid41.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid41.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid41.Size = New System.Drawing.Size(154, 123)
        Ex_StretchSolid41.StackOnLevel = CType(0, Short)
        Ex_StretchSolid41.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid41.TabIndex = 236
        Ex_StretchSolid41.Tag = "41"
        Ex_StretchSolid41.TileBottom = 0
        Ex_StretchSolid41.TileHeight = TDIPAD.TileHeights.TH_41
        Ex_StretchSolid41.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid41.VeritcalPosition = 0
        Ex_StretchSolid41.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid41.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolid35
        '
        Ex_StretchSolid35.ACADColor = "999"
        Ex_StretchSolid35.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid35.Caption = "35'' H"
        Ex_StretchSolid35.Complete = False
        Ex_StretchSolid35.Imported = False
        Ex_StretchSolid35.Index = CType(0, Short)
        Ex_StretchSolid35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid35.Level = CType(0, Short)
        Ex_StretchSolid35.Location = New System.Drawing.Point(13, 309)
        Ex_StretchSolid35.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid35.Name = "Ex_StretchSolid35"
        Ex_StretchSolid35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid35.PartNumber = Nothing
        Ex_StretchSolid35.Picture = Nothing
        Ex_StretchSolid35.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid35.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid35.Placed = False
        Ex_StretchSolid35.PlacedLeft = 0
        Ex_StretchSolid35.PlacedLevel = CType(0, Short)
        Ex_StretchSolid35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid35.PlacedTop = 0
        Ex_StretchSolid35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid35.Size = New System.Drawing.Size(154, 105)
        Ex_StretchSolid35.StackOnLevel = CType(0, Short)
        Ex_StretchSolid35.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid35.TabIndex = 235
        Ex_StretchSolid35.Tag = "35"
        Ex_StretchSolid35.TileBottom = 0
        Ex_StretchSolid35.TileHeight = TDIPAD.TileHeights.TH_35
        Ex_StretchSolid35.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid35.VeritcalPosition = 0
        Ex_StretchSolid35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolid27
        '
        Ex_StretchSolid27.ACADColor = "999"
        Ex_StretchSolid27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid27.Caption = "27'' H"
        Ex_StretchSolid27.Complete = False
        Ex_StretchSolid27.Imported = False
        Ex_StretchSolid27.Index = CType(0, Short)
        Ex_StretchSolid27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid27.Level = CType(0, Short)
        Ex_StretchSolid27.Location = New System.Drawing.Point(187, 46)
        Ex_StretchSolid27.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid27.Name = "Ex_StretchSolid27"
        Ex_StretchSolid27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid27.PartNumber = Nothing
        Ex_StretchSolid27.Picture = Nothing
        Ex_StretchSolid27.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid27.Placed = False
        Ex_StretchSolid27.PlacedLeft = 0
        Ex_StretchSolid27.PlacedLevel = CType(0, Short)
        Ex_StretchSolid27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid27.PlacedTop = 0
        Ex_StretchSolid27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid27.Size = New System.Drawing.Size(154, 81)
        Ex_StretchSolid27.StackOnLevel = CType(0, Short)
        Ex_StretchSolid27.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid27.TabIndex = 233
        Ex_StretchSolid27.Tag = "27"
        Ex_StretchSolid27.TileBottom = 0
        Ex_StretchSolid27.TileHeight = TDIPAD.TileHeights.TH_27
        Ex_StretchSolid27.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid27.VeritcalPosition = 0
        Ex_StretchSolid27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid27.Visible = False
        Ex_StretchSolid27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolid28
        '
        Ex_StretchSolid28.ACADColor = "999"
        Ex_StretchSolid28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid28.Caption = "28'' H"
        Ex_StretchSolid28.Complete = False
        Ex_StretchSolid28.Imported = False
        Ex_StretchSolid28.Index = CType(0, Short)
        Ex_StretchSolid28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid28.Level = CType(0, Short)
        Ex_StretchSolid28.Location = New System.Drawing.Point(13, 184)
        Ex_StretchSolid28.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid28.Name = "Ex_StretchSolid28"
        Ex_StretchSolid28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid28.PartNumber = Nothing
        Ex_StretchSolid28.Picture = Nothing
        Ex_StretchSolid28.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid28.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid28.Placed = False
        Ex_StretchSolid28.PlacedLeft = 0
        Ex_StretchSolid28.PlacedLevel = CType(0, Short)
        Ex_StretchSolid28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid28.PlacedTop = 0
        Ex_StretchSolid28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid28.Size = New System.Drawing.Size(154, 84)
        Ex_StretchSolid28.StackOnLevel = CType(0, Short)
        Ex_StretchSolid28.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid28.TabIndex = 232
        Ex_StretchSolid28.Tag = "28"
        Ex_StretchSolid28.TileBottom = 0
        Ex_StretchSolid28.TileHeight = TDIPAD.TileHeights.TH_28
        Ex_StretchSolid28.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid28.VeritcalPosition = 0
        Ex_StretchSolid28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolid22
        '
        Ex_StretchSolid22.ACADColor = "999"
        Ex_StretchSolid22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid22.Caption = "22'' H"
        Ex_StretchSolid22.Complete = False
        Ex_StretchSolid22.Imported = False
        Ex_StretchSolid22.Index = CType(0, Short)
        Ex_StretchSolid22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid22.Level = CType(0, Short)
        Ex_StretchSolid22.Location = New System.Drawing.Point(13, 83)
        Ex_StretchSolid22.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid22.Name = "Ex_StretchSolid22"
        Ex_StretchSolid22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid22.PartNumber = Nothing
        Ex_StretchSolid22.Picture = Nothing
        Ex_StretchSolid22.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid22.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid22.Placed = False
        Ex_StretchSolid22.PlacedLeft = 0
        Ex_StretchSolid22.PlacedLevel = CType(0, Short)
        Ex_StretchSolid22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid22.PlacedTop = 0
        Ex_StretchSolid22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid22.Size = New System.Drawing.Size(154, 66)
        Ex_StretchSolid22.StackOnLevel = CType(0, Short)
        Ex_StretchSolid22.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid22.TabIndex = 231
        Ex_StretchSolid22.Tag = "22"
        Ex_StretchSolid22.TileBottom = 0
        Ex_StretchSolid22.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_StretchSolid22.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid22.VeritcalPosition = 0
        Ex_StretchSolid22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolid6
        '
        Ex_StretchSolid6.ACADColor = "999"
        Ex_StretchSolid6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid6.Caption = "6'' H"
        Ex_StretchSolid6.Complete = False
        Ex_StretchSolid6.Imported = False
        Ex_StretchSolid6.Index = CType(0, Short)
        Ex_StretchSolid6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid6.Level = CType(0, Short)
        Ex_StretchSolid6.Location = New System.Drawing.Point(13, 46)
        Ex_StretchSolid6.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid6.Name = "Ex_StretchSolid6"
        Ex_StretchSolid6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid6.PartNumber = Nothing
        Ex_StretchSolid6.Picture = Nothing
        Ex_StretchSolid6.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid6.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid6.Placed = False
        Ex_StretchSolid6.PlacedLeft = 0
        Ex_StretchSolid6.PlacedLevel = CType(0, Short)
        Ex_StretchSolid6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid6.PlacedTop = 0
        Ex_StretchSolid6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid6.Size = New System.Drawing.Size(154, 18)
        Ex_StretchSolid6.StackOnLevel = CType(0, Short)
        Ex_StretchSolid6.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid6.TabIndex = 230
        Ex_StretchSolid6.Tag = "6"
        Ex_StretchSolid6.TileBottom = 0
        Ex_StretchSolid6.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_StretchSolid6.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid6.VeritcalPosition = 0
        Ex_StretchSolid6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label53
        '
        Label53.AutoSize = True
        Label53.BackColor = System.Drawing.Color.Transparent
        Label53.Location = New System.Drawing.Point(89, 13)
        Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(148, 13)
        Label53.TabIndex = 167
        Label53.Text = "Stretch Solid Fascia (UNYSD)"
        '
        'Ex_StretchSolid21
        '
        Ex_StretchSolid21.ACADColor = "999"
        Ex_StretchSolid21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolid21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolid21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolid21.Caption = "21'' H"
        Ex_StretchSolid21.Complete = False
        Ex_StretchSolid21.Imported = False
        Ex_StretchSolid21.Index = CType(0, Short)
        Ex_StretchSolid21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolid21.Level = CType(0, Short)
        Ex_StretchSolid21.Location = New System.Drawing.Point(13, 87)
        Ex_StretchSolid21.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolid21.Name = "Ex_StretchSolid21"
        Ex_StretchSolid21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid21.PartNumber = Nothing
        Ex_StretchSolid21.Picture = Nothing
        Ex_StretchSolid21.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolid21.Placed = False
        Ex_StretchSolid21.PlacedLeft = 0
        Ex_StretchSolid21.PlacedLevel = CType(0, Short)
        Ex_StretchSolid21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolid21.PlacedTop = 0
        Ex_StretchSolid21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolid21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolid21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolid21.Size = New System.Drawing.Size(154, 63)
        Ex_StretchSolid21.StackOnLevel = CType(0, Short)
        Ex_StretchSolid21.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolid21.TabIndex = 234
        Ex_StretchSolid21.Tag = "21"
        Ex_StretchSolid21.TileBottom = 0
        Ex_StretchSolid21.TileHeight = TDIPAD.TileHeights.TH_21
        Ex_StretchSolid21.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolid21.VeritcalPosition = 0
        Ex_StretchSolid21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolid21.Visible = False
        Ex_StretchSolid21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage23
        '
        TabPage23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage23.Controls.Add(Ex_StretchSolidA35)
        TabPage23.Controls.Add(Ex_StretchSolidA41)
        TabPage23.Controls.Add(Ex_StretchSolidA22)
        TabPage23.Controls.Add(Ex_StretchSolidA28)
        TabPage23.Controls.Add(Ex_StretchSolidA21)
        TabPage23.Controls.Add(Ex_StretchSolidA27)
        TabPage23.Controls.Add(Ex_StretchSolidA6)
        TabPage23.Controls.Add(Label52)
        TabPage23.Location = New System.Drawing.Point(4, 24)
        TabPage23.Margin = New System.Windows.Forms.Padding(4)
        TabPage23.Name = "TabPage23"
        TabPage23.Size = New System.Drawing.Size(389, 462)
        TabPage23.TabIndex = 5
        TabPage23.Text = "UAYSD "
        TabPage23.UseVisualStyleBackColor = True
        '
        'Ex_StretchSolidA35
        '
        Ex_StretchSolidA35.ACADColor = "999"
        Ex_StretchSolidA35.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA35.Caption = "35'' H"
        Ex_StretchSolidA35.Complete = False
        Ex_StretchSolidA35.Imported = False
        Ex_StretchSolidA35.Index = CType(0, Short)
        Ex_StretchSolidA35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA35.Level = CType(0, Short)
        Ex_StretchSolidA35.Location = New System.Drawing.Point(13, 309)
        Ex_StretchSolidA35.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA35.Name = "Ex_StretchSolidA35"
        Ex_StretchSolidA35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA35.PartNumber = Nothing
        Ex_StretchSolidA35.Picture = Nothing
        Ex_StretchSolidA35.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA35.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA35.Placed = False
        Ex_StretchSolidA35.PlacedLeft = 0
        Ex_StretchSolidA35.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA35.PlacedTop = 0
        Ex_StretchSolidA35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA35.Size = New System.Drawing.Size(154, 105)
        Ex_StretchSolidA35.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA35.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA35.TabIndex = 173
        Ex_StretchSolidA35.Tag = "35"
        Ex_StretchSolidA35.TileBottom = 0
        Ex_StretchSolidA35.TileHeight = TDIPAD.TileHeights.TH_35
        Ex_StretchSolidA35.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA35.VeritcalPosition = 0
        Ex_StretchSolidA35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolidA41
        '
        Ex_StretchSolidA41.ACADColor = "999"
        Ex_StretchSolidA41.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA41.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA41.Caption = "41'' H"
        Ex_StretchSolidA41.Complete = False
        Ex_StretchSolidA41.Imported = False
        Ex_StretchSolidA41.Index = CType(0, Short)
        Ex_StretchSolidA41.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA41.Level = CType(0, Short)
        Ex_StretchSolidA41.Location = New System.Drawing.Point(187, 46)
        Ex_StretchSolidA41.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA41.Name = "Ex_StretchSolidA41"
        Ex_StretchSolidA41.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA41.PartNumber = Nothing
        Ex_StretchSolidA41.Picture = Nothing
        Ex_StretchSolidA41.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA41.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA41.Placed = False
        Ex_StretchSolidA41.PlacedLeft = 0
        Ex_StretchSolidA41.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA41.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA41.PlacedTop = 0
        Ex_StretchSolidA41.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA41.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA41.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA41.Size = New System.Drawing.Size(154, 123)
        Ex_StretchSolidA41.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA41.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA41.TabIndex = 172
        Ex_StretchSolidA41.Tag = "41"
        Ex_StretchSolidA41.TileBottom = 0
        Ex_StretchSolidA41.TileHeight = TDIPAD.TileHeights.TH_41
        Ex_StretchSolidA41.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA41.VeritcalPosition = 0
        Ex_StretchSolidA41.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA41.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolidA22
        '
        Ex_StretchSolidA22.ACADColor = "999"
        Ex_StretchSolidA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA22.Caption = "22'' H"
        Ex_StretchSolidA22.Complete = False
        Ex_StretchSolidA22.Imported = False
        Ex_StretchSolidA22.Index = CType(0, Short)
        Ex_StretchSolidA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA22.Level = CType(0, Short)
        Ex_StretchSolidA22.Location = New System.Drawing.Point(13, 83)
        Ex_StretchSolidA22.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA22.Name = "Ex_StretchSolidA22"
        Ex_StretchSolidA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA22.PartNumber = Nothing
        Ex_StretchSolidA22.Picture = Nothing
        Ex_StretchSolidA22.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA22.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA22.Placed = False
        Ex_StretchSolidA22.PlacedLeft = 0
        Ex_StretchSolidA22.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA22.PlacedTop = 0
        Ex_StretchSolidA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA22.Size = New System.Drawing.Size(154, 66)
        Ex_StretchSolidA22.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA22.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA22.TabIndex = 171
        Ex_StretchSolidA22.Tag = "22"
        Ex_StretchSolidA22.TileBottom = 0
        Ex_StretchSolidA22.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_StretchSolidA22.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA22.VeritcalPosition = 0
        Ex_StretchSolidA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolidA28
        '
        Ex_StretchSolidA28.ACADColor = "999"
        Ex_StretchSolidA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA28.Caption = "28'' H"
        Ex_StretchSolidA28.Complete = False
        Ex_StretchSolidA28.Imported = False
        Ex_StretchSolidA28.Index = CType(0, Short)
        Ex_StretchSolidA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA28.Level = CType(0, Short)
        Ex_StretchSolidA28.Location = New System.Drawing.Point(13, 184)
        Ex_StretchSolidA28.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA28.Name = "Ex_StretchSolidA28"
        Ex_StretchSolidA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA28.PartNumber = Nothing
        Ex_StretchSolidA28.Picture = Nothing
        Ex_StretchSolidA28.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA28.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA28.Placed = False
        Ex_StretchSolidA28.PlacedLeft = 0
        Ex_StretchSolidA28.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA28.PlacedTop = 0
        Ex_StretchSolidA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA28.Size = New System.Drawing.Size(154, 84)
        Ex_StretchSolidA28.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA28.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA28.TabIndex = 170
        Ex_StretchSolidA28.Tag = "28"
        Ex_StretchSolidA28.TileBottom = 0
        Ex_StretchSolidA28.TileHeight = TDIPAD.TileHeights.TH_28
        Ex_StretchSolidA28.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA28.VeritcalPosition = 0
        Ex_StretchSolidA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolidA21
        '
        Ex_StretchSolidA21.ACADColor = "999"
        Ex_StretchSolidA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA21.Caption = "21'' H"
        Ex_StretchSolidA21.Complete = False
        Ex_StretchSolidA21.Imported = False
        Ex_StretchSolidA21.Index = CType(0, Short)
        Ex_StretchSolidA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA21.Level = CType(0, Short)
        Ex_StretchSolidA21.Location = New System.Drawing.Point(13, 87)
        Ex_StretchSolidA21.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA21.Name = "Ex_StretchSolidA21"
        Ex_StretchSolidA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA21.PartNumber = Nothing
        Ex_StretchSolidA21.Picture = Nothing
        Ex_StretchSolidA21.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA21.Placed = False
        Ex_StretchSolidA21.PlacedLeft = 0
        Ex_StretchSolidA21.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA21.PlacedTop = 0
        Ex_StretchSolidA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA21.Size = New System.Drawing.Size(154, 63)
        Ex_StretchSolidA21.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA21.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA21.TabIndex = 169
        Ex_StretchSolidA21.Tag = "21"
        Ex_StretchSolidA21.TileBottom = 0
        Ex_StretchSolidA21.TileHeight = TDIPAD.TileHeights.TH_21
        Ex_StretchSolidA21.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA21.VeritcalPosition = 0
        Ex_StretchSolidA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA21.Visible = False
        Ex_StretchSolidA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolidA27
        '
        Ex_StretchSolidA27.ACADColor = "999"
        Ex_StretchSolidA27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA27.Caption = "27'' H"
        Ex_StretchSolidA27.Complete = False
        Ex_StretchSolidA27.Imported = False
        Ex_StretchSolidA27.Index = CType(0, Short)
        Ex_StretchSolidA27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA27.Level = CType(0, Short)
        Ex_StretchSolidA27.Location = New System.Drawing.Point(187, 46)
        Ex_StretchSolidA27.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA27.Name = "Ex_StretchSolidA27"
        Ex_StretchSolidA27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA27.PartNumber = Nothing
        Ex_StretchSolidA27.Picture = Nothing
        Ex_StretchSolidA27.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA27.Placed = False
        Ex_StretchSolidA27.PlacedLeft = 0
        Ex_StretchSolidA27.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA27.PlacedTop = 0
        Ex_StretchSolidA27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA27.Size = New System.Drawing.Size(154, 81)
        Ex_StretchSolidA27.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA27.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA27.TabIndex = 168
        Ex_StretchSolidA27.Tag = "27"
        Ex_StretchSolidA27.TileBottom = 0
        Ex_StretchSolidA27.TileHeight = TDIPAD.TileHeights.TH_27
        Ex_StretchSolidA27.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA27.VeritcalPosition = 0
        Ex_StretchSolidA27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA27.Visible = False
        Ex_StretchSolidA27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_StretchSolidA6
        '
        Ex_StretchSolidA6.ACADColor = "999"
        Ex_StretchSolidA6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_StretchSolidA6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_StretchSolidA6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_StretchSolidA6.Caption = "6'' H"
        Ex_StretchSolidA6.Complete = False
        Ex_StretchSolidA6.Imported = False
        Ex_StretchSolidA6.Index = CType(0, Short)
        Ex_StretchSolidA6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_StretchSolidA6.Level = CType(0, Short)
        Ex_StretchSolidA6.Location = New System.Drawing.Point(13, 46)
        Ex_StretchSolidA6.Margin = New System.Windows.Forms.Padding(5)
        Ex_StretchSolidA6.Name = "Ex_StretchSolidA6"
        Ex_StretchSolidA6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA6.PartNumber = Nothing
        Ex_StretchSolidA6.Picture = Nothing
        Ex_StretchSolidA6.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA6.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_StretchSolidA6.Placed = False
        Ex_StretchSolidA6.PlacedLeft = 0
        Ex_StretchSolidA6.PlacedLevel = CType(0, Short)
        Ex_StretchSolidA6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_StretchSolidA6.PlacedTop = 0
        Ex_StretchSolidA6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_StretchSolidA6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_StretchSolidA6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_StretchSolidA6.Size = New System.Drawing.Size(154, 18)
        Ex_StretchSolidA6.StackOnLevel = CType(0, Short)
        Ex_StretchSolidA6.StretchSide = TDIPAD.StrecthSides.N
        Ex_StretchSolidA6.TabIndex = 167
        Ex_StretchSolidA6.Tag = "6"
        Ex_StretchSolidA6.TileBottom = 0
        Ex_StretchSolidA6.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_StretchSolidA6.Type = TDIPAD.TileTypes.None_PT
        Ex_StretchSolidA6.VeritcalPosition = 0
        Ex_StretchSolidA6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_StretchSolidA6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.BackColor = System.Drawing.Color.Transparent
        Label52.Location = New System.Drawing.Point(37, 13)
        Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(226, 13)
        Label52.TabIndex = 166
        Label52.Text = "Stretch Solid Fascia for Freestanding (UAYSD)"
        '
        'Tab_Page8
        '
        Tab_Page8.Controls.Add(TabPage14)
        Tab_Page8.Controls.Add(TabPage32)
        Tab_Page8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Tab_Page8.Location = New System.Drawing.Point(403, 78)
        Tab_Page8.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page8.Name = "Tab_Page8"
        Tab_Page8.Padding = New System.Drawing.Point(12, 3)
        Tab_Page8.SelectedIndex = 0
        Tab_Page8.Size = New System.Drawing.Size(397, 490)
        Tab_Page8.TabIndex = 86
        Tab_Page8.TabStop = False
        Tab_Page8.Tag = "8"
        '
        'TabPage14
        '
        TabPage14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage14.Controls.Add(TabControl3)
        TabPage14.Location = New System.Drawing.Point(4, 22)
        TabPage14.Margin = New System.Windows.Forms.Padding(4)
        TabPage14.Name = "TabPage14"
        TabPage14.Size = New System.Drawing.Size(389, 464)
        TabPage14.TabIndex = 1
        TabPage14.Text = "Metal Power/Comm"
        TabPage14.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        TabControl3.Controls.Add(TabPage11)
        TabControl3.Controls.Add(TabPage29)
        TabControl3.Location = New System.Drawing.Point(0, 0)
        TabControl3.Margin = New System.Windows.Forms.Padding(4)
        TabControl3.Name = "TabControl3"
        TabControl3.Padding = New System.Drawing.Point(45, 3)
        TabControl3.SelectedIndex = 0
        TabControl3.Size = New System.Drawing.Size(391, 461)
        TabControl3.TabIndex = 227
        '
        'TabPage11
        '
        TabPage11.AutoScroll = True
        TabPage11.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage11.BackColor = System.Drawing.Color.White
        TabPage11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage11.Controls.Add(Ex_MetalPowerL4)
        TabPage11.Controls.Add(Ex_MetalPowerL35)
        TabPage11.Controls.Add(Label42)
        TabPage11.Controls.Add(Ex_MetalPowerL28)
        TabPage11.Controls.Add(Ex_MetalPowerL1)
        TabPage11.Controls.Add(Ex_MetalPowerL27)
        TabPage11.Controls.Add(Ex_MetalPowerL0)
        TabPage11.Controls.Add(Ex_MetalPowerL2)
        TabPage11.Controls.Add(Ex_MetalPowerL21)
        TabPage11.Location = New System.Drawing.Point(4, 22)
        TabPage11.Margin = New System.Windows.Forms.Padding(4)
        TabPage11.Name = "TabPage11"
        TabPage11.Padding = New System.Windows.Forms.Padding(4)
        TabPage11.Size = New System.Drawing.Size(383, 435)
        TabPage11.TabIndex = 0
        TabPage11.Text = "UNELCM"
        '
        'Ex_MetalPowerL4
        '
        Ex_MetalPowerL4.ACADColor = "999"
        Ex_MetalPowerL4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalPowerL4.BackgroundImage = My.Resources.Resources.SolidPower37
        Ex_MetalPowerL4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalPowerL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalPowerL4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalPowerL4.Caption = "37'' H"
        Ex_MetalPowerL4.Complete = False
        Ex_MetalPowerL4.Imported = False
        Ex_MetalPowerL4.Index = CType(0, Short)
        Ex_MetalPowerL4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalPowerL4.Level = CType(0, Short)
        Ex_MetalPowerL4.Location = New System.Drawing.Point(187, 46)
        Ex_MetalPowerL4.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalPowerL4.Name = "Ex_MetalPowerL4"
        Ex_MetalPowerL4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalPowerL4.PartNumber = Nothing
        Ex_MetalPowerL4.Picture = My.Resources.Resources.SolidPower37
        Ex_MetalPowerL4.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalPowerL4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_MetalPowerL4.Placed = False
        Ex_MetalPowerL4.PlacedLeft = 0
        Ex_MetalPowerL4.PlacedLevel = CType(0, Short)
        Ex_MetalPowerL4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalPowerL4.PlacedTop = 0
        Ex_MetalPowerL4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalPowerL4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalPowerL4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalPowerL4.Size = New System.Drawing.Size(154, 111)
        Ex_MetalPowerL4.StackOnLevel = CType(0, Short)
        Ex_MetalPowerL4.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalPowerL4.TabIndex = 204
        Ex_MetalPowerL4.Tag = "37"
        Ex_MetalPowerL4.TileBottom = 0
        Ex_MetalPowerL4.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_MetalPowerL4.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalPowerL4.VeritcalPosition = 0
        Ex_MetalPowerL4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalPowerL4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerL35
        '
        Ex_MetalPowerL35.ACADColor = "999"
        Ex_MetalPowerL35.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalPowerL35.BackgroundImage = My.Resources.Resources.SolidPower37
        Ex_MetalPowerL35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalPowerL35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalPowerL35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalPowerL35.Caption = "35'' H"
        Ex_MetalPowerL35.Complete = False
        Ex_MetalPowerL35.Imported = False
        Ex_MetalPowerL35.Index = CType(0, Short)
        Ex_MetalPowerL35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalPowerL35.Level = CType(0, Short)
        Ex_MetalPowerL35.Location = New System.Drawing.Point(187, 253)
        Ex_MetalPowerL35.Margin = New System.Windows.Forms.Padding(5)
        Ex_MetalPowerL35.Name = "Ex_MetalPowerL35"
        Ex_MetalPowerL35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalPowerL35.PartNumber = Nothing
        Ex_MetalPowerL35.Picture = My.Resources.Resources.SolidPower37
        Ex_MetalPowerL35.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_MetalPowerL35.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_MetalPowerL35.Placed = False
        Ex_MetalPowerL35.PlacedLeft = 0
        Ex_MetalPowerL35.PlacedLevel = CType(0, Short)
        Ex_MetalPowerL35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_MetalPowerL35.PlacedTop = 0
        Ex_MetalPowerL35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_MetalPowerL35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_MetalPowerL35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_MetalPowerL35.Size = New System.Drawing.Size(154, 105)
        Ex_MetalPowerL35.StackOnLevel = CType(0, Short)
        Ex_MetalPowerL35.StretchSide = TDIPAD.StrecthSides.N
        Ex_MetalPowerL35.TabIndex = 231
        Ex_MetalPowerL35.Tag = "35"
        Ex_MetalPowerL35.TileBottom = 0
        Ex_MetalPowerL35.TileHeight = TDIPAD.TileHeights.TH_35
        Ex_MetalPowerL35.Type = TDIPAD.TileTypes.None_PT
        Ex_MetalPowerL35.VeritcalPosition = 0
        Ex_MetalPowerL35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_MetalPowerL35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.BackColor = System.Drawing.Color.Transparent
        Label42.Location = New System.Drawing.Point(64, 13)
        Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(188, 13)
        Label42.TabIndex = 230
        Label42.Text = "Metal Power/Comm Fascia (UNELCM)"
        '
        'Ex_MetalPowerL28
        '
        Ex_MetalPowerL28.ACADColor = "999"
        Ex_MetalPowerL28.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalPowerL28.BackgroundImage = My.Resources.Resources.SolidPower28
        Ex_MetalPowerL28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalPowerL28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalPowerL28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalPowerL28.Caption = "28'' H"
        Ex_MetalPowerL28.Complete = False
        Ex_MetalPowerL28.Imported = False
        Ex_MetalPowerL28.Index = CType(0, Short)
        Ex_MetalPowerL28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalPowerL28.Level = CType(0, Short)
        Ex_MetalPowerL28.Location = New System.Drawing.Point(13, 281)
    End Sub


End Class
