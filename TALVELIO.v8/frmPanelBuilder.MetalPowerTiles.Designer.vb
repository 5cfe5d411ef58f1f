Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Me.Ex_MetalPowerL28.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerL28.Name = "Ex_MetalPowerL28"
        Me.Ex_MetalPowerL28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL28.PartNumber = Nothing
        Me.Ex_MetalPowerL28.Picture = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerL28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL28.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerL28.Placed = False
        Me.Ex_MetalPowerL28.PlacedLeft = 0
        Me.Ex_MetalPowerL28.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerL28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL28.PlacedTop = 0
        Me.Ex_MetalPowerL28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerL28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerL28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerL28.Size = New System.Drawing.Size(154, 84)
        Me.Ex_MetalPowerL28.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerL28.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerL28.TabIndex = 210
        Me.Ex_MetalPowerL28.Tag = "28"
        Me.Ex_MetalPowerL28.TileBottom = 0
        Me.Ex_MetalPowerL28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_MetalPowerL28.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL28.VeritcalPosition = 0
        Me.Ex_MetalPowerL28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerL28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerL1
        '
        Me.Ex_MetalPowerL1.ACADColor = "999"
        Me.Ex_MetalPowerL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL1.BackgroundImage = My.Resources.Resources.SolidPower13
        Me.Ex_MetalPowerL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerL1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL1.Caption = "13'' H"
        Me.Ex_MetalPowerL1.Complete = False
        Me.Ex_MetalPowerL1.Imported = False
        Me.Ex_MetalPowerL1.Index = CType(0, Short)
        Me.Ex_MetalPowerL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerL1.Level = CType(0, Short)
        Me.Ex_MetalPowerL1.Location = New System.Drawing.Point(13, 87)
        Me.Ex_MetalPowerL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerL1.Name = "Ex_MetalPowerL1"
        Me.Ex_MetalPowerL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL1.PartNumber = Nothing
        Me.Ex_MetalPowerL1.Picture = My.Resources.Resources.SolidPower13
        Me.Ex_MetalPowerL1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerL1.Placed = False
        Me.Ex_MetalPowerL1.PlacedLeft = 0
        Me.Ex_MetalPowerL1.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL1.PlacedTop = 0
        Me.Ex_MetalPowerL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerL1.Size = New System.Drawing.Size(154, 39)
        Me.Ex_MetalPowerL1.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerL1.TabIndex = 201
        Me.Ex_MetalPowerL1.Tag = "13"
        Me.Ex_MetalPowerL1.TileBottom = 0
        Me.Ex_MetalPowerL1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_MetalPowerL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL1.VeritcalPosition = 0
        Me.Ex_MetalPowerL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerL27
        '
        Me.Ex_MetalPowerL27.ACADColor = "999"
        Me.Ex_MetalPowerL27.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL27.BackgroundImage = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerL27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerL27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerL27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL27.Caption = "27'' H"
        Me.Ex_MetalPowerL27.Complete = False
        Me.Ex_MetalPowerL27.Imported = False
        Me.Ex_MetalPowerL27.Index = CType(0, Short)
        Me.Ex_MetalPowerL27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerL27.Level = CType(0, Short)
        Me.Ex_MetalPowerL27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_MetalPowerL27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerL27.Name = "Ex_MetalPowerL27"
        Me.Ex_MetalPowerL27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL27.PartNumber = Nothing
        Me.Ex_MetalPowerL27.Picture = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerL27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerL27.Placed = False
        Me.Ex_MetalPowerL27.PlacedLeft = 0
        Me.Ex_MetalPowerL27.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerL27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL27.PlacedTop = 0
        Me.Ex_MetalPowerL27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerL27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerL27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerL27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_MetalPowerL27.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerL27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerL27.TabIndex = 203
        Me.Ex_MetalPowerL27.Tag = "27"
        Me.Ex_MetalPowerL27.TileBottom = 0
        Me.Ex_MetalPowerL27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_MetalPowerL27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL27.VeritcalPosition = 0
        Me.Ex_MetalPowerL27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerL27.Visible = False
        Me.Ex_MetalPowerL27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerL0
        '
        Me.Ex_MetalPowerL0.ACADColor = "999"
        Me.Ex_MetalPowerL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL0.BackgroundImage = My.Resources.Resources.SolidPower7
        Me.Ex_MetalPowerL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL0.Caption = "7'' H"
        Me.Ex_MetalPowerL0.Complete = False
        Me.Ex_MetalPowerL0.Imported = False
        Me.Ex_MetalPowerL0.Index = CType(0, Short)
        Me.Ex_MetalPowerL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerL0.Level = CType(0, Short)
        Me.Ex_MetalPowerL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_MetalPowerL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerL0.Name = "Ex_MetalPowerL0"
        Me.Ex_MetalPowerL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL0.PartNumber = Nothing
        Me.Ex_MetalPowerL0.Picture = My.Resources.Resources.SolidPower7
        Me.Ex_MetalPowerL0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerL0.Placed = False
        Me.Ex_MetalPowerL0.PlacedLeft = 0
        Me.Ex_MetalPowerL0.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL0.PlacedTop = 0
        Me.Ex_MetalPowerL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerL0.Size = New System.Drawing.Size(154, 21)
        Me.Ex_MetalPowerL0.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerL0.TabIndex = 200
        Me.Ex_MetalPowerL0.Tag = "7"
        Me.Ex_MetalPowerL0.TileBottom = 0
        Me.Ex_MetalPowerL0.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_MetalPowerL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL0.VeritcalPosition = 0
        Me.Ex_MetalPowerL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerL2
        '
        Me.Ex_MetalPowerL2.ACADColor = "999"
        Me.Ex_MetalPowerL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL2.BackgroundImage = My.Resources.Resources.SolidPower22
        Me.Ex_MetalPowerL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerL2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL2.Caption = "22'' H"
        Me.Ex_MetalPowerL2.Complete = False
        Me.Ex_MetalPowerL2.Imported = False
        Me.Ex_MetalPowerL2.Index = CType(0, Short)
        Me.Ex_MetalPowerL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerL2.Level = CType(0, Short)
        Me.Ex_MetalPowerL2.Location = New System.Drawing.Point(13, 160)
        Me.Ex_MetalPowerL2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerL2.Name = "Ex_MetalPowerL2"
        Me.Ex_MetalPowerL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL2.PartNumber = Nothing
        Me.Ex_MetalPowerL2.Picture = My.Resources.Resources.SolidPower22
        Me.Ex_MetalPowerL2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerL2.Placed = False
        Me.Ex_MetalPowerL2.PlacedLeft = 0
        Me.Ex_MetalPowerL2.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL2.PlacedTop = 0
        Me.Ex_MetalPowerL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerL2.Size = New System.Drawing.Size(154, 66)
        Me.Ex_MetalPowerL2.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerL2.TabIndex = 202
        Me.Ex_MetalPowerL2.Tag = "22"
        Me.Ex_MetalPowerL2.TileBottom = 0
        Me.Ex_MetalPowerL2.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_MetalPowerL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL2.VeritcalPosition = 0
        Me.Ex_MetalPowerL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerL21
        '
        Me.Ex_MetalPowerL21.ACADColor = "999"
        Me.Ex_MetalPowerL21.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL21.BackgroundImage = My.Resources.Resources.SolidPower22
        Me.Ex_MetalPowerL21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerL21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerL21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerL21.Caption = "21'' H"
        Me.Ex_MetalPowerL21.Complete = False
        Me.Ex_MetalPowerL21.Imported = False
        Me.Ex_MetalPowerL21.Index = CType(0, Short)
        Me.Ex_MetalPowerL21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerL21.Level = CType(0, Short)
        Me.Ex_MetalPowerL21.Location = New System.Drawing.Point(13, 160)
        Me.Ex_MetalPowerL21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerL21.Name = "Ex_MetalPowerL21"
        Me.Ex_MetalPowerL21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL21.PartNumber = Nothing
        Me.Ex_MetalPowerL21.Picture = My.Resources.Resources.SolidPower22
        Me.Ex_MetalPowerL21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerL21.Placed = False
        Me.Ex_MetalPowerL21.PlacedLeft = 0
        Me.Ex_MetalPowerL21.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerL21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerL21.PlacedTop = 0
        Me.Ex_MetalPowerL21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerL21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerL21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerL21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_MetalPowerL21.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerL21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerL21.TabIndex = 211
        Me.Ex_MetalPowerL21.Tag = "21"
        Me.Ex_MetalPowerL21.TileBottom = 0
        Me.Ex_MetalPowerL21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_MetalPowerL21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerL21.VeritcalPosition = 0
        Me.Ex_MetalPowerL21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerL21.Visible = False
        Me.Ex_MetalPowerL21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage29
        '
        Me.TabPage29.BackColor = System.Drawing.Color.White
        Me.TabPage29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage29.Controls.Add(Me.Label41)
        Me.TabPage29.Controls.Add(Me.Ex_MetalPowerA22)
        Me.TabPage29.Controls.Add(Me.Ex_MetalPowerA28)
        Me.TabPage29.Controls.Add(Me.Ex_MetalPowerA21)
        Me.TabPage29.Controls.Add(Me.Ex_MetalPowerA27)
        Me.TabPage29.Location = New System.Drawing.Point(4, 24)
        Me.TabPage29.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage29.Size = New System.Drawing.Size(383, 433)
        Me.TabPage29.TabIndex = 1
        Me.TabPage29.Text = "UAELCM"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(44, 13)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(219, 13)
        Me.Label41.TabIndex = 229
        Me.Label41.Text = "Metal Power/Comm Fascia for FD (UAELCM)"
        '
        'Ex_MetalPowerA22
        '
        Me.Ex_MetalPowerA22.ACADColor = "999"
        Me.Ex_MetalPowerA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA22.BackgroundImage = My.Resources.Resources.SolidPower22
        Me.Ex_MetalPowerA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA22.Caption = "22'' H"
        Me.Ex_MetalPowerA22.Complete = False
        Me.Ex_MetalPowerA22.Imported = False
        Me.Ex_MetalPowerA22.Index = CType(0, Short)
        Me.Ex_MetalPowerA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerA22.Level = CType(0, Short)
        Me.Ex_MetalPowerA22.Location = New System.Drawing.Point(13, 46)
        Me.Ex_MetalPowerA22.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerA22.Name = "Ex_MetalPowerA22"
        Me.Ex_MetalPowerA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA22.PartNumber = Nothing
        Me.Ex_MetalPowerA22.Picture = My.Resources.Resources.SolidPower22
        Me.Ex_MetalPowerA22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA22.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerA22.Placed = False
        Me.Ex_MetalPowerA22.PlacedLeft = 0
        Me.Ex_MetalPowerA22.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA22.PlacedTop = 0
        Me.Ex_MetalPowerA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerA22.Size = New System.Drawing.Size(154, 66)
        Me.Ex_MetalPowerA22.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerA22.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerA22.TabIndex = 212
        Me.Ex_MetalPowerA22.Tag = "22"
        Me.Ex_MetalPowerA22.TileBottom = 0
        Me.Ex_MetalPowerA22.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_MetalPowerA22.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA22.VeritcalPosition = 0
        Me.Ex_MetalPowerA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerA28
        '
        Me.Ex_MetalPowerA28.ACADColor = "999"
        Me.Ex_MetalPowerA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA28.BackgroundImage = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA28.Caption = "28'' H"
        Me.Ex_MetalPowerA28.Complete = False
        Me.Ex_MetalPowerA28.Imported = False
        Me.Ex_MetalPowerA28.Index = CType(0, Short)
        Me.Ex_MetalPowerA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerA28.Level = CType(0, Short)
        Me.Ex_MetalPowerA28.Location = New System.Drawing.Point(187, 46)
        Me.Ex_MetalPowerA28.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerA28.Name = "Ex_MetalPowerA28"
        Me.Ex_MetalPowerA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA28.PartNumber = Nothing
        Me.Ex_MetalPowerA28.Picture = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerA28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA28.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerA28.Placed = False
        Me.Ex_MetalPowerA28.PlacedLeft = 0
        Me.Ex_MetalPowerA28.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA28.PlacedTop = 0
        Me.Ex_MetalPowerA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerA28.Size = New System.Drawing.Size(154, 84)
        Me.Ex_MetalPowerA28.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerA28.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerA28.TabIndex = 213
        Me.Ex_MetalPowerA28.Tag = "28"
        Me.Ex_MetalPowerA28.TileBottom = 0
        Me.Ex_MetalPowerA28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_MetalPowerA28.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA28.VeritcalPosition = 0
        Me.Ex_MetalPowerA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerA21
        '
        Me.Ex_MetalPowerA21.ACADColor = "999"
        Me.Ex_MetalPowerA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA21.Caption = "21'' H"
        Me.Ex_MetalPowerA21.Complete = False
        Me.Ex_MetalPowerA21.Imported = False
        Me.Ex_MetalPowerA21.Index = CType(0, Short)
        Me.Ex_MetalPowerA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerA21.Level = CType(0, Short)
        Me.Ex_MetalPowerA21.Location = New System.Drawing.Point(13, 46)
        Me.Ex_MetalPowerA21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerA21.Name = "Ex_MetalPowerA21"
        Me.Ex_MetalPowerA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA21.PartNumber = Nothing
        Me.Ex_MetalPowerA21.Picture = Nothing
        Me.Ex_MetalPowerA21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerA21.Placed = False
        Me.Ex_MetalPowerA21.PlacedLeft = 0
        Me.Ex_MetalPowerA21.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA21.PlacedTop = 0
        Me.Ex_MetalPowerA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerA21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_MetalPowerA21.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerA21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerA21.TabIndex = 217
        Me.Ex_MetalPowerA21.Tag = "21"
        Me.Ex_MetalPowerA21.TileBottom = 0
        Me.Ex_MetalPowerA21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_MetalPowerA21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA21.VeritcalPosition = 0
        Me.Ex_MetalPowerA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerA21.Visible = False
        Me.Ex_MetalPowerA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerA27
        '
        Me.Ex_MetalPowerA27.ACADColor = "999"
        Me.Ex_MetalPowerA27.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA27.BackgroundImage = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerA27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerA27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerA27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerA27.Caption = "27'' H"
        Me.Ex_MetalPowerA27.Complete = False
        Me.Ex_MetalPowerA27.Imported = False
        Me.Ex_MetalPowerA27.Index = CType(0, Short)
        Me.Ex_MetalPowerA27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerA27.Level = CType(0, Short)
        Me.Ex_MetalPowerA27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_MetalPowerA27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerA27.Name = "Ex_MetalPowerA27"
        Me.Ex_MetalPowerA27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA27.PartNumber = Nothing
        Me.Ex_MetalPowerA27.Picture = My.Resources.Resources.SolidPower28
        Me.Ex_MetalPowerA27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerA27.Placed = False
        Me.Ex_MetalPowerA27.PlacedLeft = 0
        Me.Ex_MetalPowerA27.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerA27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerA27.PlacedTop = 0
        Me.Ex_MetalPowerA27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerA27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerA27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerA27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_MetalPowerA27.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerA27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerA27.TabIndex = 210
        Me.Ex_MetalPowerA27.Tag = "27"
        Me.Ex_MetalPowerA27.TileBottom = 0
        Me.Ex_MetalPowerA27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_MetalPowerA27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerA27.VeritcalPosition = 0
        Me.Ex_MetalPowerA27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerA27.Visible = False
        Me.Ex_MetalPowerA27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage32
        '
        Me.TabPage32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage32.Controls.Add(Me.TabControl4)
        Me.TabPage32.Location = New System.Drawing.Point(4, 22)
        Me.TabPage32.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Size = New System.Drawing.Size(389, 464)
        Me.TabPage32.TabIndex = 4
        Me.TabPage32.Text = "Metal International Power/Comm"
        Me.TabPage32.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage45)
        Me.TabControl4.Controls.Add(Me.TabPage44)
        Me.TabControl4.Location = New System.Drawing.Point(0, 0)
        Me.TabControl4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.Padding = New System.Drawing.Point(47, 3)
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(393, 459)
        Me.TabControl4.TabIndex = 228
        '
        'TabPage45
        '
        Me.TabPage45.BackColor = System.Drawing.Color.White
        Me.TabPage45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage45.Controls.Add(Me.Label44)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL4)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL0)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL1)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL2)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL3)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL27)
        Me.TabPage45.Controls.Add(Me.Ex_MetalPowerIntL21)
        Me.TabPage45.Location = New System.Drawing.Point(4, 22)
        Me.TabPage45.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage45.Name = "TabPage45"
        Me.TabPage45.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage45.Size = New System.Drawing.Size(385, 433)
        Me.TabPage45.TabIndex = 1
        Me.TabPage45.Text = "UNELIM"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(56, 13)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(205, 13)
        Me.Label44.TabIndex = 231
        Me.Label44.Text = "Metal Int. Power/Comm. Fascia (UNELIM)"
        '
        'Ex_MetalPowerIntL4
        '
        Me.Ex_MetalPowerIntL4.ACADColor = "999"
        Me.Ex_MetalPowerIntL4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL4.BackgroundImage = My.Resources.Resources.SolidPowerInt37
        Me.Ex_MetalPowerIntL4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL4.Caption = "37'' H"
        Me.Ex_MetalPowerIntL4.Complete = False
        Me.Ex_MetalPowerIntL4.Imported = False
        Me.Ex_MetalPowerIntL4.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL4.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL4.Location = New System.Drawing.Point(187, 46)
        Me.Ex_MetalPowerIntL4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL4.Name = "Ex_MetalPowerIntL4"
        Me.Ex_MetalPowerIntL4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL4.PartNumber = Nothing
        Me.Ex_MetalPowerIntL4.Picture = My.Resources.Resources.SolidPowerInt37
        Me.Ex_MetalPowerIntL4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL4.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL4.Placed = False
        Me.Ex_MetalPowerIntL4.PlacedLeft = 0
        Me.Ex_MetalPowerIntL4.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL4.PlacedTop = 0
        Me.Ex_MetalPowerIntL4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL4.Size = New System.Drawing.Size(154, 111)
        Me.Ex_MetalPowerIntL4.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL4.TabIndex = 204
        Me.Ex_MetalPowerIntL4.Tag = "37"
        Me.Ex_MetalPowerIntL4.TileBottom = 0
        Me.Ex_MetalPowerIntL4.TileHeight = TDIPAD.TileHeights.TH_37
        Me.Ex_MetalPowerIntL4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL4.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntL0
        '
        Me.Ex_MetalPowerIntL0.ACADColor = "999"
        Me.Ex_MetalPowerIntL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL0.BackgroundImage = My.Resources.Resources.SolidPowerInt7
        Me.Ex_MetalPowerIntL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL0.Caption = "7'' H"
        Me.Ex_MetalPowerIntL0.Complete = False
        Me.Ex_MetalPowerIntL0.Imported = False
        Me.Ex_MetalPowerIntL0.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL0.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_MetalPowerIntL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL0.Name = "Ex_MetalPowerIntL0"
        Me.Ex_MetalPowerIntL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL0.PartNumber = Nothing
        Me.Ex_MetalPowerIntL0.Picture = My.Resources.Resources.SolidPowerInt7
        Me.Ex_MetalPowerIntL0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL0.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL0.Placed = False
        Me.Ex_MetalPowerIntL0.PlacedLeft = 0
        Me.Ex_MetalPowerIntL0.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL0.PlacedTop = 0
        Me.Ex_MetalPowerIntL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL0.Size = New System.Drawing.Size(154, 21)
        Me.Ex_MetalPowerIntL0.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL0.TabIndex = 200
        Me.Ex_MetalPowerIntL0.Tag = "7"
        Me.Ex_MetalPowerIntL0.TileBottom = 0
        Me.Ex_MetalPowerIntL0.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_MetalPowerIntL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL0.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntL1
        '
        Me.Ex_MetalPowerIntL1.ACADColor = "999"
        Me.Ex_MetalPowerIntL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL1.BackgroundImage = My.Resources.Resources.SolidPowerInt13
        Me.Ex_MetalPowerIntL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL1.Caption = "13'' H"
        Me.Ex_MetalPowerIntL1.Complete = False
        Me.Ex_MetalPowerIntL1.Imported = False
        Me.Ex_MetalPowerIntL1.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL1.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL1.Location = New System.Drawing.Point(13, 97)
        Me.Ex_MetalPowerIntL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL1.Name = "Ex_MetalPowerIntL1"
        Me.Ex_MetalPowerIntL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL1.PartNumber = Nothing
        Me.Ex_MetalPowerIntL1.Picture = My.Resources.Resources.SolidPowerInt13
        Me.Ex_MetalPowerIntL1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL1.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL1.Placed = False
        Me.Ex_MetalPowerIntL1.PlacedLeft = 0
        Me.Ex_MetalPowerIntL1.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL1.PlacedTop = 0
        Me.Ex_MetalPowerIntL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL1.Size = New System.Drawing.Size(154, 39)
        Me.Ex_MetalPowerIntL1.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL1.TabIndex = 201
        Me.Ex_MetalPowerIntL1.Tag = "13"
        Me.Ex_MetalPowerIntL1.TileBottom = 0
        Me.Ex_MetalPowerIntL1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_MetalPowerIntL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL1.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntL2
        '
        Me.Ex_MetalPowerIntL2.ACADColor = "999"
        Me.Ex_MetalPowerIntL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL2.BackgroundImage = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL2.Caption = "22'' H"
        Me.Ex_MetalPowerIntL2.Complete = False
        Me.Ex_MetalPowerIntL2.Imported = False
        Me.Ex_MetalPowerIntL2.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL2.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL2.Location = New System.Drawing.Point(13, 172)
        Me.Ex_MetalPowerIntL2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL2.Name = "Ex_MetalPowerIntL2"
        Me.Ex_MetalPowerIntL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL2.PartNumber = Nothing
        Me.Ex_MetalPowerIntL2.Picture = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntL2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL2.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL2.Placed = False
        Me.Ex_MetalPowerIntL2.PlacedLeft = 0
        Me.Ex_MetalPowerIntL2.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL2.PlacedTop = 0
        Me.Ex_MetalPowerIntL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL2.Size = New System.Drawing.Size(154, 66)
        Me.Ex_MetalPowerIntL2.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL2.TabIndex = 202
        Me.Ex_MetalPowerIntL2.Tag = "22"
        Me.Ex_MetalPowerIntL2.TileBottom = 0
        Me.Ex_MetalPowerIntL2.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_MetalPowerIntL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL2.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntL3
        '
        Me.Ex_MetalPowerIntL3.ACADColor = "999"
        Me.Ex_MetalPowerIntL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL3.BackgroundImage = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntL3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL3.Caption = "28'' H"
        Me.Ex_MetalPowerIntL3.Complete = False
        Me.Ex_MetalPowerIntL3.Imported = False
        Me.Ex_MetalPowerIntL3.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL3.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL3.Location = New System.Drawing.Point(13, 281)
        Me.Ex_MetalPowerIntL3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL3.Name = "Ex_MetalPowerIntL3"
        Me.Ex_MetalPowerIntL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL3.PartNumber = Nothing
        Me.Ex_MetalPowerIntL3.Picture = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntL3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL3.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL3.Placed = False
        Me.Ex_MetalPowerIntL3.PlacedLeft = 0
        Me.Ex_MetalPowerIntL3.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL3.PlacedTop = 0
        Me.Ex_MetalPowerIntL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL3.Size = New System.Drawing.Size(154, 84)
        Me.Ex_MetalPowerIntL3.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL3.TabIndex = 203
        Me.Ex_MetalPowerIntL3.Tag = "28"
        Me.Ex_MetalPowerIntL3.TileBottom = 0
        Me.Ex_MetalPowerIntL3.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_MetalPowerIntL3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL3.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntL27
        '
        Me.Ex_MetalPowerIntL27.ACADColor = "999"
        Me.Ex_MetalPowerIntL27.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL27.BackgroundImage = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntL27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL27.Caption = "27'' H"
        Me.Ex_MetalPowerIntL27.Complete = False
        Me.Ex_MetalPowerIntL27.Imported = False
        Me.Ex_MetalPowerIntL27.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL27.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL27.Location = New System.Drawing.Point(13, 285)
        Me.Ex_MetalPowerIntL27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL27.Name = "Ex_MetalPowerIntL27"
        Me.Ex_MetalPowerIntL27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL27.PartNumber = Nothing
        Me.Ex_MetalPowerIntL27.Picture = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntL27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL27.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL27.Placed = False
        Me.Ex_MetalPowerIntL27.PlacedLeft = 0
        Me.Ex_MetalPowerIntL27.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL27.PlacedTop = 0
        Me.Ex_MetalPowerIntL27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_MetalPowerIntL27.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL27.TabIndex = 212
        Me.Ex_MetalPowerIntL27.Tag = "27"
        Me.Ex_MetalPowerIntL27.TileBottom = 0
        Me.Ex_MetalPowerIntL27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_MetalPowerIntL27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL27.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL27.Visible = False
        Me.Ex_MetalPowerIntL27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntL21
        '
        Me.Ex_MetalPowerIntL21.ACADColor = "999"
        Me.Ex_MetalPowerIntL21.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL21.BackgroundImage = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntL21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntL21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntL21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntL21.Caption = "21'' H"
        Me.Ex_MetalPowerIntL21.Complete = False
        Me.Ex_MetalPowerIntL21.Imported = False
        Me.Ex_MetalPowerIntL21.Index = CType(0, Short)
        Me.Ex_MetalPowerIntL21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntL21.Level = CType(0, Short)
        Me.Ex_MetalPowerIntL21.Location = New System.Drawing.Point(13, 309)
        Me.Ex_MetalPowerIntL21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntL21.Name = "Ex_MetalPowerIntL21"
        Me.Ex_MetalPowerIntL21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL21.PartNumber = Nothing
        Me.Ex_MetalPowerIntL21.Picture = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntL21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL21.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Me.Ex_MetalPowerIntL21.Placed = False
        Me.Ex_MetalPowerIntL21.PlacedLeft = 0
        Me.Ex_MetalPowerIntL21.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntL21.PlacedTop = 0
        Me.Ex_MetalPowerIntL21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntL21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntL21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntL21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_MetalPowerIntL21.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntL21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntL21.TabIndex = 210
        Me.Ex_MetalPowerIntL21.Tag = "21"
        Me.Ex_MetalPowerIntL21.TileBottom = 0
        Me.Ex_MetalPowerIntL21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_MetalPowerIntL21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntL21.VeritcalPosition = 0
        Me.Ex_MetalPowerIntL21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntL21.Visible = False
        Me.Ex_MetalPowerIntL21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage44
        '
        Me.TabPage44.BackColor = System.Drawing.Color.White
        Me.TabPage44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub

End Class
