Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Me.Ex_TackPowerA22.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA22.VeritcalPosition = 0
        Me.Ex_TackPowerA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerA21
        '
        Me.Ex_TackPowerA21.ACADColor = "999"
        Me.Ex_TackPowerA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA21.BackgroundImage = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA21.Caption = "21'' H"
        Me.Ex_TackPowerA21.Complete = False
        Me.Ex_TackPowerA21.Imported = False
        Me.Ex_TackPowerA21.Index = CType(0, Short)
        Me.Ex_TackPowerA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerA21.Level = CType(0, Short)
        Me.Ex_TackPowerA21.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackPowerA21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerA21.Name = "Ex_TackPowerA21"
        Me.Ex_TackPowerA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA21.PartNumber = Nothing
        Me.Ex_TackPowerA21.Picture = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerA21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerA21.Placed = False
        Me.Ex_TackPowerA21.PlacedLeft = 0
        Me.Ex_TackPowerA21.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA21.PlacedTop = 0
        Me.Ex_TackPowerA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerA21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_TackPowerA21.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerA21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerA21.TabIndex = 197
        Me.Ex_TackPowerA21.Tag = "21"
        Me.Ex_TackPowerA21.TileBottom = 0
        Me.Ex_TackPowerA21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_TackPowerA21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA21.VeritcalPosition = 0
        Me.Ex_TackPowerA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerA21.Visible = False
        Me.Ex_TackPowerA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage27
        '
        Me.TabPage27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage27.Controls.Add(Me.TabControl6)
        Me.TabPage27.Location = New System.Drawing.Point(4, 24)
        Me.TabPage27.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(389, 462)
        Me.TabPage27.TabIndex = 5
        Me.TabPage27.Text = "Tackable Int. Power/Com"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'TabControl6
        '
        Me.TabControl6.Controls.Add(Me.TabPage31)
        Me.TabControl6.Controls.Add(Me.TabPage8)
        Me.TabControl6.Location = New System.Drawing.Point(0, 0)
        Me.TabControl6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.Padding = New System.Drawing.Point(48, 3)
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(393, 459)
        Me.TabControl6.TabIndex = 230
        '
        'TabPage31
        '
        Me.TabPage31.BackColor = System.Drawing.Color.White
        Me.TabPage31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL3)
        Me.TabPage31.Controls.Add(Me.Label50)
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL21)
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL0)
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL1)
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL4)
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL2)
        Me.TabPage31.Controls.Add(Me.Ex_TackPowerIntL27)
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage31.Size = New System.Drawing.Size(385, 433)
        Me.TabPage31.TabIndex = 1
        Me.TabPage31.Text = "UNELIF"
        '
        'Ex_TackPowerIntL3
        '
        Me.Ex_TackPowerIntL3.ACADColor = "999"
        Me.Ex_TackPowerIntL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL3.BackgroundImage = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerIntL3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL3.Caption = "28'' H"
        Me.Ex_TackPowerIntL3.Complete = False
        Me.Ex_TackPowerIntL3.Imported = False
        Me.Ex_TackPowerIntL3.Index = CType(0, Short)
        Me.Ex_TackPowerIntL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL3.Level = CType(0, Short)
        Me.Ex_TackPowerIntL3.Location = New System.Drawing.Point(13, 281)
        Me.Ex_TackPowerIntL3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL3.Name = "Ex_TackPowerIntL3"
        Me.Ex_TackPowerIntL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL3.PartNumber = Nothing
        Me.Ex_TackPowerIntL3.Picture = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerIntL3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL3.Placed = False
        Me.Ex_TackPowerIntL3.PlacedLeft = 0
        Me.Ex_TackPowerIntL3.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL3.PlacedTop = 0
        Me.Ex_TackPowerIntL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL3.Size = New System.Drawing.Size(154, 84)
        Me.Ex_TackPowerIntL3.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL3.TabIndex = 202
        Me.Ex_TackPowerIntL3.Tag = "28"
        Me.Ex_TackPowerIntL3.TileBottom = 0
        Me.Ex_TackPowerIntL3.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_TackPowerIntL3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL3.VeritcalPosition = 0
        Me.Ex_TackPowerIntL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(43, 13)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(221, 13)
        Me.Label50.TabIndex = 232
        Me.Label50.Text = "Tackable Int. Power/Comm. Fascia (UNELIF)"
        '
        'Ex_TackPowerIntL21
        '
        Me.Ex_TackPowerIntL21.ACADColor = "999"
        Me.Ex_TackPowerIntL21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL21.BackgroundImage = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntL21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL21.Caption = "21'' H"
        Me.Ex_TackPowerIntL21.Complete = False
        Me.Ex_TackPowerIntL21.Imported = False
        Me.Ex_TackPowerIntL21.Index = CType(0, Short)
        Me.Ex_TackPowerIntL21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL21.Level = CType(0, Short)
        Me.Ex_TackPowerIntL21.Location = New System.Drawing.Point(13, 281)
        Me.Ex_TackPowerIntL21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL21.Name = "Ex_TackPowerIntL21"
        Me.Ex_TackPowerIntL21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL21.PartNumber = Nothing
        Me.Ex_TackPowerIntL21.Picture = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntL21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL21.Placed = False
        Me.Ex_TackPowerIntL21.PlacedLeft = 0
        Me.Ex_TackPowerIntL21.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL21.PlacedTop = 0
        Me.Ex_TackPowerIntL21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_TackPowerIntL21.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL21.TabIndex = 209
        Me.Ex_TackPowerIntL21.Tag = "21"
        Me.Ex_TackPowerIntL21.TileBottom = 0
        Me.Ex_TackPowerIntL21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_TackPowerIntL21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL21.VeritcalPosition = 0
        Me.Ex_TackPowerIntL21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL21.Visible = False
        Me.Ex_TackPowerIntL21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntL0
        '
        Me.Ex_TackPowerIntL0.ACADColor = "999"
        Me.Ex_TackPowerIntL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL0.BackgroundImage = My.Resources.Resources.FabricPower7Intl
        Me.Ex_TackPowerIntL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL0.Caption = "7'' H"
        Me.Ex_TackPowerIntL0.Complete = False
        Me.Ex_TackPowerIntL0.Imported = False
        Me.Ex_TackPowerIntL0.Index = CType(0, Short)
        Me.Ex_TackPowerIntL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL0.Level = CType(0, Short)
        Me.Ex_TackPowerIntL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackPowerIntL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL0.Name = "Ex_TackPowerIntL0"
        Me.Ex_TackPowerIntL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL0.PartNumber = Nothing
        Me.Ex_TackPowerIntL0.Picture = My.Resources.Resources.FabricPower7Intl
        Me.Ex_TackPowerIntL0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL0.Placed = False
        Me.Ex_TackPowerIntL0.PlacedLeft = 0
        Me.Ex_TackPowerIntL0.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL0.PlacedTop = 0
        Me.Ex_TackPowerIntL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL0.Size = New System.Drawing.Size(154, 21)
        Me.Ex_TackPowerIntL0.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL0.TabIndex = 199
        Me.Ex_TackPowerIntL0.Tag = "7"
        Me.Ex_TackPowerIntL0.TileBottom = 0
        Me.Ex_TackPowerIntL0.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_TackPowerIntL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL0.VeritcalPosition = 0
        Me.Ex_TackPowerIntL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntL1
        '
        Me.Ex_TackPowerIntL1.ACADColor = "999"
        Me.Ex_TackPowerIntL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL1.BackgroundImage = My.Resources.Resources.FabricPower13Intl
        Me.Ex_TackPowerIntL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL1.Caption = "13'' H"
        Me.Ex_TackPowerIntL1.Complete = False
        Me.Ex_TackPowerIntL1.Imported = False
        Me.Ex_TackPowerIntL1.Index = CType(0, Short)
        Me.Ex_TackPowerIntL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL1.Level = CType(0, Short)
        Me.Ex_TackPowerIntL1.Location = New System.Drawing.Point(13, 97)
        Me.Ex_TackPowerIntL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL1.Name = "Ex_TackPowerIntL1"
        Me.Ex_TackPowerIntL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL1.PartNumber = Nothing
        Me.Ex_TackPowerIntL1.Picture = My.Resources.Resources.FabricPower13Intl
        Me.Ex_TackPowerIntL1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL1.Placed = False
        Me.Ex_TackPowerIntL1.PlacedLeft = 0
        Me.Ex_TackPowerIntL1.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL1.PlacedTop = 0
        Me.Ex_TackPowerIntL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL1.Size = New System.Drawing.Size(154, 39)
        Me.Ex_TackPowerIntL1.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL1.TabIndex = 200
        Me.Ex_TackPowerIntL1.Tag = "13"
        Me.Ex_TackPowerIntL1.TileBottom = 0
        Me.Ex_TackPowerIntL1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_TackPowerIntL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL1.VeritcalPosition = 0
        Me.Ex_TackPowerIntL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntL4
        '
        Me.Ex_TackPowerIntL4.ACADColor = "999"
        Me.Ex_TackPowerIntL4.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL4.BackgroundImage = My.Resources.Resources.FabricPower37Intl
        Me.Ex_TackPowerIntL4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL4.Caption = "37'' H"
        Me.Ex_TackPowerIntL4.Complete = False
        Me.Ex_TackPowerIntL4.Imported = False
        Me.Ex_TackPowerIntL4.Index = CType(0, Short)
        Me.Ex_TackPowerIntL4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL4.Level = CType(0, Short)
        Me.Ex_TackPowerIntL4.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackPowerIntL4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL4.Name = "Ex_TackPowerIntL4"
        Me.Ex_TackPowerIntL4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL4.PartNumber = Nothing
        Me.Ex_TackPowerIntL4.Picture = My.Resources.Resources.FabricPower37Intl
        Me.Ex_TackPowerIntL4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL4.Placed = False
        Me.Ex_TackPowerIntL4.PlacedLeft = 0
        Me.Ex_TackPowerIntL4.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL4.PlacedTop = 0
        Me.Ex_TackPowerIntL4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL4.Size = New System.Drawing.Size(154, 111)
        Me.Ex_TackPowerIntL4.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL4.TabIndex = 203
        Me.Ex_TackPowerIntL4.Tag = "37"
        Me.Ex_TackPowerIntL4.TileBottom = 0
        Me.Ex_TackPowerIntL4.TileHeight = TDIPAD.TileHeights.TH_37
        Me.Ex_TackPowerIntL4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL4.VeritcalPosition = 0
        Me.Ex_TackPowerIntL4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntL2
        '
        Me.Ex_TackPowerIntL2.ACADColor = "999"
        Me.Ex_TackPowerIntL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL2.BackgroundImage = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL2.Caption = "22'' H"
        Me.Ex_TackPowerIntL2.Complete = False
        Me.Ex_TackPowerIntL2.Imported = False
        Me.Ex_TackPowerIntL2.Index = CType(0, Short)
        Me.Ex_TackPowerIntL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL2.Level = CType(0, Short)
        Me.Ex_TackPowerIntL2.Location = New System.Drawing.Point(13, 172)
        Me.Ex_TackPowerIntL2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL2.Name = "Ex_TackPowerIntL2"
        Me.Ex_TackPowerIntL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL2.PartNumber = Nothing
        Me.Ex_TackPowerIntL2.Picture = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntL2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL2.Placed = False
        Me.Ex_TackPowerIntL2.PlacedLeft = 0
        Me.Ex_TackPowerIntL2.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL2.PlacedTop = 0
        Me.Ex_TackPowerIntL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL2.Size = New System.Drawing.Size(154, 66)
        Me.Ex_TackPowerIntL2.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL2.TabIndex = 201
        Me.Ex_TackPowerIntL2.Tag = "22"
        Me.Ex_TackPowerIntL2.TileBottom = 0
        Me.Ex_TackPowerIntL2.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_TackPowerIntL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL2.VeritcalPosition = 0
        Me.Ex_TackPowerIntL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntL27
        '
        Me.Ex_TackPowerIntL27.ACADColor = "999"
        Me.Ex_TackPowerIntL27.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL27.BackgroundImage = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerIntL27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntL27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntL27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntL27.Caption = "27'' H"
        Me.Ex_TackPowerIntL27.Complete = False
        Me.Ex_TackPowerIntL27.Imported = False
        Me.Ex_TackPowerIntL27.Index = CType(0, Short)
        Me.Ex_TackPowerIntL27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntL27.Level = CType(0, Short)
        Me.Ex_TackPowerIntL27.Location = New System.Drawing.Point(13, 285)
        Me.Ex_TackPowerIntL27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntL27.Name = "Ex_TackPowerIntL27"
        Me.Ex_TackPowerIntL27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL27.PartNumber = Nothing
        Me.Ex_TackPowerIntL27.Picture = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerIntL27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntL27.Placed = False
        Me.Ex_TackPowerIntL27.PlacedLeft = 0
        Me.Ex_TackPowerIntL27.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntL27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntL27.PlacedTop = 0
        Me.Ex_TackPowerIntL27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntL27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntL27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntL27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_TackPowerIntL27.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntL27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntL27.TabIndex = 211
        Me.Ex_TackPowerIntL27.Tag = "27"
        Me.Ex_TackPowerIntL27.TileBottom = 0
        Me.Ex_TackPowerIntL27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_TackPowerIntL27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntL27.VeritcalPosition = 0
        Me.Ex_TackPowerIntL27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntL27.Visible = False
        Me.Ex_TackPowerIntL27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage8.Controls.Add(Me.Label51)
        Me.TabPage8.Controls.Add(Me.Ex_TackPowerInt35)
        Me.TabPage8.Controls.Add(Me.Ex_TackPowerIntA22)
        Me.TabPage8.Controls.Add(Me.Ex_TackPowerIntA21)
        Me.TabPage8.Controls.Add(Me.Ex_TackPowerIntA28)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Size = New System.Drawing.Size(385, 431)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "UAELIF"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(29, 13)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(240, 13)
        Me.Label51.TabIndex = 233
        Me.Label51.Text = "Tackable Int. Pwr/Comm. Fascia for FD (UAELIF)"
        '
        'Ex_TackPowerInt35
        '
        Me.Ex_TackPowerInt35.ACADColor = "999"
        Me.Ex_TackPowerInt35.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerInt35.BackgroundImage = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerInt35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerInt35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerInt35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerInt35.Caption = "35'' H"
        Me.Ex_TackPowerInt35.Complete = False
        Me.Ex_TackPowerInt35.Imported = False
        Me.Ex_TackPowerInt35.Index = CType(0, Short)
        Me.Ex_TackPowerInt35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerInt35.Level = CType(0, Short)
        Me.Ex_TackPowerInt35.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackPowerInt35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerInt35.Name = "Ex_TackPowerInt35"
        Me.Ex_TackPowerInt35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerInt35.PartNumber = Nothing
        Me.Ex_TackPowerInt35.Picture = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerInt35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerInt35.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerInt35.Placed = False
        Me.Ex_TackPowerInt35.PlacedLeft = 0
        Me.Ex_TackPowerInt35.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerInt35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerInt35.PlacedTop = 0
        Me.Ex_TackPowerInt35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerInt35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerInt35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerInt35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_TackPowerInt35.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerInt35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerInt35.TabIndex = 209
        Me.Ex_TackPowerInt35.Tag = "35"
        Me.Ex_TackPowerInt35.TileBottom = 0
        Me.Ex_TackPowerInt35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_TackPowerInt35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerInt35.VeritcalPosition = 0
        Me.Ex_TackPowerInt35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerInt35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntA22
        '
        Me.Ex_TackPowerIntA22.ACADColor = "999"
        Me.Ex_TackPowerIntA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntA22.BackgroundImage = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntA22.Caption = "22'' H"
        Me.Ex_TackPowerIntA22.Complete = False
        Me.Ex_TackPowerIntA22.Imported = False
        Me.Ex_TackPowerIntA22.Index = CType(0, Short)
        Me.Ex_TackPowerIntA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntA22.Level = CType(0, Short)
        Me.Ex_TackPowerIntA22.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackPowerIntA22.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntA22.Name = "Ex_TackPowerIntA22"
        Me.Ex_TackPowerIntA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntA22.PartNumber = Nothing
        Me.Ex_TackPowerIntA22.Picture = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntA22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntA22.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntA22.Placed = False
        Me.Ex_TackPowerIntA22.PlacedLeft = 0
        Me.Ex_TackPowerIntA22.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntA22.PlacedTop = 0
        Me.Ex_TackPowerIntA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntA22.Size = New System.Drawing.Size(154, 66)
        Me.Ex_TackPowerIntA22.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntA22.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntA22.TabIndex = 211
        Me.Ex_TackPowerIntA22.Tag = "22"
        Me.Ex_TackPowerIntA22.TileBottom = 0
        Me.Ex_TackPowerIntA22.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_TackPowerIntA22.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntA22.VeritcalPosition = 0
        Me.Ex_TackPowerIntA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntA21
        '
        Me.Ex_TackPowerIntA21.ACADColor = "999"
        Me.Ex_TackPowerIntA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntA21.BackgroundImage = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntA21.Caption = "21'' H"
        Me.Ex_TackPowerIntA21.Complete = False
        Me.Ex_TackPowerIntA21.Imported = False
        Me.Ex_TackPowerIntA21.Index = CType(0, Short)
        Me.Ex_TackPowerIntA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntA21.Level = CType(0, Short)
        Me.Ex_TackPowerIntA21.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackPowerIntA21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntA21.Name = "Ex_TackPowerIntA21"
        Me.Ex_TackPowerIntA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntA21.PartNumber = Nothing
        Me.Ex_TackPowerIntA21.Picture = My.Resources.Resources.FabricPower22Intl
        Me.Ex_TackPowerIntA21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntA21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntA21.Placed = False
        Me.Ex_TackPowerIntA21.PlacedLeft = 0
        Me.Ex_TackPowerIntA21.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntA21.PlacedTop = 0
        Me.Ex_TackPowerIntA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntA21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_TackPowerIntA21.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntA21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntA21.TabIndex = 207
        Me.Ex_TackPowerIntA21.Tag = "21"
        Me.Ex_TackPowerIntA21.TileBottom = 0
        Me.Ex_TackPowerIntA21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_TackPowerIntA21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntA21.VeritcalPosition = 0
        Me.Ex_TackPowerIntA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntA21.Visible = False
        Me.Ex_TackPowerIntA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerIntA28
        '
        Me.Ex_TackPowerIntA28.ACADColor = "999"
        Me.Ex_TackPowerIntA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntA28.BackgroundImage = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerIntA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerIntA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerIntA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerIntA28.Caption = "28'' H"
        Me.Ex_TackPowerIntA28.Complete = False
        Me.Ex_TackPowerIntA28.Imported = False
        Me.Ex_TackPowerIntA28.Index = CType(0, Short)
        Me.Ex_TackPowerIntA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerIntA28.Level = CType(0, Short)
        Me.Ex_TackPowerIntA28.Location = New System.Drawing.Point(13, 202)
        Me.Ex_TackPowerIntA28.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerIntA28.Name = "Ex_TackPowerIntA28"
        Me.Ex_TackPowerIntA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntA28.PartNumber = Nothing
        Me.Ex_TackPowerIntA28.Picture = My.Resources.Resources.FabricPower28Intl
        Me.Ex_TackPowerIntA28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntA28.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_TackPowerIntA28.Placed = False
        Me.Ex_TackPowerIntA28.PlacedLeft = 0
        Me.Ex_TackPowerIntA28.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerIntA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerIntA28.PlacedTop = 0
        Me.Ex_TackPowerIntA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerIntA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerIntA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerIntA28.Size = New System.Drawing.Size(154, 84)
        Me.Ex_TackPowerIntA28.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerIntA28.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerIntA28.TabIndex = 212
        Me.Ex_TackPowerIntA28.Tag = "28"
        Me.Ex_TackPowerIntA28.TileBottom = 0
        Me.Ex_TackPowerIntA28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_TackPowerIntA28.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerIntA28.VeritcalPosition = 0
        Me.Ex_TackPowerIntA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerIntA28.Visible = False
        Me.Ex_TackPowerIntA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page6
        '
        Me.Tab_Page6.Controls.Add(Me.TabPage28)
        Me.Tab_Page6.Controls.Add(Me.TabPage17)
        Me.Tab_Page6.ItemSize = New System.Drawing.Size(146, 18)
        Me.Tab_Page6.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page6.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page6.Name = "Tab_Page6"
        Me.Tab_Page6.Padding = New System.Drawing.Point(13, 3)
        Me.Tab_Page6.SelectedIndex = 0
        Me.Tab_Page6.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page6.TabIndex = 85
        Me.Tab_Page6.TabStop = False
        Me.Tab_Page6.Tag = "6"
        '
        'TabPage28
        '
        Me.TabPage28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage28.Controls.Add(Me.TabControl1)
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage28.Size = New System.Drawing.Size(389, 464)
        Me.TabPage28.TabIndex = 3
        Me.TabPage28.Text = "Solid Power/Comm"
        Me.TabPage28.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage40)
        Me.TabControl1.Controls.Add(Me.TabPage41)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(50, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(391, 461)
        Me.TabControl1.TabIndex = 227
        '
        'TabPage40
        '
        Me.TabPage40.AutoScroll = True
        Me.TabPage40.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage40.BackColor = System.Drawing.Color.White
        Me.TabPage40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD41)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD35)
        Me.TabPage40.Controls.Add(Me.Label32)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD4)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD0)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD3)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD1)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD27)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD2)
        Me.TabPage40.Controls.Add(Me.Ex_SolidPowerD21)
        Me.TabPage40.Location = New System.Drawing.Point(4, 22)
        Me.TabPage40.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage40.Name = "TabPage40"
        Me.TabPage40.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage40.Size = New System.Drawing.Size(383, 435)
        Me.TabPage40.TabIndex = 0
        Me.TabPage40.Text = "UNECL"
        '
        'Ex_SolidPowerD41
        '
        Me.Ex_SolidPowerD41.ACADColor = "999"
        Me.Ex_SolidPowerD41.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD41.BackgroundImage = My.Resources.Resources.WoodPower37
        Me.Ex_SolidPowerD41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD41.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD41.Caption = "41'' H"
        Me.Ex_SolidPowerD41.Complete = False
        Me.Ex_SolidPowerD41.Imported = False
        Me.Ex_SolidPowerD41.Index = CType(0, Short)
        Me.Ex_SolidPowerD41.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD41.Level = CType(0, Short)
        Me.Ex_SolidPowerD41.Location = New System.Drawing.Point(360, 230)
        Me.Ex_SolidPowerD41.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD41.Name = "Ex_SolidPowerD41"
        Me.Ex_SolidPowerD41.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD41.PartNumber = Nothing
        Me.Ex_SolidPowerD41.Picture = My.Resources.Resources.WoodPower37
        Me.Ex_SolidPowerD41.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD41.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_SolidPowerD41.Placed = False
        Me.Ex_SolidPowerD41.PlacedLeft = 0
        Me.Ex_SolidPowerD41.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD41.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD41.PlacedTop = 0
        Me.Ex_SolidPowerD41.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD41.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD41.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD41.Size = New System.Drawing.Size(154, 123)
        Me.Ex_SolidPowerD41.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD41.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD41.TabIndex = 232
        Me.Ex_SolidPowerD41.Tag = "41"
        Me.Ex_SolidPowerD41.TileBottom = 0
        Me.Ex_SolidPowerD41.TileHeight = TDIPAD.TileHeights.TH_41
        Me.Ex_SolidPowerD41.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD41.VeritcalPosition = 0
        Me.Ex_SolidPowerD41.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD41.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerD35
        '
        Me.Ex_SolidPowerD35.ACADColor = "999"
        Me.Ex_SolidPowerD35.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD35.BackgroundImage = My.Resources.Resources.WoodPower37
        Me.Ex_SolidPowerD35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD35.Caption = "35'' H"
        Me.Ex_SolidPowerD35.Complete = False
        Me.Ex_SolidPowerD35.Imported = False
        Me.Ex_SolidPowerD35.Index = CType(0, Short)
        Me.Ex_SolidPowerD35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD35.Level = CType(0, Short)
        Me.Ex_SolidPowerD35.Location = New System.Drawing.Point(187, 253)
        Me.Ex_SolidPowerD35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD35.Name = "Ex_SolidPowerD35"
        Me.Ex_SolidPowerD35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD35.PartNumber = Nothing
        Me.Ex_SolidPowerD35.Picture = My.Resources.Resources.WoodPower37
        Me.Ex_SolidPowerD35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD35.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_SolidPowerD35.Placed = False
        Me.Ex_SolidPowerD35.PlacedLeft = 0
        Me.Ex_SolidPowerD35.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD35.PlacedTop = 0
        Me.Ex_SolidPowerD35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_SolidPowerD35.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_SolidPowerD35.TabIndex = 231
        Me.Ex_SolidPowerD35.Tag = "35"
        Me.Ex_SolidPowerD35.TileBottom = 0
        Me.Ex_SolidPowerD35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_SolidPowerD35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD35.VeritcalPosition = 0
        Me.Ex_SolidPowerD35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_SolidPowerD35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(72, 13)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(176, 13)
        Me.Label32.TabIndex = 229
        Me.Label32.Text = "Solid Power/Comm Fascia (UNECL)"
        '
        'Ex_SolidPowerD4
        '
        Me.Ex_SolidPowerD4.ACADColor = "999"
        Me.Ex_SolidPowerD4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD4.BackgroundImage = My.Resources.Resources.WoodPower37
        Me.Ex_SolidPowerD4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_SolidPowerD4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_SolidPowerD4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ex_SolidPowerD4.Caption = "37'' H"
        Me.Ex_SolidPowerD4.Complete = False
        Me.Ex_SolidPowerD4.Imported = False
        Me.Ex_SolidPowerD4.Index = CType(0, Short)
        Me.Ex_SolidPowerD4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_SolidPowerD4.Level = CType(0, Short)
        Me.Ex_SolidPowerD4.Location = New System.Drawing.Point(187, 46)
        Me.Ex_SolidPowerD4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_SolidPowerD4.Name = "Ex_SolidPowerD4"
        Me.Ex_SolidPowerD4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD4.PartNumber = Nothing
        Me.Ex_SolidPowerD4.Picture = My.Resources.Resources.WoodPower37
        Me.Ex_SolidPowerD4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_SolidPowerD4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.PassVertical
        Me.Ex_SolidPowerD4.Placed = False
        Me.Ex_SolidPowerD4.PlacedLeft = 0
        Me.Ex_SolidPowerD4.PlacedLevel = CType(0, Short)
        Me.Ex_SolidPowerD4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_SolidPowerD4.PlacedTop = 0
        Me.Ex_SolidPowerD4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_SolidPowerD4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_SolidPowerD4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_SolidPowerD4.Size = New System.Drawing.Size(154, 111)
        Me.Ex_SolidPowerD4.StackOnLevel = CType(0, Short)
        Me.Ex_SolidPowerD4.StretchSide = TDIPAD.StrecthSides.N
    End Sub
End Class
