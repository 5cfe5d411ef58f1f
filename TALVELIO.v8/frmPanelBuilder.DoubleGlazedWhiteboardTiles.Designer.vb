Imports C1.Win.C1Command
Imports TALVELIO.v8.SharedEnumerations
Imports TALVELIO.v8.TDI
Imports TALVELIO.v8.TDIPAD
Imports TEKDB

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart14()

        Ex_DoubleGlazedL2.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedL2.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL2.Caption = "15'' H"
        Ex_DoubleGlazedL2.Complete = False
        Ex_DoubleGlazedL2.Imported = False
        Ex_DoubleGlazedL2.Index = CType(0, Short)
        Ex_DoubleGlazedL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedL2.Level = CType(0, Short)
        Ex_DoubleGlazedL2.Location = New System.Drawing.Point(13, 229)
        Ex_DoubleGlazedL2.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedL2.Name = "Ex_DoubleGlazedL2"
        Ex_DoubleGlazedL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL2.PartNumber = Nothing
        Ex_DoubleGlazedL2.Picture = My.Resources.Resources.GlazedDbl15
        Ex_DoubleGlazedL2.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedL2.Placed = False
        Ex_DoubleGlazedL2.PlacedLeft = 0
        Ex_DoubleGlazedL2.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL2.PlacedTop = 0
        Ex_DoubleGlazedL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedL2.Size = New System.Drawing.Size(155, 45)
        Ex_DoubleGlazedL2.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedL2.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedL2.TabIndex = 203
        Ex_DoubleGlazedL2.Tag = "15"
        Ex_DoubleGlazedL2.TileBottom = 0
        Ex_DoubleGlazedL2.TileHeight = TDIPAD.TileHeights.TH_15
        Ex_DoubleGlazedL2.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL2.VeritcalPosition = 0
        Ex_DoubleGlazedL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedL5
        '
        Ex_DoubleGlazedL5.ACADColor = "999"
        Ex_DoubleGlazedL5.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL5.BackgroundImage = My.Resources.Resources.GlazedDbl37
        Ex_DoubleGlazedL5.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedL5.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL5.Caption = "37'' H"
        Ex_DoubleGlazedL5.Complete = False
        Ex_DoubleGlazedL5.Imported = False
        Ex_DoubleGlazedL5.Index = CType(0, Short)
        Ex_DoubleGlazedL5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedL5.Level = CType(0, Short)
        Ex_DoubleGlazedL5.Location = New System.Drawing.Point(187, 279)
        Ex_DoubleGlazedL5.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedL5.Name = "Ex_DoubleGlazedL5"
        Ex_DoubleGlazedL5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL5.PartNumber = Nothing
        Ex_DoubleGlazedL5.Picture = My.Resources.Resources.GlazedDbl37
        Ex_DoubleGlazedL5.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL5.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedL5.Placed = False
        Ex_DoubleGlazedL5.PlacedLeft = 0
        Ex_DoubleGlazedL5.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedL5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL5.PlacedTop = 0
        Ex_DoubleGlazedL5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedL5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedL5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedL5.Size = New System.Drawing.Size(155, 111)
        Ex_DoubleGlazedL5.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedL5.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedL5.TabIndex = 198
        Ex_DoubleGlazedL5.Tag = "37"
        Ex_DoubleGlazedL5.TileBottom = 0
        Ex_DoubleGlazedL5.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_DoubleGlazedL5.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL5.VeritcalPosition = 0
        Ex_DoubleGlazedL5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedL5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedL4
        '
        Ex_DoubleGlazedL4.ACADColor = "999"
        Ex_DoubleGlazedL4.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL4.BackgroundImage = My.Resources.Resources.GlazedDbl24
        Ex_DoubleGlazedL4.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedL4.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL4.Caption = "24'' H"
        Ex_DoubleGlazedL4.Complete = False
        Ex_DoubleGlazedL4.Imported = False
        Ex_DoubleGlazedL4.Index = CType(0, Short)
        Ex_DoubleGlazedL4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedL4.Level = CType(0, Short)
        Ex_DoubleGlazedL4.Location = New System.Drawing.Point(187, 46)
        Ex_DoubleGlazedL4.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedL4.Name = "Ex_DoubleGlazedL4"
        Ex_DoubleGlazedL4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL4.PartNumber = Nothing
        Ex_DoubleGlazedL4.Picture = My.Resources.Resources.GlazedDbl24
        Ex_DoubleGlazedL4.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedL4.Placed = False
        Ex_DoubleGlazedL4.PlacedLeft = 0
        Ex_DoubleGlazedL4.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedL4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL4.PlacedTop = 0
        Ex_DoubleGlazedL4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedL4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedL4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedL4.Size = New System.Drawing.Size(155, 72)
        Ex_DoubleGlazedL4.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedL4.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedL4.TabIndex = 197
        Ex_DoubleGlazedL4.Tag = "24"
        Ex_DoubleGlazedL4.TileBottom = 0
        Ex_DoubleGlazedL4.TileHeight = TDIPAD.TileHeights.TH_24
        Ex_DoubleGlazedL4.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL4.VeritcalPosition = 0
        Ex_DoubleGlazedL4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedL4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedL3
        '
        Ex_DoubleGlazedL3.ACADColor = "999"
        Ex_DoubleGlazedL3.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL3.BackgroundImage = My.Resources.Resources.GlazedDbl22
        Ex_DoubleGlazedL3.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedL3.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL3.Caption = "22'' H"
        Ex_DoubleGlazedL3.Complete = False
        Ex_DoubleGlazedL3.Imported = False
        Ex_DoubleGlazedL3.Index = CType(0, Short)
        Ex_DoubleGlazedL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedL3.Level = CType(0, Short)
        Ex_DoubleGlazedL3.Location = New System.Drawing.Point(13, 337)
        Ex_DoubleGlazedL3.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedL3.Name = "Ex_DoubleGlazedL3"
        Ex_DoubleGlazedL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL3.PartNumber = Nothing
        Ex_DoubleGlazedL3.Picture = My.Resources.Resources.GlazedDbl22
        Ex_DoubleGlazedL3.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedL3.Placed = False
        Ex_DoubleGlazedL3.PlacedLeft = 0
        Ex_DoubleGlazedL3.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL3.PlacedTop = 0
        Ex_DoubleGlazedL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedL3.Size = New System.Drawing.Size(155, 66)
        Ex_DoubleGlazedL3.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedL3.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedL3.TabIndex = 196
        Ex_DoubleGlazedL3.Tag = "22"
        Ex_DoubleGlazedL3.TileBottom = 0
        Ex_DoubleGlazedL3.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_DoubleGlazedL3.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL3.VeritcalPosition = 0
        Ex_DoubleGlazedL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedL1
        '
        Ex_DoubleGlazedL1.ACADColor = "999"
        Ex_DoubleGlazedL1.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL1.BackgroundImage = My.Resources.Resources.GlazedDbl13
        Ex_DoubleGlazedL1.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedL1.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL1.Caption = "13'' H"
        Ex_DoubleGlazedL1.Complete = False
        Ex_DoubleGlazedL1.Imported = False
        Ex_DoubleGlazedL1.Index = CType(0, Short)
        Ex_DoubleGlazedL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedL1.Level = CType(0, Short)
        Ex_DoubleGlazedL1.Location = New System.Drawing.Point(13, 129)
        Ex_DoubleGlazedL1.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedL1.Name = "Ex_DoubleGlazedL1"
        Ex_DoubleGlazedL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL1.PartNumber = Nothing
        Ex_DoubleGlazedL1.Picture = My.Resources.Resources.GlazedDbl13
        Ex_DoubleGlazedL1.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedL1.Placed = False
        Ex_DoubleGlazedL1.PlacedLeft = 0
        Ex_DoubleGlazedL1.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL1.PlacedTop = 0
        Ex_DoubleGlazedL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedL1.Size = New System.Drawing.Size(155, 39)
        Ex_DoubleGlazedL1.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedL1.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedL1.TabIndex = 195
        Ex_DoubleGlazedL1.Tag = "13"
        Ex_DoubleGlazedL1.TileBottom = 0
        Ex_DoubleGlazedL1.TileHeight = TDIPAD.TileHeights.TH_13
        Ex_DoubleGlazedL1.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL1.VeritcalPosition = 0
        Ex_DoubleGlazedL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedL0
        '
        Ex_DoubleGlazedL0.ACADColor = "999"
        Ex_DoubleGlazedL0.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL0.BackgroundImage = My.Resources.Resources.GlazedDbl9
        Ex_DoubleGlazedL0.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedL0.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedL0.Caption = "9'' H"
        Ex_DoubleGlazedL0.Complete = False
        Ex_DoubleGlazedL0.Imported = False
        Ex_DoubleGlazedL0.Index = CType(0, Short)
        Ex_DoubleGlazedL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedL0.Level = CType(0, Short)
        Ex_DoubleGlazedL0.Location = New System.Drawing.Point(13, 46)
        Ex_DoubleGlazedL0.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedL0.Name = "Ex_DoubleGlazedL0"
        Ex_DoubleGlazedL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL0.PartNumber = Nothing
        Ex_DoubleGlazedL0.Picture = My.Resources.Resources.GlazedDbl9
        Ex_DoubleGlazedL0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedL0.Placed = False
        Ex_DoubleGlazedL0.PlacedLeft = 0
        Ex_DoubleGlazedL0.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedL0.PlacedTop = 0
        Ex_DoubleGlazedL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedL0.Size = New System.Drawing.Size(155, 27)
        Ex_DoubleGlazedL0.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedL0.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedL0.TabIndex = 194
        Ex_DoubleGlazedL0.Tag = "9"
        Ex_DoubleGlazedL0.TileBottom = 0
        Ex_DoubleGlazedL0.TileHeight = TDIPAD.TileHeights.TH_9
        Ex_DoubleGlazedL0.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedL0.VeritcalPosition = 0
        Ex_DoubleGlazedL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage36
        '
        TabPage36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage36.Controls.Add(Label87)
        TabPage36.Controls.Add(Ex_DoubleGlazedD4)
        TabPage36.Controls.Add(Ex_DoubleGlazedD5)
        TabPage36.Controls.Add(Ex_DoubleGlazedD3)
        TabPage36.Controls.Add(Ex_DoubleGlazedD1)
        TabPage36.Controls.Add(Ex_DoubleGlazedD2)
        TabPage36.Controls.Add(Ex_DoubleGlazedD0)
        TabPage36.Location = New System.Drawing.Point(4, 24)
        TabPage36.Margin = New System.Windows.Forms.Padding(4)
        TabPage36.Name = "TabPage36"
        TabPage36.Size = New System.Drawing.Size(389, 462)
        TabPage36.TabIndex = 5
        TabPage36.Text = "UNEWDR "
        TabPage36.UseVisualStyleBackColor = True
        '
        'Label87
        '
        Label87.AutoSize = True
        Label87.BackColor = Color.Transparent
        Label87.Location = New System.Drawing.Point(40, 13)
        Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(220, 13)
        Label87.TabIndex = 84
        Label87.Text = "Window (D-Style) - Double Glass (UNEWDR)"
        '
        'Ex_DoubleGlazedD4
        '
        Ex_DoubleGlazedD4.ACADColor = "999"
        Ex_DoubleGlazedD4.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD4.BackgroundImage = My.Resources.Resources.GlazedDbl24
        Ex_DoubleGlazedD4.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedD4.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD4.Caption = "24'' H"
        Ex_DoubleGlazedD4.Complete = False
        Ex_DoubleGlazedD4.Imported = False
        Ex_DoubleGlazedD4.Index = CType(0, Short)
        Ex_DoubleGlazedD4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedD4.Level = CType(0, Short)
        Ex_DoubleGlazedD4.Location = New System.Drawing.Point(187, 46)
        Ex_DoubleGlazedD4.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedD4.Name = "Ex_DoubleGlazedD4"
        Ex_DoubleGlazedD4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD4.PartNumber = Nothing
        Ex_DoubleGlazedD4.Picture = My.Resources.Resources.GlazedDbl24
        Ex_DoubleGlazedD4.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedD4.Placed = False
        Ex_DoubleGlazedD4.PlacedLeft = 0
        Ex_DoubleGlazedD4.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedD4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD4.PlacedTop = 0
        Ex_DoubleGlazedD4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedD4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedD4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedD4.Size = New System.Drawing.Size(155, 72)
        Ex_DoubleGlazedD4.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedD4.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedD4.TabIndex = 182
        Ex_DoubleGlazedD4.Tag = "24"
        Ex_DoubleGlazedD4.TileBottom = 0
        Ex_DoubleGlazedD4.TileHeight = TDIPAD.TileHeights.TH_24
        Ex_DoubleGlazedD4.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD4.VeritcalPosition = 0
        Ex_DoubleGlazedD4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedD4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedD5
        '
        Ex_DoubleGlazedD5.ACADColor = "999"
        Ex_DoubleGlazedD5.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD5.BackgroundImage = My.Resources.Resources.GlazedDbl37
        Ex_DoubleGlazedD5.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedD5.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD5.Caption = "37'' H"
        Ex_DoubleGlazedD5.Complete = False
        Ex_DoubleGlazedD5.Imported = False
        Ex_DoubleGlazedD5.Index = CType(0, Short)
        Ex_DoubleGlazedD5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedD5.Level = CType(0, Short)
        Ex_DoubleGlazedD5.Location = New System.Drawing.Point(187, 279)
        Ex_DoubleGlazedD5.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedD5.Name = "Ex_DoubleGlazedD5"
        Ex_DoubleGlazedD5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD5.PartNumber = Nothing
        Ex_DoubleGlazedD5.Picture = My.Resources.Resources.GlazedDbl37
        Ex_DoubleGlazedD5.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD5.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedD5.Placed = False
        Ex_DoubleGlazedD5.PlacedLeft = 0
        Ex_DoubleGlazedD5.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedD5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD5.PlacedTop = 0
        Ex_DoubleGlazedD5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedD5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedD5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedD5.Size = New System.Drawing.Size(155, 111)
        Ex_DoubleGlazedD5.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedD5.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedD5.TabIndex = 183
        Ex_DoubleGlazedD5.Tag = "37"
        Ex_DoubleGlazedD5.TileBottom = 0
        Ex_DoubleGlazedD5.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_DoubleGlazedD5.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD5.VeritcalPosition = 0
        Ex_DoubleGlazedD5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedD5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedD3
        '
        Ex_DoubleGlazedD3.ACADColor = "999"
        Ex_DoubleGlazedD3.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD3.BackgroundImage = My.Resources.Resources.GlazedDbl22
        Ex_DoubleGlazedD3.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedD3.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD3.Caption = "22'' H"
        Ex_DoubleGlazedD3.Complete = False
        Ex_DoubleGlazedD3.Imported = False
        Ex_DoubleGlazedD3.Index = CType(0, Short)
        Ex_DoubleGlazedD3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedD3.Level = CType(0, Short)
        Ex_DoubleGlazedD3.Location = New System.Drawing.Point(13, 337)
        Ex_DoubleGlazedD3.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedD3.Name = "Ex_DoubleGlazedD3"
        Ex_DoubleGlazedD3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD3.PartNumber = Nothing
        Ex_DoubleGlazedD3.Picture = My.Resources.Resources.GlazedDbl22
        Ex_DoubleGlazedD3.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedD3.Placed = False
        Ex_DoubleGlazedD3.PlacedLeft = 0
        Ex_DoubleGlazedD3.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedD3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD3.PlacedTop = 0
        Ex_DoubleGlazedD3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedD3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedD3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedD3.Size = New System.Drawing.Size(155, 66)
        Ex_DoubleGlazedD3.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedD3.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedD3.TabIndex = 181
        Ex_DoubleGlazedD3.Tag = "22"
        Ex_DoubleGlazedD3.TileBottom = 0
        Ex_DoubleGlazedD3.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_DoubleGlazedD3.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD3.VeritcalPosition = 0
        Ex_DoubleGlazedD3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedD3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedD1
        '
        Ex_DoubleGlazedD1.ACADColor = "999"
        Ex_DoubleGlazedD1.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD1.BackgroundImage = My.Resources.Resources.GlazedDbl13
        Ex_DoubleGlazedD1.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedD1.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD1.Caption = "13'' H"
        Ex_DoubleGlazedD1.Complete = False
        Ex_DoubleGlazedD1.Imported = False
        Ex_DoubleGlazedD1.Index = CType(0, Short)
        Ex_DoubleGlazedD1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedD1.Level = CType(0, Short)
        Ex_DoubleGlazedD1.Location = New System.Drawing.Point(13, 129)
        Ex_DoubleGlazedD1.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedD1.Name = "Ex_DoubleGlazedD1"
        Ex_DoubleGlazedD1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD1.PartNumber = Nothing
        Ex_DoubleGlazedD1.Picture = My.Resources.Resources.GlazedDbl13
        Ex_DoubleGlazedD1.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedD1.Placed = False
        Ex_DoubleGlazedD1.PlacedLeft = 0
        Ex_DoubleGlazedD1.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedD1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD1.PlacedTop = 0
        Ex_DoubleGlazedD1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedD1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedD1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedD1.Size = New System.Drawing.Size(155, 39)
        Ex_DoubleGlazedD1.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedD1.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedD1.TabIndex = 180
        Ex_DoubleGlazedD1.Tag = "13"
        Ex_DoubleGlazedD1.TileBottom = 0
        Ex_DoubleGlazedD1.TileHeight = TDIPAD.TileHeights.TH_13
        Ex_DoubleGlazedD1.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD1.VeritcalPosition = 0
        Ex_DoubleGlazedD1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedD1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedD2
        '
        Ex_DoubleGlazedD2.ACADColor = "999"
        Ex_DoubleGlazedD2.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD2.BackgroundImage = My.Resources.Resources.GlazedDbl15
        Ex_DoubleGlazedD2.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedD2.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD2.Caption = "15'' H"
        Ex_DoubleGlazedD2.Complete = False
        Ex_DoubleGlazedD2.Imported = False
        Ex_DoubleGlazedD2.Index = CType(0, Short)
        Ex_DoubleGlazedD2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedD2.Level = CType(0, Short)
        Ex_DoubleGlazedD2.Location = New System.Drawing.Point(13, 229)
        Ex_DoubleGlazedD2.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedD2.Name = "Ex_DoubleGlazedD2"
        Ex_DoubleGlazedD2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD2.PartNumber = Nothing
        Ex_DoubleGlazedD2.Picture = My.Resources.Resources.GlazedDbl15
        Ex_DoubleGlazedD2.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedD2.Placed = False
        Ex_DoubleGlazedD2.PlacedLeft = 0
        Ex_DoubleGlazedD2.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedD2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD2.PlacedTop = 0
        Ex_DoubleGlazedD2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedD2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedD2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedD2.Size = New System.Drawing.Size(155, 45)
        Ex_DoubleGlazedD2.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedD2.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedD2.TabIndex = 188
        Ex_DoubleGlazedD2.Tag = "15"
        Ex_DoubleGlazedD2.TileBottom = 0
        Ex_DoubleGlazedD2.TileHeight = TDIPAD.TileHeights.TH_15
        Ex_DoubleGlazedD2.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD2.VeritcalPosition = 0
        Ex_DoubleGlazedD2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedD2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_DoubleGlazedD0
        '
        Ex_DoubleGlazedD0.ACADColor = "999"
        Ex_DoubleGlazedD0.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD0.BackgroundImage = My.Resources.Resources.GlazedDbl9
        Ex_DoubleGlazedD0.BackgroundImageLayout = ImageLayout.Stretch
        Ex_DoubleGlazedD0.ButtonColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Ex_DoubleGlazedD0.Caption = "9'' H"
        Ex_DoubleGlazedD0.Complete = False
        Ex_DoubleGlazedD0.Imported = False
        Ex_DoubleGlazedD0.Index = CType(0, Short)
        Ex_DoubleGlazedD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_DoubleGlazedD0.Level = CType(0, Short)
        Ex_DoubleGlazedD0.Location = New System.Drawing.Point(13, 46)
        Ex_DoubleGlazedD0.Margin = New System.Windows.Forms.Padding(5)
        Ex_DoubleGlazedD0.Name = "Ex_DoubleGlazedD0"
        Ex_DoubleGlazedD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD0.PartNumber = Nothing
        Ex_DoubleGlazedD0.Picture = My.Resources.Resources.GlazedDbl9
        Ex_DoubleGlazedD0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_DoubleGlazedD0.Placed = False
        Ex_DoubleGlazedD0.PlacedLeft = 0
        Ex_DoubleGlazedD0.PlacedLevel = CType(0, Short)
        Ex_DoubleGlazedD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_DoubleGlazedD0.PlacedTop = 0
        Ex_DoubleGlazedD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_DoubleGlazedD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_DoubleGlazedD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_DoubleGlazedD0.Size = New System.Drawing.Size(155, 27)
        Ex_DoubleGlazedD0.StackOnLevel = CType(0, Short)
        Ex_DoubleGlazedD0.StretchSide = TDIPAD.StrecthSides.N
        Ex_DoubleGlazedD0.TabIndex = 179
        Ex_DoubleGlazedD0.Tag = "9"
        Ex_DoubleGlazedD0.TileBottom = 0
        Ex_DoubleGlazedD0.TileHeight = TDIPAD.TileHeights.TH_9
        Ex_DoubleGlazedD0.Type = TDIPAD.TileTypes.None_PT
        Ex_DoubleGlazedD0.VeritcalPosition = 0
        Ex_DoubleGlazedD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_DoubleGlazedD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page3
        '
        Tab_Page3.Controls.Add(TabPage18)
        Tab_Page3.Controls.Add(TabPage21)
        Tab_Page3.Location = New System.Drawing.Point(403, 78)
        Tab_Page3.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page3.Name = "Tab_Page3"
        Tab_Page3.Padding = New System.Drawing.Point(51, 3)
        Tab_Page3.SelectedIndex = 0
        Tab_Page3.Size = New System.Drawing.Size(397, 490)
        Tab_Page3.TabIndex = 87
        Tab_Page3.TabStop = False
        Tab_Page3.Tag = "3"
        '
        'TabPage18
        '
        TabPage18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage18.Controls.Add(Ex_WhiteboardD3)
        TabPage18.Controls.Add(Ex_WhiteboardD2)
        TabPage18.Controls.Add(Ex_WhiteboardD1)
        TabPage18.Controls.Add(Ex_WhiteboardD0)
        TabPage18.Controls.Add(Label88)
        TabPage18.Location = New System.Drawing.Point(4, 22)
        TabPage18.Margin = New System.Windows.Forms.Padding(4)
        TabPage18.Name = "TabPage18"
        TabPage18.Size = New System.Drawing.Size(389, 464)
        TabPage18.TabIndex = 1
        TabPage18.Text = "UNEUWR"
        TabPage18.UseVisualStyleBackColor = True
        '
        'Ex_WhiteboardD3
        '
        Ex_WhiteboardD3.ACADColor = "999"
        Ex_WhiteboardD3.BackColor = Color.White
        Ex_WhiteboardD3.BackgroundImage = My.Resources.Resources.WhiteBoardFrame37
        Ex_WhiteboardD3.BackgroundImageLayout = ImageLayout.Stretch
        Ex_WhiteboardD3.ButtonColor = Color.White
        Ex_WhiteboardD3.Caption = "37'' H"
        Ex_WhiteboardD3.Complete = False
        Ex_WhiteboardD3.Imported = False
        Ex_WhiteboardD3.Index = CType(0, Short)
        Ex_WhiteboardD3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_WhiteboardD3.Level = CType(0, Short)
        Ex_WhiteboardD3.Location = New System.Drawing.Point(187, 251)
        Ex_WhiteboardD3.Margin = New System.Windows.Forms.Padding(5)
        Ex_WhiteboardD3.Name = "Ex_WhiteboardD3"
        Ex_WhiteboardD3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD3.PartNumber = Nothing
        Ex_WhiteboardD3.Picture = My.Resources.Resources.WhiteBoardFrame37
        Ex_WhiteboardD3.Place_Type = TDIPAD.TileTypes.WhiteboardD_UNEUWR
        Ex_WhiteboardD3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_WhiteboardD3.Placed = False
        Ex_WhiteboardD3.PlacedLeft = 0
        Ex_WhiteboardD3.PlacedLevel = CType(0, Short)
        Ex_WhiteboardD3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD3.PlacedTop = 0
        Ex_WhiteboardD3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_WhiteboardD3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_WhiteboardD3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_WhiteboardD3.Size = New System.Drawing.Size(155, 111)
        Ex_WhiteboardD3.StackOnLevel = CType(0, Short)
        Ex_WhiteboardD3.StretchSide = TDIPAD.StrecthSides.N
        Ex_WhiteboardD3.TabIndex = 169
        Ex_WhiteboardD3.Tag = "37"
        Ex_WhiteboardD3.TileBottom = 0
        Ex_WhiteboardD3.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_WhiteboardD3.Type = TDIPAD.TileTypes.None_PT
        Ex_WhiteboardD3.VeritcalPosition = 0
        Ex_WhiteboardD3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_WhiteboardD3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_WhiteboardD2
        '
        Ex_WhiteboardD2.ACADColor = "999"
        Ex_WhiteboardD2.BackColor = Color.White
        Ex_WhiteboardD2.BackgroundImage = My.Resources.Resources.WhiteBoardFrame30
        Ex_WhiteboardD2.BackgroundImageLayout = ImageLayout.Stretch
        Ex_WhiteboardD2.ButtonColor = Color.White
        Ex_WhiteboardD2.Caption = "30'' H"
        Ex_WhiteboardD2.Complete = False
        Ex_WhiteboardD2.Imported = False
        Ex_WhiteboardD2.Index = CType(0, Short)
        Ex_WhiteboardD2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_WhiteboardD2.Level = CType(0, Short)
        Ex_WhiteboardD2.Location = New System.Drawing.Point(13, 279)
        Ex_WhiteboardD2.Margin = New System.Windows.Forms.Padding(5)
        Ex_WhiteboardD2.Name = "Ex_WhiteboardD2"
        Ex_WhiteboardD2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD2.PartNumber = Nothing
        Ex_WhiteboardD2.Picture = My.Resources.Resources.WhiteBoardFrame30
        Ex_WhiteboardD2.Place_Type = TDIPAD.TileTypes.WhiteboardD_UNEUWR
        Ex_WhiteboardD2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_WhiteboardD2.Placed = False
        Ex_WhiteboardD2.PlacedLeft = 0
        Ex_WhiteboardD2.PlacedLevel = CType(0, Short)
        Ex_WhiteboardD2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD2.PlacedTop = 0
        Ex_WhiteboardD2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_WhiteboardD2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_WhiteboardD2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_WhiteboardD2.Size = New System.Drawing.Size(155, 90)
        Ex_WhiteboardD2.StackOnLevel = CType(0, Short)
        Ex_WhiteboardD2.StretchSide = TDIPAD.StrecthSides.N
        Ex_WhiteboardD2.TabIndex = 168
        Ex_WhiteboardD2.Tag = "30"
        Ex_WhiteboardD2.TileBottom = 0
        Ex_WhiteboardD2.TileHeight = TDIPAD.TileHeights.TH_30
        Ex_WhiteboardD2.Type = TDIPAD.TileTypes.None_PT
        Ex_WhiteboardD2.VeritcalPosition = 0
        Ex_WhiteboardD2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_WhiteboardD2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_WhiteboardD1
        '
        Ex_WhiteboardD1.ACADColor = "999"
        Ex_WhiteboardD1.BackColor = Color.White
        Ex_WhiteboardD1.BackgroundImage = My.Resources.Resources.WhiteBoardFrame24
        Ex_WhiteboardD1.BackgroundImageLayout = ImageLayout.Stretch
        Ex_WhiteboardD1.ButtonColor = Color.White
        Ex_WhiteboardD1.Caption = "24'' H"
        Ex_WhiteboardD1.Complete = False
        Ex_WhiteboardD1.Imported = False
        Ex_WhiteboardD1.Index = CType(0, Short)
        Ex_WhiteboardD1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_WhiteboardD1.Level = CType(0, Short)
        Ex_WhiteboardD1.Location = New System.Drawing.Point(187, 46)
        Ex_WhiteboardD1.Margin = New System.Windows.Forms.Padding(5)
        Ex_WhiteboardD1.Name = "Ex_WhiteboardD1"
        Ex_WhiteboardD1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD1.PartNumber = Nothing
        Ex_WhiteboardD1.Picture = My.Resources.Resources.WhiteBoardFrame24
        Ex_WhiteboardD1.Place_Type = TDIPAD.TileTypes.WhiteboardD_UNEUWR
        Ex_WhiteboardD1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_WhiteboardD1.Placed = False
        Ex_WhiteboardD1.PlacedLeft = 0
        Ex_WhiteboardD1.PlacedLevel = CType(0, Short)
        Ex_WhiteboardD1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD1.PlacedTop = 0
        Ex_WhiteboardD1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_WhiteboardD1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_WhiteboardD1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_WhiteboardD1.Size = New System.Drawing.Size(155, 72)
        Ex_WhiteboardD1.StackOnLevel = CType(0, Short)
        Ex_WhiteboardD1.StretchSide = TDIPAD.StrecthSides.N
        Ex_WhiteboardD1.TabIndex = 167
        Ex_WhiteboardD1.Tag = "24"
        Ex_WhiteboardD1.TileBottom = 0
        Ex_WhiteboardD1.TileHeight = TDIPAD.TileHeights.TH_24
        Ex_WhiteboardD1.Type = TDIPAD.TileTypes.None_PT
        Ex_WhiteboardD1.VeritcalPosition = 0
        Ex_WhiteboardD1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_WhiteboardD1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_WhiteboardD0
        '
        Ex_WhiteboardD0.ACADColor = "999"
        Ex_WhiteboardD0.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Ex_WhiteboardD0.BackgroundImage = My.Resources.Resources.WhiteBoardFrame22
        Ex_WhiteboardD0.BackgroundImageLayout = ImageLayout.Stretch
        Ex_WhiteboardD0.ButtonColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Ex_WhiteboardD0.Caption = "22'' H"
        Ex_WhiteboardD0.Complete = False
        Ex_WhiteboardD0.Imported = False
        Ex_WhiteboardD0.Index = CType(0, Short)
        Ex_WhiteboardD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_WhiteboardD0.Level = CType(0, Short)
        Ex_WhiteboardD0.Location = New System.Drawing.Point(13, 46)
        Ex_WhiteboardD0.Margin = New System.Windows.Forms.Padding(5)
        Ex_WhiteboardD0.Name = "Ex_WhiteboardD0"
        Ex_WhiteboardD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD0.PartNumber = Nothing
        Ex_WhiteboardD0.Picture = My.Resources.Resources.WhiteBoardFrame22
        Ex_WhiteboardD0.Place_Type = TDIPAD.TileTypes.WhiteboardD_UNEUWR
        Ex_WhiteboardD0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_WhiteboardD0.Placed = False
        Ex_WhiteboardD0.PlacedLeft = 0
        Ex_WhiteboardD0.PlacedLevel = CType(0, Short)
        Ex_WhiteboardD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardD0.PlacedTop = 0
        Ex_WhiteboardD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_WhiteboardD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_WhiteboardD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_WhiteboardD0.Size = New System.Drawing.Size(155, 66)
        Ex_WhiteboardD0.StackOnLevel = CType(0, Short)
        Ex_WhiteboardD0.StretchSide = TDIPAD.StrecthSides.N
        Ex_WhiteboardD0.TabIndex = 166
        Ex_WhiteboardD0.Tag = "22"
        Ex_WhiteboardD0.TileBottom = 0
        Ex_WhiteboardD0.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_WhiteboardD0.Type = TDIPAD.TileTypes.None_PT
        Ex_WhiteboardD0.VeritcalPosition = 0
        Ex_WhiteboardD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_WhiteboardD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label88
        '
        Label88.AutoSize = True
        Label88.BackColor = Color.Transparent
        Label88.Location = New System.Drawing.Point(61, 13)
        Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label88.Name = "Label88"
        Label88.Size = New System.Drawing.Size(193, 13)
        Label88.TabIndex = 85
        Label88.Text = "Framed Whiteboard Fascia (UNEUWR)"
        '
        'TabPage21
        '
        TabPage21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage21.Controls.Add(Label175)
        TabPage21.Controls.Add(Ex_WhiteboardL3)
        TabPage21.Controls.Add(Ex_WhiteboardL2)
        TabPage21.Controls.Add(Ex_WhiteboardL1)
        TabPage21.Controls.Add(Ex_WhiteboardL0)
        TabPage21.Location = New System.Drawing.Point(4, 24)
        TabPage21.Margin = New System.Windows.Forms.Padding(4)
        TabPage21.Name = "TabPage21"
        TabPage21.Size = New System.Drawing.Size(389, 462)
        TabPage21.TabIndex = 2
        TabPage21.Text = "UNEMB"
        TabPage21.UseVisualStyleBackColor = True
        '
        'Label175
        '
        Label175.AutoSize = True
        Label175.BackColor = Color.Transparent
        Label175.Location = New System.Drawing.Point(95, 13)
        Label175.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label175.Name = "Label175"
        Label175.Size = New System.Drawing.Size(144, 13)
        Label175.TabIndex = 174
        Label175.Text = "Whiteboard Fascia (UNEMB)"
        '
        'Ex_WhiteboardL3
        '
        Ex_WhiteboardL3.ACADColor = "999"
        Ex_WhiteboardL3.BackColor = Color.White
        Ex_WhiteboardL3.BackgroundImage = My.Resources.Resources.WhiteBoard37
        Ex_WhiteboardL3.BackgroundImageLayout = ImageLayout.Stretch
        Ex_WhiteboardL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_WhiteboardL3.ButtonColor = Color.White
        Ex_WhiteboardL3.Caption = "37'' H"
        Ex_WhiteboardL3.Complete = False
        Ex_WhiteboardL3.Imported = False
        Ex_WhiteboardL3.Index = CType(0, Short)
        Ex_WhiteboardL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_WhiteboardL3.Level = CType(0, Short)
        Ex_WhiteboardL3.Location = New System.Drawing.Point(187, 251)
        Ex_WhiteboardL3.Margin = New System.Windows.Forms.Padding(5)
        Ex_WhiteboardL3.Name = "Ex_WhiteboardL3"
        Ex_WhiteboardL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardL3.PartNumber = Nothing
        Ex_WhiteboardL3.Picture = My.Resources.Resources.WhiteBoard37
        Ex_WhiteboardL3.Place_Type = TDIPAD.TileTypes.WhiteboardL_UNEMB
        Ex_WhiteboardL3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.Horizontal
        Ex_WhiteboardL3.Placed = False
        Ex_WhiteboardL3.PlacedLeft = 0
        Ex_WhiteboardL3.PlacedLevel = CType(0, Short)
        Ex_WhiteboardL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_WhiteboardL3.PlacedTop = 0
        Ex_WhiteboardL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_WhiteboardL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_WhiteboardL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_WhiteboardL3.Size = New System.Drawing.Size(154, 111)
        Ex_WhiteboardL3.StackOnLevel = CType(0, Short)
        Ex_WhiteboardL3.StretchSide = TDIPAD.StrecthSides.N
        Ex_WhiteboardL3.TabIndex = 178
        Ex_WhiteboardL3.Tag = "37"
        Ex_WhiteboardL3.TileBottom = 0
        Ex_WhiteboardL3.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_WhiteboardL3.Type = TDIPAD.TileTypes.None_PT
        Ex_WhiteboardL3.VeritcalPosition = 0
        Ex_WhiteboardL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_WhiteboardL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_WhiteboardL2
        '
        Ex_WhiteboardL2.ACADColor = "999"
        Ex_WhiteboardL2.BackColor = Color.White
        Ex_WhiteboardL2.BackgroundImage = My.Resources.Resources.WhiteBoard30
        Ex_WhiteboardL2.BackgroundImageLayout = ImageLayout.Stretch
        Ex_WhiteboardL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_WhiteboardL2.ButtonColor = Color.White
        Ex_WhiteboardL2.Caption = "30'' H"
        Ex_WhiteboardL2.Complete = False
        Ex_WhiteboardL2.Imported = False
        Ex_WhiteboardL2.Index = CType(0, Short)
        Ex_WhiteboardL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_WhiteboardL2.Level = CType(0, Short)
        Ex_WhiteboardL2.Location = New System.Drawing.Point(13, 279)
        Ex_WhiteboardL2.Margin = New System.Windows.Forms.Padding(5)
    End Sub


End Class
