Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Me.TabPage44.Controls.Add(Me.Label45)
        Me.TabPage44.Controls.Add(Me.Ex_MetalPowerIntA28)
        Me.TabPage44.Controls.Add(Me.Ex_MetalPowerIntA27)
        Me.TabPage44.Controls.Add(Me.Ex_MetalPowerIntA22)
        Me.TabPage44.Controls.Add(Me.Ex_MetalPowerIntA21)
        Me.TabPage44.Location = New System.Drawing.Point(4, 24)
        Me.TabPage44.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage44.Name = "TabPage44"
        Me.TabPage44.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage44.Size = New System.Drawing.Size(385, 431)
        Me.TabPage44.TabIndex = 0
        Me.TabPage44.Text = "UAELIM"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(32, 13)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(236, 13)
        Me.Label45.TabIndex = 232
        Me.Label45.Text = "Metal Int. Power/Comm. Fascia for FD (UAELIM)"
        '
        'Ex_MetalPowerIntA28
        '
        Me.Ex_MetalPowerIntA28.ACADColor = "999"
        Me.Ex_MetalPowerIntA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA28.BackgroundImage = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA28.Caption = "28'' H"
        Me.Ex_MetalPowerIntA28.Complete = False
        Me.Ex_MetalPowerIntA28.Imported = False
        Me.Ex_MetalPowerIntA28.Index = CType(0, Short)
        Me.Ex_MetalPowerIntA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntA28.Level = CType(0, Short)
        Me.Ex_MetalPowerIntA28.Location = New System.Drawing.Point(188, 46)
        Me.Ex_MetalPowerIntA28.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntA28.Name = "Ex_MetalPowerIntA28"
        Me.Ex_MetalPowerIntA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA28.PartNumber = Nothing
        Me.Ex_MetalPowerIntA28.Picture = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntA28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA28.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_MetalPowerIntA28.Placed = False
        Me.Ex_MetalPowerIntA28.PlacedLeft = 0
        Me.Ex_MetalPowerIntA28.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA28.PlacedTop = 0
        Me.Ex_MetalPowerIntA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntA28.Size = New System.Drawing.Size(154, 84)
        Me.Ex_MetalPowerIntA28.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA28.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntA28.TabIndex = 218
        Me.Ex_MetalPowerIntA28.Tag = "28"
        Me.Ex_MetalPowerIntA28.TileBottom = 0
        Me.Ex_MetalPowerIntA28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_MetalPowerIntA28.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA28.VeritcalPosition = 0
        Me.Ex_MetalPowerIntA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntA27
        '
        Me.Ex_MetalPowerIntA27.ACADColor = "999"
        Me.Ex_MetalPowerIntA27.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA27.BackgroundImage = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntA27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntA27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntA27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA27.Caption = "27'' H"
        Me.Ex_MetalPowerIntA27.Complete = False
        Me.Ex_MetalPowerIntA27.Imported = False
        Me.Ex_MetalPowerIntA27.Index = CType(0, Short)
        Me.Ex_MetalPowerIntA27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntA27.Level = CType(0, Short)
        Me.Ex_MetalPowerIntA27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_MetalPowerIntA27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntA27.Name = "Ex_MetalPowerIntA27"
        Me.Ex_MetalPowerIntA27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA27.PartNumber = Nothing
        Me.Ex_MetalPowerIntA27.Picture = My.Resources.Resources.SolidPowerInt28
        Me.Ex_MetalPowerIntA27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_MetalPowerIntA27.Placed = False
        Me.Ex_MetalPowerIntA27.PlacedLeft = 0
        Me.Ex_MetalPowerIntA27.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA27.PlacedTop = 0
        Me.Ex_MetalPowerIntA27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntA27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntA27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntA27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_MetalPowerIntA27.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntA27.TabIndex = 217
        Me.Ex_MetalPowerIntA27.Tag = "27"
        Me.Ex_MetalPowerIntA27.TileBottom = 0
        Me.Ex_MetalPowerIntA27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_MetalPowerIntA27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA27.VeritcalPosition = 0
        Me.Ex_MetalPowerIntA27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntA27.Visible = False
        Me.Ex_MetalPowerIntA27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntA22
        '
        Me.Ex_MetalPowerIntA22.ACADColor = "999"
        Me.Ex_MetalPowerIntA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA22.BackgroundImage = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA22.Caption = "22'' H"
        Me.Ex_MetalPowerIntA22.Complete = False
        Me.Ex_MetalPowerIntA22.Imported = False
        Me.Ex_MetalPowerIntA22.Index = CType(0, Short)
        Me.Ex_MetalPowerIntA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntA22.Level = CType(0, Short)
        Me.Ex_MetalPowerIntA22.Location = New System.Drawing.Point(13, 46)
        Me.Ex_MetalPowerIntA22.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntA22.Name = "Ex_MetalPowerIntA22"
        Me.Ex_MetalPowerIntA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA22.PartNumber = Nothing
        Me.Ex_MetalPowerIntA22.Picture = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntA22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA22.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_MetalPowerIntA22.Placed = False
        Me.Ex_MetalPowerIntA22.PlacedLeft = 0
        Me.Ex_MetalPowerIntA22.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA22.PlacedTop = 0
        Me.Ex_MetalPowerIntA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntA22.Size = New System.Drawing.Size(154, 66)
        Me.Ex_MetalPowerIntA22.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA22.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntA22.TabIndex = 208
        Me.Ex_MetalPowerIntA22.Tag = "22"
        Me.Ex_MetalPowerIntA22.TileBottom = 0
        Me.Ex_MetalPowerIntA22.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_MetalPowerIntA22.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA22.VeritcalPosition = 0
        Me.Ex_MetalPowerIntA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_MetalPowerIntA21
        '
        Me.Ex_MetalPowerIntA21.ACADColor = "999"
        Me.Ex_MetalPowerIntA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA21.BackgroundImage = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_MetalPowerIntA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_MetalPowerIntA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.Ex_MetalPowerIntA21.Caption = "21'' H"
        Me.Ex_MetalPowerIntA21.Complete = False
        Me.Ex_MetalPowerIntA21.Imported = False
        Me.Ex_MetalPowerIntA21.Index = CType(0, Short)
        Me.Ex_MetalPowerIntA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_MetalPowerIntA21.Level = CType(0, Short)
        Me.Ex_MetalPowerIntA21.Location = New System.Drawing.Point(13, 46)
        Me.Ex_MetalPowerIntA21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_MetalPowerIntA21.Name = "Ex_MetalPowerIntA21"
        Me.Ex_MetalPowerIntA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA21.PartNumber = Nothing
        Me.Ex_MetalPowerIntA21.Picture = My.Resources.Resources.SolidPowerInt22
        Me.Ex_MetalPowerIntA21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_MetalPowerIntA21.Placed = False
        Me.Ex_MetalPowerIntA21.PlacedLeft = 0
        Me.Ex_MetalPowerIntA21.PlacedLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_MetalPowerIntA21.PlacedTop = 0
        Me.Ex_MetalPowerIntA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_MetalPowerIntA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_MetalPowerIntA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_MetalPowerIntA21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_MetalPowerIntA21.StackOnLevel = CType(0, Short)
        Me.Ex_MetalPowerIntA21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_MetalPowerIntA21.TabIndex = 208
        Me.Ex_MetalPowerIntA21.Tag = "21"
        Me.Ex_MetalPowerIntA21.TileBottom = 0
        Me.Ex_MetalPowerIntA21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_MetalPowerIntA21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_MetalPowerIntA21.VeritcalPosition = 0
        Me.Ex_MetalPowerIntA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_MetalPowerIntA21.Visible = False
        Me.Ex_MetalPowerIntA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page4
        '
        Me.Tab_Page4.Controls.Add(Me.TabPage3)
        Me.Tab_Page4.Controls.Add(Me.TabPage27)
        Me.Tab_Page4.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page4.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page4.Name = "Tab_Page4"
        Me.Tab_Page4.Padding = New System.Drawing.Point(15, 3)
        Me.Tab_Page4.SelectedIndex = 0
        Me.Tab_Page4.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page4.TabIndex = 90
        Me.Tab_Page4.TabStop = False
        Me.Tab_Page4.Tag = "4"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.TabControl7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(389, 464)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Tackable Power/Comm"
        '
        'TabControl7
        '
        Me.TabControl7.Controls.Add(Me.TabPage49)
        Me.TabControl7.Controls.Add(Me.TabPage48)
        Me.TabControl7.Location = New System.Drawing.Point(0, 0)
        Me.TabControl7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl7.Name = "TabControl7"
        Me.TabControl7.Padding = New System.Drawing.Point(45, 3)
        Me.TabControl7.SelectedIndex = 0
        Me.TabControl7.Size = New System.Drawing.Size(391, 461)
        Me.TabControl7.TabIndex = 231
        '
        'TabPage49
        '
        Me.TabPage49.AutoScroll = True
        Me.TabPage49.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage49.BackColor = System.Drawing.Color.White
        Me.TabPage49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL41)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL35)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL3)
        Me.TabPage49.Controls.Add(Me.Label35)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL0)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL1)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL4)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL2)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL21)
        Me.TabPage49.Controls.Add(Me.Ex_TackPowerL27)
        Me.TabPage49.Location = New System.Drawing.Point(4, 22)
        Me.TabPage49.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage49.Name = "TabPage49"
        Me.TabPage49.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage49.Size = New System.Drawing.Size(383, 435)
        Me.TabPage49.TabIndex = 1
        Me.TabPage49.Text = "UNELCF"
        '
        'Ex_TackPowerL41
        '
        Me.Ex_TackPowerL41.ACADColor = "999"
        Me.Ex_TackPowerL41.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL41.BackgroundImage = My.Resources.Resources.FabricPower37
        Me.Ex_TackPowerL41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL41.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL41.Caption = "41'' H"
        Me.Ex_TackPowerL41.Complete = False
        Me.Ex_TackPowerL41.Imported = False
        Me.Ex_TackPowerL41.Index = CType(0, Short)
        Me.Ex_TackPowerL41.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL41.Level = CType(0, Short)
        Me.Ex_TackPowerL41.Location = New System.Drawing.Point(360, 230)
        Me.Ex_TackPowerL41.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL41.Name = "Ex_TackPowerL41"
        Me.Ex_TackPowerL41.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL41.PartNumber = Nothing
        Me.Ex_TackPowerL41.Picture = My.Resources.Resources.FabricPower37
        Me.Ex_TackPowerL41.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL41.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL41.Placed = False
        Me.Ex_TackPowerL41.PlacedLeft = 0
        Me.Ex_TackPowerL41.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL41.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL41.PlacedTop = 0
        Me.Ex_TackPowerL41.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL41.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL41.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL41.Size = New System.Drawing.Size(154, 123)
        Me.Ex_TackPowerL41.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL41.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL41.TabIndex = 233
        Me.Ex_TackPowerL41.Tag = "41"
        Me.Ex_TackPowerL41.TileBottom = 0
        Me.Ex_TackPowerL41.TileHeight = TDIPAD.TileHeights.TH_41
        Me.Ex_TackPowerL41.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL41.VeritcalPosition = 0
        Me.Ex_TackPowerL41.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL41.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL35
        '
        Me.Ex_TackPowerL35.ACADColor = "999"
        Me.Ex_TackPowerL35.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL35.BackgroundImage = My.Resources.Resources.FabricPower37
        Me.Ex_TackPowerL35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL35.Caption = "35'' H"
        Me.Ex_TackPowerL35.Complete = False
        Me.Ex_TackPowerL35.Imported = False
        Me.Ex_TackPowerL35.Index = CType(0, Short)
        Me.Ex_TackPowerL35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL35.Level = CType(0, Short)
        Me.Ex_TackPowerL35.Location = New System.Drawing.Point(187, 253)
        Me.Ex_TackPowerL35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL35.Name = "Ex_TackPowerL35"
        Me.Ex_TackPowerL35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL35.PartNumber = Nothing
        Me.Ex_TackPowerL35.Picture = My.Resources.Resources.FabricPower37
        Me.Ex_TackPowerL35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL35.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL35.Placed = False
        Me.Ex_TackPowerL35.PlacedLeft = 0
        Me.Ex_TackPowerL35.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL35.PlacedTop = 0
        Me.Ex_TackPowerL35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_TackPowerL35.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL35.TabIndex = 232
        Me.Ex_TackPowerL35.Tag = "35"
        Me.Ex_TackPowerL35.TileBottom = 0
        Me.Ex_TackPowerL35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_TackPowerL35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL35.VeritcalPosition = 0
        Me.Ex_TackPowerL35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL3
        '
        Me.Ex_TackPowerL3.ACADColor = "999"
        Me.Ex_TackPowerL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL3.BackgroundImage = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerL3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL3.Caption = "28'' H"
        Me.Ex_TackPowerL3.Complete = False
        Me.Ex_TackPowerL3.Imported = False
        Me.Ex_TackPowerL3.Index = CType(0, Short)
        Me.Ex_TackPowerL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL3.Level = CType(0, Short)
        Me.Ex_TackPowerL3.Location = New System.Drawing.Point(13, 281)
        Me.Ex_TackPowerL3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL3.Name = "Ex_TackPowerL3"
        Me.Ex_TackPowerL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL3.PartNumber = Nothing
        Me.Ex_TackPowerL3.Picture = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerL3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL3.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL3.Placed = False
        Me.Ex_TackPowerL3.PlacedLeft = 0
        Me.Ex_TackPowerL3.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL3.PlacedTop = 0
        Me.Ex_TackPowerL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL3.Size = New System.Drawing.Size(154, 84)
        Me.Ex_TackPowerL3.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL3.TabIndex = 192
        Me.Ex_TackPowerL3.Tag = "28"
        Me.Ex_TackPowerL3.TileBottom = 0
        Me.Ex_TackPowerL3.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_TackPowerL3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL3.VeritcalPosition = 0
        Me.Ex_TackPowerL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(57, 13)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(204, 13)
        Me.Label35.TabIndex = 230
        Me.Label35.Text = "Tackable Power/Comm Fascia (UNELCF)"
        '
        'Ex_TackPowerL0
        '
        Me.Ex_TackPowerL0.ACADColor = "999"
        Me.Ex_TackPowerL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL0.BackgroundImage = My.Resources.Resources.FabricPower7
        Me.Ex_TackPowerL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL0.Caption = "7'' H"
        Me.Ex_TackPowerL0.Complete = False
        Me.Ex_TackPowerL0.Imported = False
        Me.Ex_TackPowerL0.Index = CType(0, Short)
        Me.Ex_TackPowerL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL0.Level = CType(0, Short)
        Me.Ex_TackPowerL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackPowerL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL0.Name = "Ex_TackPowerL0"
        Me.Ex_TackPowerL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL0.PartNumber = Nothing
        Me.Ex_TackPowerL0.Picture = My.Resources.Resources.FabricPower7
        Me.Ex_TackPowerL0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL0.Placed = False
        Me.Ex_TackPowerL0.PlacedLeft = 0
        Me.Ex_TackPowerL0.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL0.PlacedTop = 0
        Me.Ex_TackPowerL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL0.Size = New System.Drawing.Size(154, 21)
        Me.Ex_TackPowerL0.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL0.TabIndex = 189
        Me.Ex_TackPowerL0.Tag = "7"
        Me.Ex_TackPowerL0.TileBottom = 0
        Me.Ex_TackPowerL0.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_TackPowerL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL0.VeritcalPosition = 0
        Me.Ex_TackPowerL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL1
        '
        Me.Ex_TackPowerL1.ACADColor = "999"
        Me.Ex_TackPowerL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL1.BackgroundImage = My.Resources.Resources.FabricPower13
        Me.Ex_TackPowerL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL1.Caption = "13'' H"
        Me.Ex_TackPowerL1.Complete = False
        Me.Ex_TackPowerL1.Imported = False
        Me.Ex_TackPowerL1.Index = CType(0, Short)
        Me.Ex_TackPowerL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL1.Level = CType(0, Short)
        Me.Ex_TackPowerL1.Location = New System.Drawing.Point(13, 97)
        Me.Ex_TackPowerL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL1.Name = "Ex_TackPowerL1"
        Me.Ex_TackPowerL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL1.PartNumber = Nothing
        Me.Ex_TackPowerL1.Picture = My.Resources.Resources.FabricPower13
        Me.Ex_TackPowerL1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL1.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL1.Placed = False
        Me.Ex_TackPowerL1.PlacedLeft = 0
        Me.Ex_TackPowerL1.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL1.PlacedTop = 0
        Me.Ex_TackPowerL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL1.Size = New System.Drawing.Size(154, 39)
        Me.Ex_TackPowerL1.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL1.TabIndex = 190
        Me.Ex_TackPowerL1.Tag = "13"
        Me.Ex_TackPowerL1.TileBottom = 0
        Me.Ex_TackPowerL1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_TackPowerL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL1.VeritcalPosition = 0
        Me.Ex_TackPowerL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL4
        '
        Me.Ex_TackPowerL4.ACADColor = "999"
        Me.Ex_TackPowerL4.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL4.BackgroundImage = My.Resources.Resources.FabricPower37
        Me.Ex_TackPowerL4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL4.Caption = "37'' H"
        Me.Ex_TackPowerL4.Complete = False
        Me.Ex_TackPowerL4.Imported = False
        Me.Ex_TackPowerL4.Index = CType(0, Short)
        Me.Ex_TackPowerL4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL4.Level = CType(0, Short)
        Me.Ex_TackPowerL4.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackPowerL4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL4.Name = "Ex_TackPowerL4"
        Me.Ex_TackPowerL4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL4.PartNumber = Nothing
        Me.Ex_TackPowerL4.Picture = My.Resources.Resources.FabricPower37
        Me.Ex_TackPowerL4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL4.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL4.Placed = False
        Me.Ex_TackPowerL4.PlacedLeft = 0
        Me.Ex_TackPowerL4.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL4.PlacedTop = 0
        Me.Ex_TackPowerL4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL4.Size = New System.Drawing.Size(154, 111)
        Me.Ex_TackPowerL4.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL4.TabIndex = 193
        Me.Ex_TackPowerL4.Tag = "37"
        Me.Ex_TackPowerL4.TileBottom = 0
        Me.Ex_TackPowerL4.TileHeight = TDIPAD.TileHeights.TH_37
        Me.Ex_TackPowerL4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL4.VeritcalPosition = 0
        Me.Ex_TackPowerL4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL2
        '
        Me.Ex_TackPowerL2.ACADColor = "999"
        Me.Ex_TackPowerL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL2.BackgroundImage = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL2.Caption = "22'' H"
        Me.Ex_TackPowerL2.Complete = False
        Me.Ex_TackPowerL2.Imported = False
        Me.Ex_TackPowerL2.Index = CType(0, Short)
        Me.Ex_TackPowerL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL2.Level = CType(0, Short)
        Me.Ex_TackPowerL2.Location = New System.Drawing.Point(13, 172)
        Me.Ex_TackPowerL2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL2.Name = "Ex_TackPowerL2"
        Me.Ex_TackPowerL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL2.PartNumber = Nothing
        Me.Ex_TackPowerL2.Picture = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerL2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL2.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL2.Placed = False
        Me.Ex_TackPowerL2.PlacedLeft = 0
        Me.Ex_TackPowerL2.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL2.PlacedTop = 0
        Me.Ex_TackPowerL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL2.Size = New System.Drawing.Size(154, 66)
        Me.Ex_TackPowerL2.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL2.TabIndex = 191
        Me.Ex_TackPowerL2.Tag = "22"
        Me.Ex_TackPowerL2.TileBottom = 0
        Me.Ex_TackPowerL2.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_TackPowerL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL2.VeritcalPosition = 0
        Me.Ex_TackPowerL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL21
        '
        Me.Ex_TackPowerL21.ACADColor = "999"
        Me.Ex_TackPowerL21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL21.BackgroundImage = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerL21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL21.Caption = "21'' H"
        Me.Ex_TackPowerL21.Complete = False
        Me.Ex_TackPowerL21.Imported = False
        Me.Ex_TackPowerL21.Index = CType(0, Short)
        Me.Ex_TackPowerL21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL21.Level = CType(0, Short)
        Me.Ex_TackPowerL21.Location = New System.Drawing.Point(13, 172)
        Me.Ex_TackPowerL21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL21.Name = "Ex_TackPowerL21"
        Me.Ex_TackPowerL21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL21.PartNumber = Nothing
        Me.Ex_TackPowerL21.Picture = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerL21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL21.Placed = False
        Me.Ex_TackPowerL21.PlacedLeft = 0
        Me.Ex_TackPowerL21.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL21.PlacedTop = 0
        Me.Ex_TackPowerL21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_TackPowerL21.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL21.TabIndex = 201
        Me.Ex_TackPowerL21.Tag = "21"
        Me.Ex_TackPowerL21.TileBottom = 0
        Me.Ex_TackPowerL21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_TackPowerL21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL21.VeritcalPosition = 0
        Me.Ex_TackPowerL21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL21.Visible = False
        Me.Ex_TackPowerL21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerL27
        '
        Me.Ex_TackPowerL27.ACADColor = "999"
        Me.Ex_TackPowerL27.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL27.BackgroundImage = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerL27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerL27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerL27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerL27.Caption = "27'' H"
        Me.Ex_TackPowerL27.Complete = False
        Me.Ex_TackPowerL27.Imported = False
        Me.Ex_TackPowerL27.Index = CType(0, Short)
        Me.Ex_TackPowerL27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerL27.Level = CType(0, Short)
        Me.Ex_TackPowerL27.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackPowerL27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerL27.Name = "Ex_TackPowerL27"
        Me.Ex_TackPowerL27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL27.PartNumber = Nothing
        Me.Ex_TackPowerL27.Picture = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerL27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerL27.Placed = False
        Me.Ex_TackPowerL27.PlacedLeft = 0
        Me.Ex_TackPowerL27.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerL27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerL27.PlacedTop = 0
        Me.Ex_TackPowerL27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerL27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerL27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerL27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_TackPowerL27.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerL27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerL27.TabIndex = 199
        Me.Ex_TackPowerL27.Tag = "27"
        Me.Ex_TackPowerL27.TileBottom = 0
        Me.Ex_TackPowerL27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_TackPowerL27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerL27.VeritcalPosition = 0
        Me.Ex_TackPowerL27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerL27.Visible = False
        Me.Ex_TackPowerL27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage48
        '
        Me.TabPage48.BackColor = System.Drawing.Color.White
        Me.TabPage48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage48.Controls.Add(Me.Label40)
        Me.TabPage48.Controls.Add(Me.Ex_TackPowerA35)
        Me.TabPage48.Controls.Add(Me.Ex_TackPowerA28)
        Me.TabPage48.Controls.Add(Me.Ex_TackPowerA22)
        Me.TabPage48.Controls.Add(Me.Ex_TackPowerA21)
        Me.TabPage48.Location = New System.Drawing.Point(4, 24)
        Me.TabPage48.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage48.Name = "TabPage48"
        Me.TabPage48.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage48.Size = New System.Drawing.Size(383, 433)
        Me.TabPage48.TabIndex = 0
        Me.TabPage48.Text = "UAELCF"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(33, 13)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(235, 13)
        Me.Label40.TabIndex = 231
        Me.Label40.Text = "Tackable Power/Comm Fascia for FD (UAELCF)"
        '
        'Ex_TackPowerA35
        '
        Me.Ex_TackPowerA35.ACADColor = "999"
        Me.Ex_TackPowerA35.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA35.BackgroundImage = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerA35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerA35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerA35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA35.Caption = "35'' H"
        Me.Ex_TackPowerA35.Complete = False
        Me.Ex_TackPowerA35.Imported = False
        Me.Ex_TackPowerA35.Index = CType(0, Short)
        Me.Ex_TackPowerA35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerA35.Level = CType(0, Short)
        Me.Ex_TackPowerA35.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackPowerA35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerA35.Name = "Ex_TackPowerA35"
        Me.Ex_TackPowerA35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA35.PartNumber = Nothing
        Me.Ex_TackPowerA35.Picture = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerA35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA35.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerA35.Placed = False
        Me.Ex_TackPowerA35.PlacedLeft = 0
        Me.Ex_TackPowerA35.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerA35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA35.PlacedTop = 0
        Me.Ex_TackPowerA35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerA35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerA35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerA35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_TackPowerA35.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerA35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerA35.TabIndex = 219
        Me.Ex_TackPowerA35.Tag = "35"
        Me.Ex_TackPowerA35.TileBottom = 0
        Me.Ex_TackPowerA35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_TackPowerA35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA35.VeritcalPosition = 0
        Me.Ex_TackPowerA35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerA35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerA28
        '
        Me.Ex_TackPowerA28.ACADColor = "999"
        Me.Ex_TackPowerA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA28.BackgroundImage = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA28.Caption = "28'' H"
        Me.Ex_TackPowerA28.Complete = False
        Me.Ex_TackPowerA28.Imported = False
        Me.Ex_TackPowerA28.Index = CType(0, Short)
        Me.Ex_TackPowerA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerA28.Level = CType(0, Short)
        Me.Ex_TackPowerA28.Location = New System.Drawing.Point(13, 202)
        Me.Ex_TackPowerA28.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerA28.Name = "Ex_TackPowerA28"
        Me.Ex_TackPowerA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA28.PartNumber = Nothing
        Me.Ex_TackPowerA28.Picture = My.Resources.Resources.FabricPower28
        Me.Ex_TackPowerA28.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA28.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerA28.Placed = False
        Me.Ex_TackPowerA28.PlacedLeft = 0
        Me.Ex_TackPowerA28.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA28.PlacedTop = 0
        Me.Ex_TackPowerA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerA28.Size = New System.Drawing.Size(154, 84)
        Me.Ex_TackPowerA28.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerA28.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerA28.TabIndex = 218
        Me.Ex_TackPowerA28.Tag = "28"
        Me.Ex_TackPowerA28.TileBottom = 0
        Me.Ex_TackPowerA28.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_TackPowerA28.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA28.VeritcalPosition = 0
        Me.Ex_TackPowerA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackPowerA28.Visible = False
        Me.Ex_TackPowerA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackPowerA22
        '
        Me.Ex_TackPowerA22.ACADColor = "999"
        Me.Ex_TackPowerA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA22.BackgroundImage = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackPowerA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackPowerA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackPowerA22.Caption = "22'' H"
        Me.Ex_TackPowerA22.Complete = False
        Me.Ex_TackPowerA22.Imported = False
        Me.Ex_TackPowerA22.Index = CType(0, Short)
        Me.Ex_TackPowerA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackPowerA22.Level = CType(0, Short)
        Me.Ex_TackPowerA22.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackPowerA22.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackPowerA22.Name = "Ex_TackPowerA22"
        Me.Ex_TackPowerA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA22.PartNumber = Nothing
        Me.Ex_TackPowerA22.Picture = My.Resources.Resources.FabricPower22
        Me.Ex_TackPowerA22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackPowerA22.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackPowerA22.Placed = False
        Me.Ex_TackPowerA22.PlacedLeft = 0
        Me.Ex_TackPowerA22.PlacedLevel = CType(0, Short)
        Me.Ex_TackPowerA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackPowerA22.PlacedTop = 0
        Me.Ex_TackPowerA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackPowerA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackPowerA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackPowerA22.Size = New System.Drawing.Size(154, 66)
        Me.Ex_TackPowerA22.StackOnLevel = CType(0, Short)
        Me.Ex_TackPowerA22.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackPowerA22.TabIndex = 220
        Me.Ex_TackPowerA22.Tag = "22"
        Me.Ex_TackPowerA22.TileBottom = 0
        Me.Ex_TackPowerA22.TileHeight = TDIPAD.TileHeights.TH_22
    End Sub
End Class
