Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        '
        'Ex_SolidPowerD4
        '
        Me.Ex_SolidPowerD4.TabIndex = 214
        Me.Ex_SolidPowerD4.Tag = "37"
        Me.Ex_SolidPowerD4.TileBottom = 0
        Me.Ex_SolidPowerD4.TileHeight = TDIPAD.TileHeights.TH_37
        Me.Ex_SolidPowerD4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD4.VeritcalPosition = 0
        Me.Ex_SolidPowerD4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD0
        '
        Me.Ex_SolidPowerD0.ACADColor = "999"
        Me.Ex_SolidPowerD0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD0.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower7
        Me.Ex_SolidPowerD0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD0.Caption = "7'' H"
        Me.Ex_SolidPowerD0.Complete = False
        Me.Ex_SolidPowerD0.Imported = False
        Me.Ex_SolidPowerD0.Index = CType(0, Short)
        Me.Ex_SolidPowerD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD0.Level = CType(0, Short)
        Me.Ex_SolidPowerD0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_SolidPowerD0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD0.Name = "Ex_SolidPowerD0"
        Me.Ex_SolidPowerD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD0.PartNumber = Nothing
        Me.Ex_SolidPowerD0.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower7
        Me.Ex_SolidPowerD0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerD0.Placed = False
        Me.Ex_SolidPowerD0.PlacedLeft = 0
        Me.Ex_SolidPowerD0.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD0.PlacedTop = 0
        Me.Ex_SolidPowerD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD0.Size = New System.Drawing.Size(154, 21)
        Me.Ex_SolidPowerD0.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD0.TabIndex = 210
        Me.Ex_SolidPowerD0.Tag = "7"
        Me.Ex_SolidPowerD0.TileBottom = 0
        Me.Ex_SolidPowerD0.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_SolidPowerD0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD0.VeritcalPosition = 0
        Me.Ex_SolidPowerD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD3
        '
        Me.Ex_SolidPowerD3.ACADColor = "999"
        Me.Ex_SolidPowerD3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD3.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.Ex_SolidPowerD3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD3.Caption = "28'' H"
        Me.Ex_SolidPowerD3.Complete = False
        Me.Ex_SolidPowerD3.Imported = False
        Me.Ex_SolidPowerD3.Index = CType(0, Short)
        Me.Ex_SolidPowerD3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD3.Level = CType(0, Short)
        Me.Ex_SolidPowerD3.Location = New System.Drawing.Point(13, 281)
        Me.Ex_SolidPowerD3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD3.Name = "Ex_SolidPowerD3"
        Me.Ex_SolidPowerD3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD3.PartNumber = Nothing
        Me.Ex_SolidPowerD3.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.Ex_SolidPowerD3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD3.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerD3.Placed = False
        Me.Ex_SolidPowerD3.PlacedLeft = 0
        Me.Ex_SolidPowerD3.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD3.PlacedTop = 0
        Me.Ex_SolidPowerD3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD3.Size = New System.Drawing.Size(154, 84)
        Me.Ex_SolidPowerD3.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD3.TabIndex = 213
        Me.Ex_SolidPowerD3.Tag = "28"
        Me.Ex_SolidPowerD3.TileBottom = 0
        Me.Ex_SolidPowerD3.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_SolidPowerD3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD3.VeritcalPosition = 0
        Me.Ex_SolidPowerD3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD1
        '
        Me.Ex_SolidPowerD1.ACADColor = "999"
        Me.Ex_SolidPowerD1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD1.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower13
        Me.Ex_SolidPowerD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD1.Caption = "13'' H"
        Me.Ex_SolidPowerD1.Complete = False
        Me.Ex_SolidPowerD1.Imported = False
        Me.Ex_SolidPowerD1.Index = CType(0, Short)
        Me.Ex_SolidPowerD1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD1.Level = CType(0, Short)
        Me.Ex_SolidPowerD1.Location = New System.Drawing.Point(13, 97)
        Me.Ex_SolidPowerD1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD1.Name = "Ex_SolidPowerD1"
        Me.Ex_SolidPowerD1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD1.PartNumber = Nothing
        Me.Ex_SolidPowerD1.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower13
        Me.Ex_SolidPowerD1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD1.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerD1.Placed = False
        Me.Ex_SolidPowerD1.PlacedLeft = 0
        Me.Ex_SolidPowerD1.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD1.PlacedTop = 0
        Me.Ex_SolidPowerD1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD1.Size = New System.Drawing.Size(154, 39)
        Me.Ex_SolidPowerD1.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD1.TabIndex = 211
        Me.Ex_SolidPowerD1.Tag = "13"
        Me.Ex_SolidPowerD1.TileBottom = 0
        Me.Ex_SolidPowerD1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_SolidPowerD1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD1.VeritcalPosition = 0
        Me.Ex_SolidPowerD1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD27
        '
        Me.Ex_SolidPowerD27.ACADColor = "999"
        Me.Ex_SolidPowerD27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD27.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.Ex_SolidPowerD27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD27.Caption = "27'' H"
        Me.Ex_SolidPowerD27.Complete = False
        Me.Ex_SolidPowerD27.Imported = False
        Me.Ex_SolidPowerD27.Index = CType(0, Short)
        Me.Ex_SolidPowerD27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD27.Level = CType(0, Short)
        Me.Ex_SolidPowerD27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidPowerD27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD27.Name = "Ex_SolidPowerD27"
        Me.Ex_SolidPowerD27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD27.PartNumber = Nothing
        Me.Ex_SolidPowerD27.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.Ex_SolidPowerD27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerD27.Placed = False
        Me.Ex_SolidPowerD27.PlacedLeft = 0
        Me.Ex_SolidPowerD27.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD27.PlacedTop = 0
        Me.Ex_SolidPowerD27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_SolidPowerD27.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD27.TabIndex = 226
        Me.Ex_SolidPowerD27.Tag = "27"
        Me.Ex_SolidPowerD27.TileBottom = 0
        Me.Ex_SolidPowerD27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_SolidPowerD27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD27.VeritcalPosition = 0
        Me.Ex_SolidPowerD27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD27.Visible = False
        Me.Ex_SolidPowerD27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD2
        '
        Me.Ex_SolidPowerD2.ACADColor = "999"
        Me.Ex_SolidPowerD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD2.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.Ex_SolidPowerD2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD2.Caption = "22'' H"
        Me.Ex_SolidPowerD2.Complete = False
        Me.Ex_SolidPowerD2.Imported = False
        Me.Ex_SolidPowerD2.Index = CType(0, Short)
        Me.Ex_SolidPowerD2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD2.Level = CType(0, Short)
        Me.Ex_SolidPowerD2.Location = New System.Drawing.Point(13, 172)
        Me.Ex_SolidPowerD2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD2.Name = "Ex_SolidPowerD2"
        Me.Ex_SolidPowerD2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD2.PartNumber = Nothing
        Me.Ex_SolidPowerD2.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.Ex_SolidPowerD2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD2.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerD2.Placed = False
        Me.Ex_SolidPowerD2.PlacedLeft = 0
        Me.Ex_SolidPowerD2.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD2.PlacedTop = 0
        Me.Ex_SolidPowerD2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD2.Size = New System.Drawing.Size(154, 66)
        Me.Ex_SolidPowerD2.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD2.TabIndex = 212
        Me.Ex_SolidPowerD2.Tag = "22"
        Me.Ex_SolidPowerD2.TileBottom = 0
        Me.Ex_SolidPowerD2.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_SolidPowerD2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD2.VeritcalPosition = 0
        Me.Ex_SolidPowerD2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD21
        '
        Me.Ex_SolidPowerD21.ACADColor = "999"
        Me.Ex_SolidPowerD21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD21.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.Ex_SolidPowerD21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD21.Caption = "21'' H"
        Me.Ex_SolidPowerD21.Complete = False
        Me.Ex_SolidPowerD21.Imported = False
        Me.Ex_SolidPowerD21.Index = CType(0, Short)
        Me.Ex_SolidPowerD21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD21.Level = CType(0, Short)
        Me.Ex_SolidPowerD21.Location = New System.Drawing.Point(13, 172)
        Me.Ex_SolidPowerD21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD21.Name = "Ex_SolidPowerD21"
        Me.Ex_SolidPowerD21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD21.PartNumber = Nothing
        Me.Ex_SolidPowerD21.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.Ex_SolidPowerD21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerD21.Placed = False
        Me.Ex_SolidPowerD21.PlacedLeft = 0
        Me.Ex_SolidPowerD21.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD21.PlacedTop = 0
        Me.Ex_SolidPowerD21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_SolidPowerD21.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD21.TabIndex = 220
        Me.Ex_SolidPowerD21.Tag = "21"
        Me.Ex_SolidPowerD21.TileBottom = 0
        Me.Ex_SolidPowerD21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_SolidPowerD21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD21.VeritcalPosition = 0
        Me.Ex_SolidPowerD21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD21.Visible = False
        Me.Ex_SolidPowerD21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage41
        '
        Me.TabPage41.BackColor = System.Drawing.Color.White
        Me.TabPage41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage41.Controls.Add(Me.Label31)
        Me.TabPage41.Controls.Add(Me.EX_SolidPowerUAE28)
        Me.TabPage41.Controls.Add(Me.EX_SolidPowerUAE27)
        Me.TabPage41.Controls.Add(Me.EX_SolidPowerUAE22)
        Me.TabPage41.Controls.Add(Me.EX_SolidPowerUAE21)
        Me.TabPage41.Location = New System.Drawing.Point(4, 24)
        Me.TabPage41.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage41.Name = "TabPage41"
        Me.TabPage41.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage41.Size = New System.Drawing.Size(383, 433)
        Me.TabPage41.TabIndex = 1
        Me.TabPage41.Text = "UAECL"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(52, 13)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(207, 13)
        Me.Label31.TabIndex = 228
        Me.Label31.Text = "Solid Power/Comm Fascia for FD (UAECL)"
        '
        'EX_SolidPowerUAE28
        '
        Me.EX_SolidPowerUAE28.ACADColor = "999"
        Me.EX_SolidPowerUAE28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE28.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.EX_SolidPowerUAE28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EX_SolidPowerUAE28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EX_SolidPowerUAE28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE28.Caption = "28'' H"
        Me.EX_SolidPowerUAE28.Complete = False
        Me.EX_SolidPowerUAE28.Imported = False
        Me.EX_SolidPowerUAE28.Index = CType(0, Short)
        Me.EX_SolidPowerUAE28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.EX_SolidPowerUAE28.Level = CType(0, Short)
        Me.EX_SolidPowerUAE28.Location = New System.Drawing.Point(187, 46)
        Me.EX_SolidPowerUAE28.Margin = New System.Windows.Forms.Padding(5)
        Me.EX_SolidPowerUAE28.Name = "EX_SolidPowerUAE28"
        Me.EX_SolidPowerUAE28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE28.PartNumber = Nothing
        Me.EX_SolidPowerUAE28.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.EX_SolidPowerUAE28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE28.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.EX_SolidPowerUAE28.Placed = False
        Me.EX_SolidPowerUAE28.PlacedLeft = 0
        Me.EX_SolidPowerUAE28.PlacedLevel = CType(0, Short)
        Me.EX_SolidPowerUAE28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE28.PlacedTop = 0
        Me.EX_SolidPowerUAE28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.EX_SolidPowerUAE28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.EX_SolidPowerUAE28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.EX_SolidPowerUAE28.Size = New System.Drawing.Size(154, 84)
        Me.EX_SolidPowerUAE28.StackOnLevel = CType(0, Short)
        Me.EX_SolidPowerUAE28.StretchSide = TDIPAD.StrecthSides.N
        Me.EX_SolidPowerUAE28.TabIndex = 227
        Me.EX_SolidPowerUAE28.Tag = "28"
        Me.EX_SolidPowerUAE28.TileBottom = 0
        Me.EX_SolidPowerUAE28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.EX_SolidPowerUAE28.Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE28.VeritcalPosition = 0
        Me.EX_SolidPowerUAE28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.EX_SolidPowerUAE28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'EX_SolidPowerUAE27
        '
        Me.EX_SolidPowerUAE27.ACADColor = "999"
        Me.EX_SolidPowerUAE27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE27.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.EX_SolidPowerUAE27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EX_SolidPowerUAE27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EX_SolidPowerUAE27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE27.Caption = "27'' H"
        Me.EX_SolidPowerUAE27.Complete = False
        Me.EX_SolidPowerUAE27.Imported = False
        Me.EX_SolidPowerUAE27.Index = CType(0, Short)
        Me.EX_SolidPowerUAE27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.EX_SolidPowerUAE27.Level = CType(0, Short)
        Me.EX_SolidPowerUAE27.Location = New System.Drawing.Point(187, 46)
        Me.EX_SolidPowerUAE27.Margin = New System.Windows.Forms.Padding(5)
        Me.EX_SolidPowerUAE27.Name = "EX_SolidPowerUAE27"
        Me.EX_SolidPowerUAE27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE27.PartNumber = Nothing
        Me.EX_SolidPowerUAE27.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower28
        Me.EX_SolidPowerUAE27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.EX_SolidPowerUAE27.Placed = False
        Me.EX_SolidPowerUAE27.PlacedLeft = 0
        Me.EX_SolidPowerUAE27.PlacedLevel = CType(0, Short)
        Me.EX_SolidPowerUAE27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE27.PlacedTop = 0
        Me.EX_SolidPowerUAE27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.EX_SolidPowerUAE27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.EX_SolidPowerUAE27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.EX_SolidPowerUAE27.Size = New System.Drawing.Size(154, 81)
        Me.EX_SolidPowerUAE27.StackOnLevel = CType(0, Short)
        Me.EX_SolidPowerUAE27.StretchSide = TDIPAD.StrecthSides.N
        Me.EX_SolidPowerUAE27.TabIndex = 224
        Me.EX_SolidPowerUAE27.Tag = "27"
        Me.EX_SolidPowerUAE27.TileBottom = 0
        Me.EX_SolidPowerUAE27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.EX_SolidPowerUAE27.Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE27.VeritcalPosition = 0
        Me.EX_SolidPowerUAE27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.EX_SolidPowerUAE27.Visible = False
        Me.EX_SolidPowerUAE27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'EX_SolidPowerUAE22
        '
        Me.EX_SolidPowerUAE22.ACADColor = "999"
        Me.EX_SolidPowerUAE22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE22.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.EX_SolidPowerUAE22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EX_SolidPowerUAE22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EX_SolidPowerUAE22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE22.Caption = "22'' H"
        Me.EX_SolidPowerUAE22.Complete = False
        Me.EX_SolidPowerUAE22.Imported = False
        Me.EX_SolidPowerUAE22.Index = CType(0, Short)
        Me.EX_SolidPowerUAE22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.EX_SolidPowerUAE22.Level = CType(0, Short)
        Me.EX_SolidPowerUAE22.Location = New System.Drawing.Point(13, 46)
        Me.EX_SolidPowerUAE22.Margin = New System.Windows.Forms.Padding(5)
        Me.EX_SolidPowerUAE22.Name = "EX_SolidPowerUAE22"
        Me.EX_SolidPowerUAE22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE22.PartNumber = Nothing
        Me.EX_SolidPowerUAE22.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.EX_SolidPowerUAE22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE22.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.EX_SolidPowerUAE22.Placed = False
        Me.EX_SolidPowerUAE22.PlacedLeft = 0
        Me.EX_SolidPowerUAE22.PlacedLevel = CType(0, Short)
        Me.EX_SolidPowerUAE22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE22.PlacedTop = 0
        Me.EX_SolidPowerUAE22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.EX_SolidPowerUAE22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.EX_SolidPowerUAE22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.EX_SolidPowerUAE22.Size = New System.Drawing.Size(154, 66)
        Me.EX_SolidPowerUAE22.StackOnLevel = CType(0, Short)
        Me.EX_SolidPowerUAE22.StretchSide = TDIPAD.StrecthSides.N
        Me.EX_SolidPowerUAE22.TabIndex = 226
        Me.EX_SolidPowerUAE22.Tag = "22"
        Me.EX_SolidPowerUAE22.TileBottom = 0
        Me.EX_SolidPowerUAE22.TileHeight = TDIPAD.TileHeights.TH_22
        Me.EX_SolidPowerUAE22.Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE22.VeritcalPosition = 0
        Me.EX_SolidPowerUAE22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.EX_SolidPowerUAE22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'EX_SolidPowerUAE21
        '
        Me.EX_SolidPowerUAE21.ACADColor = "999"
        Me.EX_SolidPowerUAE21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE21.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.EX_SolidPowerUAE21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EX_SolidPowerUAE21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EX_SolidPowerUAE21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EX_SolidPowerUAE21.Caption = "21'' H"
        Me.EX_SolidPowerUAE21.Complete = False
        Me.EX_SolidPowerUAE21.Imported = False
        Me.EX_SolidPowerUAE21.Index = CType(0, Short)
        Me.EX_SolidPowerUAE21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.EX_SolidPowerUAE21.Level = CType(0, Short)
        Me.EX_SolidPowerUAE21.Location = New System.Drawing.Point(13, 46)
        Me.EX_SolidPowerUAE21.Margin = New System.Windows.Forms.Padding(5)
        Me.EX_SolidPowerUAE21.Name = "EX_SolidPowerUAE21"
        Me.EX_SolidPowerUAE21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE21.PartNumber = Nothing
        Me.EX_SolidPowerUAE21.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPower22
        Me.EX_SolidPowerUAE21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.EX_SolidPowerUAE21.Placed = False
        Me.EX_SolidPowerUAE21.PlacedLeft = 0
        Me.EX_SolidPowerUAE21.PlacedLevel = CType(0, Short)
        Me.EX_SolidPowerUAE21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.EX_SolidPowerUAE21.PlacedTop = 0
        Me.EX_SolidPowerUAE21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.EX_SolidPowerUAE21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.EX_SolidPowerUAE21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.EX_SolidPowerUAE21.Size = New System.Drawing.Size(154, 63)
        Me.EX_SolidPowerUAE21.StackOnLevel = CType(0, Short)
        Me.EX_SolidPowerUAE21.StretchSide = TDIPAD.StrecthSides.N
        Me.EX_SolidPowerUAE21.TabIndex = 218
        Me.EX_SolidPowerUAE21.Tag = "21"
        Me.EX_SolidPowerUAE21.TileBottom = 0
        Me.EX_SolidPowerUAE21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.EX_SolidPowerUAE21.Type = TDIPAD.TileTypes.None_PT
        Me.EX_SolidPowerUAE21.VeritcalPosition = 0
        Me.EX_SolidPowerUAE21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.EX_SolidPowerUAE21.Visible = False
        Me.EX_SolidPowerUAE21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage17
        '
        Me.TabPage17.BackColor = System.Drawing.Color.White
        Me.TabPage17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage17.Controls.Add(Me.TabControl2)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage17.Size = New System.Drawing.Size(389, 464)
        Me.TabPage17.TabIndex = 2
        Me.TabPage17.Text = "Solid Internatonal Power/Comm"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage42)
        Me.TabControl2.Controls.Add(Me.TabPage43)
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Padding = New System.Drawing.Point(56, 3)
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(393, 459)
        Me.TabControl2.TabIndex = 228
        '
        'TabPage42
        '
        Me.TabPage42.BackColor = System.Drawing.Color.White
        Me.TabPage42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage42.Controls.Add(Me.Label46)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD3)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD4)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD0)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD1)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD2)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD27)
        Me.TabPage42.Controls.Add(Me.Ex_SolidPowerIntD21)
        Me.TabPage42.Location = New System.Drawing.Point(4, 22)
        Me.TabPage42.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage42.Name = "TabPage42"
        Me.TabPage42.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage42.Size = New System.Drawing.Size(385, 433)
        Me.TabPage42.TabIndex = 0
        Me.TabPage42.Text = "UNEIL"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(61, 13)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(192, 13)
        Me.Label46.TabIndex = 232
        Me.Label46.Text = "Solid Int. Power/Comm. Fascia (UAEIL)"
        '
        'Ex_SolidPowerIntD3
        '
        Me.Ex_SolidPowerIntD3.ACADColor = "999"
        Me.Ex_SolidPowerIntD3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD3.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt28
        Me.Ex_SolidPowerIntD3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD3.Caption = "28'' H"
        Me.Ex_SolidPowerIntD3.Complete = False
        Me.Ex_SolidPowerIntD3.Imported = False
        Me.Ex_SolidPowerIntD3.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD3.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD3.Location = New System.Drawing.Point(13, 281)
        Me.Ex_SolidPowerIntD3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD3.Name = "Ex_SolidPowerIntD3"
        Me.Ex_SolidPowerIntD3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD3.PartNumber = Nothing
        Me.Ex_SolidPowerIntD3.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt28
        Me.Ex_SolidPowerIntD3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD3.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerIntD3.Placed = False
        Me.Ex_SolidPowerIntD3.PlacedLeft = 0
        Me.Ex_SolidPowerIntD3.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD3.PlacedTop = 0
        Me.Ex_SolidPowerIntD3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerIntD3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerIntD3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerIntD3.Size = New System.Drawing.Size(154, 84)
        Me.Ex_SolidPowerIntD3.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerIntD3.TabIndex = 213
        Me.Ex_SolidPowerIntD3.Tag = "28"
        Me.Ex_SolidPowerIntD3.TileBottom = 0
        Me.Ex_SolidPowerIntD3.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_SolidPowerIntD3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD3.VeritcalPosition = 0
        Me.Ex_SolidPowerIntD3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerIntD3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntD4
        '
        Me.Ex_SolidPowerIntD4.ACADColor = "999"
        Me.Ex_SolidPowerIntD4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD4.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt37
        Me.Ex_SolidPowerIntD4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD4.Caption = "37'' H"
        Me.Ex_SolidPowerIntD4.Complete = False
        Me.Ex_SolidPowerIntD4.Imported = False
        Me.Ex_SolidPowerIntD4.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD4.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD4.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidPowerIntD4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD4.Name = "Ex_SolidPowerIntD4"
        Me.Ex_SolidPowerIntD4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD4.PartNumber = Nothing
        Me.Ex_SolidPowerIntD4.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt37
        Me.Ex_SolidPowerIntD4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD4.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerIntD4.Placed = False
        Me.Ex_SolidPowerIntD4.PlacedLeft = 0
        Me.Ex_SolidPowerIntD4.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD4.PlacedTop = 0
        Me.Ex_SolidPowerIntD4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerIntD4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerIntD4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerIntD4.Size = New System.Drawing.Size(154, 111)
        Me.Ex_SolidPowerIntD4.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerIntD4.TabIndex = 214
        Me.Ex_SolidPowerIntD4.Tag = "37"
        Me.Ex_SolidPowerIntD4.TileBottom = 0
        Me.Ex_SolidPowerIntD4.TileHeight = TDIPAD.TileHeights.TH_37
        Me.Ex_SolidPowerIntD4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD4.VeritcalPosition = 0
        Me.Ex_SolidPowerIntD4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerIntD4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntD0
        '
        Me.Ex_SolidPowerIntD0.ACADColor = "999"
        Me.Ex_SolidPowerIntD0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD0.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt7
        Me.Ex_SolidPowerIntD0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD0.Caption = "7'' H"
        Me.Ex_SolidPowerIntD0.Complete = False
        Me.Ex_SolidPowerIntD0.Imported = False
        Me.Ex_SolidPowerIntD0.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD0.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_SolidPowerIntD0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD0.Name = "Ex_SolidPowerIntD0"
        Me.Ex_SolidPowerIntD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD0.PartNumber = Nothing
        Me.Ex_SolidPowerIntD0.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt7
        Me.Ex_SolidPowerIntD0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerIntD0.Placed = False
        Me.Ex_SolidPowerIntD0.PlacedLeft = 0
        Me.Ex_SolidPowerIntD0.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD0.PlacedTop = 0
        Me.Ex_SolidPowerIntD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerIntD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerIntD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerIntD0.Size = New System.Drawing.Size(154, 21)
        Me.Ex_SolidPowerIntD0.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerIntD0.TabIndex = 210
        Me.Ex_SolidPowerIntD0.Tag = "7"
        Me.Ex_SolidPowerIntD0.TileBottom = 0
        Me.Ex_SolidPowerIntD0.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_SolidPowerIntD0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD0.VeritcalPosition = 0
        Me.Ex_SolidPowerIntD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerIntD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntD1
        '
        Me.Ex_SolidPowerIntD1.ACADColor = "999"
        Me.Ex_SolidPowerIntD1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD1.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt13
        Me.Ex_SolidPowerIntD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD1.Caption = "13'' H"
        Me.Ex_SolidPowerIntD1.Complete = False
        Me.Ex_SolidPowerIntD1.Imported = False
        Me.Ex_SolidPowerIntD1.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD1.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD1.Location = New System.Drawing.Point(13, 97)
        Me.Ex_SolidPowerIntD1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD1.Name = "Ex_SolidPowerIntD1"
        Me.Ex_SolidPowerIntD1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD1.PartNumber = Nothing
        Me.Ex_SolidPowerIntD1.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt13
        Me.Ex_SolidPowerIntD1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD1.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerIntD1.Placed = False
        Me.Ex_SolidPowerIntD1.PlacedLeft = 0
        Me.Ex_SolidPowerIntD1.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD1.PlacedTop = 0
        Me.Ex_SolidPowerIntD1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerIntD1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerIntD1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerIntD1.Size = New System.Drawing.Size(154, 39)
        Me.Ex_SolidPowerIntD1.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerIntD1.TabIndex = 211
        Me.Ex_SolidPowerIntD1.Tag = "13"
        Me.Ex_SolidPowerIntD1.TileBottom = 0
        Me.Ex_SolidPowerIntD1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_SolidPowerIntD1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD1.VeritcalPosition = 0
        Me.Ex_SolidPowerIntD1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerIntD1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntD2
        '
        Me.Ex_SolidPowerIntD2.ACADColor = "999"
        Me.Ex_SolidPowerIntD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD2.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt22
        Me.Ex_SolidPowerIntD2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD2.Caption = "22'' H"
        Me.Ex_SolidPowerIntD2.Complete = False
        Me.Ex_SolidPowerIntD2.Imported = False
        Me.Ex_SolidPowerIntD2.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD2.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD2.Location = New System.Drawing.Point(13, 172)
        Me.Ex_SolidPowerIntD2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD2.Name = "Ex_SolidPowerIntD2"
        Me.Ex_SolidPowerIntD2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD2.PartNumber = Nothing
        Me.Ex_SolidPowerIntD2.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt22
        Me.Ex_SolidPowerIntD2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD2.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerIntD2.Placed = False
        Me.Ex_SolidPowerIntD2.PlacedLeft = 0
        Me.Ex_SolidPowerIntD2.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD2.PlacedTop = 0
        Me.Ex_SolidPowerIntD2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerIntD2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerIntD2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerIntD2.Size = New System.Drawing.Size(154, 66)
        Me.Ex_SolidPowerIntD2.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerIntD2.TabIndex = 212
        Me.Ex_SolidPowerIntD2.Tag = "22"
        Me.Ex_SolidPowerIntD2.TileBottom = 0
        Me.Ex_SolidPowerIntD2.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_SolidPowerIntD2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD2.VeritcalPosition = 0
        Me.Ex_SolidPowerIntD2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerIntD2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntD27
        '
        Me.Ex_SolidPowerIntD27.ACADColor = "999"
        Me.Ex_SolidPowerIntD27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD27.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt28
        Me.Ex_SolidPowerIntD27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD27.Caption = "27'' H"
        Me.Ex_SolidPowerIntD27.Complete = False
        Me.Ex_SolidPowerIntD27.Imported = False
        Me.Ex_SolidPowerIntD27.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD27.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidPowerIntD27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD27.Name = "Ex_SolidPowerIntD27"
        Me.Ex_SolidPowerIntD27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD27.PartNumber = Nothing
        Me.Ex_SolidPowerIntD27.Picture = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt28
        Me.Ex_SolidPowerIntD27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_SolidPowerIntD27.Placed = False
        Me.Ex_SolidPowerIntD27.PlacedLeft = 0
        Me.Ex_SolidPowerIntD27.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerIntD27.PlacedTop = 0
        Me.Ex_SolidPowerIntD27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerIntD27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerIntD27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerIntD27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_SolidPowerIntD27.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerIntD27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerIntD27.TabIndex = 224
        Me.Ex_SolidPowerIntD27.Tag = "27"
        Me.Ex_SolidPowerIntD27.TileBottom = 0
        Me.Ex_SolidPowerIntD27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_SolidPowerIntD27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerIntD27.VeritcalPosition = 0
        Me.Ex_SolidPowerIntD27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerIntD27.Visible = False
        Me.Ex_SolidPowerIntD27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntD21
        '
        Me.Ex_SolidPowerIntD21.ACADColor = "999"
        Me.Ex_SolidPowerIntD21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD21.BackgroundImage = Global.TALVELIO.v8.My.Resources.Resources.WoodPowerInt22
        Me.Ex_SolidPowerIntD21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerIntD21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerIntD21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerIntD21.Caption = "21'' H"
        Me.Ex_SolidPowerIntD21.Complete = False
        Me.Ex_SolidPowerIntD21.Imported = False
        Me.Ex_SolidPowerIntD21.Index = CType(0, Short)
        Me.Ex_SolidPowerIntD21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerIntD21.Level = CType(0, Short)
        Me.Ex_SolidPowerIntD21.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidPowerIntD21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerIntD21.Name = "Ex_SolidPowerIntD21"
    End Sub

End Class
