Partial Class frmPanelBuilder
	Inherits System.Windows.Forms.Form

       'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        '
        'Ex_TackD1
        '
        Me.Ex_TackD1.TileBottom = 0
        Me.Ex_TackD1.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_TackD1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackD1.VeritcalPosition = 0
        Me.Ex_TackD1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackD1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackD0
        '
        Me.Ex_TackD0.ACADColor = "999"
        Me.Ex_TackD0.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackD0.BackgroundImage = My.Resources.Resources.TackableFrame9
        Me.Ex_TackD0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackD0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackD0.Caption = "9'' H"
        Me.Ex_TackD0.Complete = False
        Me.Ex_TackD0.Imported = False
        Me.Ex_TackD0.Index = CType(0, Short)
        Me.Ex_TackD0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackD0.Level = CType(0, Short)
        Me.Ex_TackD0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackD0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackD0.Name = "Ex_TackD0"
        Me.Ex_TackD0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackD0.PartNumber = Nothing
        Me.Ex_TackD0.Picture = My.Resources.Resources.TackableFrame9
        Me.Ex_TackD0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackD0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackD0.Placed = False
        Me.Ex_TackD0.PlacedLeft = 0
        Me.Ex_TackD0.PlacedLevel = CType(0, Short)
        Me.Ex_TackD0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackD0.PlacedTop = 0
        Me.Ex_TackD0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackD0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackD0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackD0.Size = New System.Drawing.Size(155, 27)
        Me.Ex_TackD0.StackOnLevel = CType(0, Short)
        Me.Ex_TackD0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackD0.TabIndex = 153
        Me.Ex_TackD0.Tag = "9"
        Me.Ex_TackD0.TileBottom = 0
        Me.Ex_TackD0.TileHeight = TDIPAD.TileHeights.TH_9
        Me.Ex_TackD0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackD0.VeritcalPosition = 0
        Me.Ex_TackD0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackD0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(71, 13)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(179, 13)
        Me.Label83.TabIndex = 83
        Me.Label83.Text = "Framed Tackable Fascia (UNEUTR)"
        '
        'TabPage19
        '
        Me.TabPage19.AutoScroll = True
        Me.TabPage19.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage19.Controls.Add(Me.Ex_TackL41)
        Me.TabPage19.Controls.Add(Me.Ex_TackL35)
        Me.TabPage19.Controls.Add(Me.Label136)
        Me.TabPage19.Controls.Add(Me.Ex_TackL9)
        Me.TabPage19.Controls.Add(Me.Ex_TackL8)
        Me.TabPage19.Controls.Add(Me.Ex_TackL7)
        Me.TabPage19.Controls.Add(Me.Ex_TackL6)
        Me.TabPage19.Controls.Add(Me.Ex_TackL5)
        Me.TabPage19.Controls.Add(Me.Ex_TackL4)
        Me.TabPage19.Controls.Add(Me.Ex_TackL3)
        Me.TabPage19.Controls.Add(Me.Ex_TackL2)
        Me.TabPage19.Controls.Add(Me.Ex_TackL1)
        Me.TabPage19.Controls.Add(Me.Ex_TackL0)
        Me.TabPage19.Controls.Add(Me.Ex_TackL27)
        Me.TabPage19.Controls.Add(Me.Ex_TackL21)
        Me.TabPage19.Location = New System.Drawing.Point(4, 24)
        Me.TabPage19.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(389, 462)
        Me.TabPage19.TabIndex = 2
        Me.TabPage19.Text = "UNELF"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'Ex_TackL41
        '
        Me.Ex_TackL41.ACADColor = "999"
        Me.Ex_TackL41.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL41.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL41.Caption = "41'' H"
        Me.Ex_TackL41.Complete = False
        Me.Ex_TackL41.Imported = False
        Me.Ex_TackL41.Index = CType(0, Short)
        Me.Ex_TackL41.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL41.Level = CType(0, Short)
        Me.Ex_TackL41.Location = New System.Drawing.Point(529, 258)
        Me.Ex_TackL41.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL41.Name = "Ex_TackL41"
        Me.Ex_TackL41.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL41.PartNumber = Nothing
        Me.Ex_TackL41.Picture = Nothing
        Me.Ex_TackL41.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL41.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL41.Placed = False
        Me.Ex_TackL41.PlacedLeft = 0
        Me.Ex_TackL41.PlacedLevel = CType(0, Short)
        Me.Ex_TackL41.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL41.PlacedTop = 0
        Me.Ex_TackL41.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL41.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL41.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL41.Size = New System.Drawing.Size(154, 123)
        Me.Ex_TackL41.StackOnLevel = CType(0, Short)
        Me.Ex_TackL41.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL41.TabIndex = 183
        Me.Ex_TackL41.Tag = "41"
        Me.Ex_TackL41.TileBottom = 0
        Me.Ex_TackL41.TileHeight = TDIPAD.TileHeights.TH_41
        Me.Ex_TackL41.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL41.VeritcalPosition = 0
        Me.Ex_TackL41.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL41.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL35
        '
        Me.Ex_TackL35.ACADColor = "999"
        Me.Ex_TackL35.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL35.Caption = "35'' H"
        Me.Ex_TackL35.Complete = False
        Me.Ex_TackL35.Imported = False
        Me.Ex_TackL35.Index = CType(0, Short)
        Me.Ex_TackL35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL35.Level = CType(0, Short)
        Me.Ex_TackL35.Location = New System.Drawing.Point(356, 46)
        Me.Ex_TackL35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL35.Name = "Ex_TackL35"
        Me.Ex_TackL35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL35.PartNumber = Nothing
        Me.Ex_TackL35.Picture = Nothing
        Me.Ex_TackL35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL35.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL35.Placed = False
        Me.Ex_TackL35.PlacedLeft = 0
        Me.Ex_TackL35.PlacedLevel = CType(0, Short)
        Me.Ex_TackL35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL35.PlacedTop = 0
        Me.Ex_TackL35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_TackL35.StackOnLevel = CType(0, Short)
        Me.Ex_TackL35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL35.TabIndex = 182
        Me.Ex_TackL35.Tag = "35"
        Me.Ex_TackL35.TileBottom = 0
        Me.Ex_TackL35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_TackL35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL35.VeritcalPosition = 0
        Me.Ex_TackL35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Location = New System.Drawing.Point(92, 13)
        Me.Label136.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(130, 13)
        Me.Label136.TabIndex = 83
        Me.Label136.Text = "Tackable Fascia (UNELF)"
        '
        'Ex_TackL9
        '
        Me.Ex_TackL9.ACADColor = "999"
        Me.Ex_TackL9.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL9.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL9.Caption = "37'' H"
        Me.Ex_TackL9.Complete = False
        Me.Ex_TackL9.Imported = False
        Me.Ex_TackL9.Index = CType(0, Short)
        Me.Ex_TackL9.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL9.Level = CType(0, Short)
        Me.Ex_TackL9.Location = New System.Drawing.Point(356, 274)
        Me.Ex_TackL9.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL9.Name = "Ex_TackL9"
        Me.Ex_TackL9.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL9.PartNumber = Nothing
        Me.Ex_TackL9.Picture = Nothing
        Me.Ex_TackL9.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL9.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL9.Placed = False
        Me.Ex_TackL9.PlacedLeft = 0
        Me.Ex_TackL9.PlacedLevel = CType(0, Short)
        Me.Ex_TackL9.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL9.PlacedTop = 0
        Me.Ex_TackL9.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL9.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL9.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL9.Size = New System.Drawing.Size(154, 111)
        Me.Ex_TackL9.StackOnLevel = CType(0, Short)
        Me.Ex_TackL9.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL9.TabIndex = 160
        Me.Ex_TackL9.Tag = "37"
        Me.Ex_TackL9.TileBottom = 0
        Me.Ex_TackL9.TileHeight = TDIPAD.TileHeights.TH_37
        Me.Ex_TackL9.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL9.VeritcalPosition = 0
        Me.Ex_TackL9.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL9.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL8
        '
        Me.Ex_TackL8.ACADColor = "999"
        Me.Ex_TackL8.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL8.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL8.Caption = "30'' H"
        Me.Ex_TackL8.Complete = False
        Me.Ex_TackL8.Imported = False
        Me.Ex_TackL8.Index = CType(0, Short)
        Me.Ex_TackL8.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL8.Level = CType(0, Short)
        Me.Ex_TackL8.Location = New System.Drawing.Point(187, 301)
        Me.Ex_TackL8.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL8.Name = "Ex_TackL8"
        Me.Ex_TackL8.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL8.PartNumber = Nothing
        Me.Ex_TackL8.Picture = Nothing
        Me.Ex_TackL8.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL8.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL8.Placed = False
        Me.Ex_TackL8.PlacedLeft = 0
        Me.Ex_TackL8.PlacedLevel = CType(0, Short)
        Me.Ex_TackL8.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL8.PlacedTop = 0
        Me.Ex_TackL8.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL8.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL8.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL8.Size = New System.Drawing.Size(154, 90)
        Me.Ex_TackL8.StackOnLevel = CType(0, Short)
        Me.Ex_TackL8.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL8.TabIndex = 159
        Me.Ex_TackL8.Tag = "30"
        Me.Ex_TackL8.TileBottom = 0
        Me.Ex_TackL8.TileHeight = TDIPAD.TileHeights.TH_30
        Me.Ex_TackL8.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL8.VeritcalPosition = 0
        Me.Ex_TackL8.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL8.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL7
        '
        Me.Ex_TackL7.ACADColor = "999"
        Me.Ex_TackL7.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL7.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL7.Caption = "28'' H"
        Me.Ex_TackL7.Complete = False
        Me.Ex_TackL7.Imported = False
        Me.Ex_TackL7.Index = CType(0, Short)
        Me.Ex_TackL7.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL7.Level = CType(0, Short)
        Me.Ex_TackL7.Location = New System.Drawing.Point(187, 165)
        Me.Ex_TackL7.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL7.Name = "Ex_TackL7"
        Me.Ex_TackL7.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL7.PartNumber = Nothing
        Me.Ex_TackL7.Picture = Nothing
        Me.Ex_TackL7.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL7.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL7.Placed = False
        Me.Ex_TackL7.PlacedLeft = 0
        Me.Ex_TackL7.PlacedLevel = CType(0, Short)
        Me.Ex_TackL7.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL7.PlacedTop = 0
        Me.Ex_TackL7.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL7.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL7.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL7.Size = New System.Drawing.Size(154, 84)
        Me.Ex_TackL7.StackOnLevel = CType(0, Short)
        Me.Ex_TackL7.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL7.TabIndex = 158
        Me.Ex_TackL7.Tag = "28"
        Me.Ex_TackL7.TileBottom = 0
        Me.Ex_TackL7.TileHeight = TDIPAD.TileHeights.TH_28
        Me.Ex_TackL7.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL7.VeritcalPosition = 0
        Me.Ex_TackL7.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL7.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL6
        '
        Me.Ex_TackL6.ACADColor = "999"
        Me.Ex_TackL6.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL6.Caption = "24'' H"
        Me.Ex_TackL6.Complete = False
        Me.Ex_TackL6.Imported = False
        Me.Ex_TackL6.Index = CType(0, Short)
        Me.Ex_TackL6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL6.Level = CType(0, Short)
        Me.Ex_TackL6.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackL6.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL6.Name = "Ex_TackL6"
        Me.Ex_TackL6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL6.PartNumber = Nothing
        Me.Ex_TackL6.Picture = Nothing
        Me.Ex_TackL6.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL6.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL6.Placed = False
        Me.Ex_TackL6.PlacedLeft = 0
        Me.Ex_TackL6.PlacedLevel = CType(0, Short)
        Me.Ex_TackL6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL6.PlacedTop = 0
        Me.Ex_TackL6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL6.Size = New System.Drawing.Size(154, 72)
        Me.Ex_TackL6.StackOnLevel = CType(0, Short)
        Me.Ex_TackL6.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL6.TabIndex = 157
        Me.Ex_TackL6.Tag = "24"
        Me.Ex_TackL6.TileBottom = 0
        Me.Ex_TackL6.TileHeight = TDIPAD.TileHeights.TH_24
        Me.Ex_TackL6.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL6.VeritcalPosition = 0
        Me.Ex_TackL6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL5
        '
        Me.Ex_TackL5.ACADColor = "999"
        Me.Ex_TackL5.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL5.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL5.Caption = "22'' H"
        Me.Ex_TackL5.Complete = False
        Me.Ex_TackL5.Imported = False
        Me.Ex_TackL5.Index = CType(0, Short)
        Me.Ex_TackL5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL5.Level = CType(0, Short)
        Me.Ex_TackL5.Location = New System.Drawing.Point(13, 332)
        Me.Ex_TackL5.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL5.Name = "Ex_TackL5"
        Me.Ex_TackL5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL5.PartNumber = Nothing
        Me.Ex_TackL5.Picture = Nothing
        Me.Ex_TackL5.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL5.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL5.Placed = False
        Me.Ex_TackL5.PlacedLeft = 0
        Me.Ex_TackL5.PlacedLevel = CType(0, Short)
        Me.Ex_TackL5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL5.PlacedTop = 0
        Me.Ex_TackL5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL5.Size = New System.Drawing.Size(154, 66)
        Me.Ex_TackL5.StackOnLevel = CType(0, Short)
        Me.Ex_TackL5.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL5.TabIndex = 156
        Me.Ex_TackL5.Tag = "22"
        Me.Ex_TackL5.TileBottom = 0
        Me.Ex_TackL5.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_TackL5.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL5.VeritcalPosition = 0
        Me.Ex_TackL5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL4
        '
        Me.Ex_TackL4.ACADColor = "999"
        Me.Ex_TackL4.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL4.Caption = "15'' H"
        Me.Ex_TackL4.Complete = False
        Me.Ex_TackL4.Imported = False
        Me.Ex_TackL4.Index = CType(0, Short)
        Me.Ex_TackL4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL4.Level = CType(0, Short)
        Me.Ex_TackL4.Location = New System.Drawing.Point(13, 251)
        Me.Ex_TackL4.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL4.Name = "Ex_TackL4"
        Me.Ex_TackL4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL4.PartNumber = Nothing
        Me.Ex_TackL4.Picture = Nothing
        Me.Ex_TackL4.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL4.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL4.Placed = False
        Me.Ex_TackL4.PlacedLeft = 0
        Me.Ex_TackL4.PlacedLevel = CType(0, Short)
        Me.Ex_TackL4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL4.PlacedTop = 0
        Me.Ex_TackL4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL4.Size = New System.Drawing.Size(154, 45)
        Me.Ex_TackL4.StackOnLevel = CType(0, Short)
        Me.Ex_TackL4.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL4.TabIndex = 155
        Me.Ex_TackL4.Tag = "15"
        Me.Ex_TackL4.TileBottom = 0
        Me.Ex_TackL4.TileHeight = TDIPAD.TileHeights.TH_15
        Me.Ex_TackL4.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL4.VeritcalPosition = 0
        Me.Ex_TackL4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL3
        '
        Me.Ex_TackL3.ACADColor = "999"
        Me.Ex_TackL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL3.Caption = "13'' H"
        Me.Ex_TackL3.Complete = False
        Me.Ex_TackL3.Imported = False
        Me.Ex_TackL3.Index = CType(0, Short)
        Me.Ex_TackL3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL3.Level = CType(0, Short)
        Me.Ex_TackL3.Location = New System.Drawing.Point(13, 183)
        Me.Ex_TackL3.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL3.Name = "Ex_TackL3"
        Me.Ex_TackL3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL3.PartNumber = Nothing
        Me.Ex_TackL3.Picture = Nothing
        Me.Ex_TackL3.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL3.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL3.Placed = False
        Me.Ex_TackL3.PlacedLeft = 0
        Me.Ex_TackL3.PlacedLevel = CType(0, Short)
        Me.Ex_TackL3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL3.PlacedTop = 0
        Me.Ex_TackL3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL3.Size = New System.Drawing.Size(154, 39)
        Me.Ex_TackL3.StackOnLevel = CType(0, Short)
        Me.Ex_TackL3.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL3.TabIndex = 154
        Me.Ex_TackL3.Tag = "13"
        Me.Ex_TackL3.TileBottom = 0
        Me.Ex_TackL3.TileHeight = TDIPAD.TileHeights.TH_13
        Me.Ex_TackL3.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL3.VeritcalPosition = 0
        Me.Ex_TackL3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL2
        '
        Me.Ex_TackL2.ACADColor = "999"
        Me.Ex_TackL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL2.Caption = "9'' H"
        Me.Ex_TackL2.Complete = False
        Me.Ex_TackL2.Imported = False
        Me.Ex_TackL2.Index = CType(0, Short)
        Me.Ex_TackL2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL2.Level = CType(0, Short)
        Me.Ex_TackL2.Location = New System.Drawing.Point(13, 131)
        Me.Ex_TackL2.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL2.Name = "Ex_TackL2"
        Me.Ex_TackL2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL2.PartNumber = Nothing
        Me.Ex_TackL2.Picture = Nothing
        Me.Ex_TackL2.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL2.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL2.Placed = False
        Me.Ex_TackL2.PlacedLeft = 0
        Me.Ex_TackL2.PlacedLevel = CType(0, Short)
        Me.Ex_TackL2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL2.PlacedTop = 0
        Me.Ex_TackL2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL2.Size = New System.Drawing.Size(154, 27)
        Me.Ex_TackL2.StackOnLevel = CType(0, Short)
        Me.Ex_TackL2.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL2.TabIndex = 153
        Me.Ex_TackL2.Tag = "9"
        Me.Ex_TackL2.TileBottom = 0
        Me.Ex_TackL2.TileHeight = TDIPAD.TileHeights.TH_9
        Me.Ex_TackL2.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL2.VeritcalPosition = 0
        Me.Ex_TackL2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL1
        '
        Me.Ex_TackL1.ACADColor = "999"
        Me.Ex_TackL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL1.Caption = "7'' H"
        Me.Ex_TackL1.Complete = False
        Me.Ex_TackL1.Imported = False
        Me.Ex_TackL1.Index = CType(0, Short)
        Me.Ex_TackL1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL1.Level = CType(0, Short)
        Me.Ex_TackL1.Location = New System.Drawing.Point(13, 87)
        Me.Ex_TackL1.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL1.Name = "Ex_TackL1"
        Me.Ex_TackL1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL1.PartNumber = Nothing
        Me.Ex_TackL1.Picture = Nothing
        Me.Ex_TackL1.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL1.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL1.Placed = False
        Me.Ex_TackL1.PlacedLeft = 0
        Me.Ex_TackL1.PlacedLevel = CType(0, Short)
        Me.Ex_TackL1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL1.PlacedTop = 0
        Me.Ex_TackL1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL1.Size = New System.Drawing.Size(154, 21)
        Me.Ex_TackL1.StackOnLevel = CType(0, Short)
        Me.Ex_TackL1.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL1.TabIndex = 152
        Me.Ex_TackL1.Tag = "7"
        Me.Ex_TackL1.TileBottom = 0
        Me.Ex_TackL1.TileHeight = TDIPAD.TileHeights.TH_7
        Me.Ex_TackL1.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL1.VeritcalPosition = 0
        Me.Ex_TackL1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL0
        '
        Me.Ex_TackL0.ACADColor = "999"
        Me.Ex_TackL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL0.Caption = "6'' H"
        Me.Ex_TackL0.Complete = False
        Me.Ex_TackL0.Imported = False
        Me.Ex_TackL0.Index = CType(0, Short)
        Me.Ex_TackL0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL0.Level = CType(0, Short)
        Me.Ex_TackL0.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackL0.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL0.Name = "Ex_TackL0"
        Me.Ex_TackL0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL0.PartNumber = Nothing
        Me.Ex_TackL0.Picture = Nothing
        Me.Ex_TackL0.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL0.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL0.Placed = False
        Me.Ex_TackL0.PlacedLeft = 0
        Me.Ex_TackL0.PlacedLevel = CType(0, Short)
        Me.Ex_TackL0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL0.PlacedTop = 0
        Me.Ex_TackL0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL0.Size = New System.Drawing.Size(154, 18)
        Me.Ex_TackL0.StackOnLevel = CType(0, Short)
        Me.Ex_TackL0.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL0.TabIndex = 151
        Me.Ex_TackL0.Tag = "6"
        Me.Ex_TackL0.TileBottom = 0
        Me.Ex_TackL0.TileHeight = TDIPAD.TileHeights.TH_6
        Me.Ex_TackL0.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL0.VeritcalPosition = 0
        Me.Ex_TackL0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL27
        '
        Me.Ex_TackL27.ACADColor = "999"
        Me.Ex_TackL27.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL27.Caption = "27'' H"
        Me.Ex_TackL27.Complete = False
        Me.Ex_TackL27.Imported = False
        Me.Ex_TackL27.Index = CType(0, Short)
        Me.Ex_TackL27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL27.Level = CType(0, Short)
        Me.Ex_TackL27.Location = New System.Drawing.Point(187, 165)
        Me.Ex_TackL27.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL27.Name = "Ex_TackL27"
        Me.Ex_TackL27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL27.PartNumber = Nothing
        Me.Ex_TackL27.Picture = Nothing
        Me.Ex_TackL27.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL27.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL27.Placed = False
        Me.Ex_TackL27.PlacedLeft = 0
        Me.Ex_TackL27.PlacedLevel = CType(0, Short)
        Me.Ex_TackL27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL27.PlacedTop = 0
        Me.Ex_TackL27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL27.Size = New System.Drawing.Size(154, 81)
        Me.Ex_TackL27.StackOnLevel = CType(0, Short)
        Me.Ex_TackL27.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL27.TabIndex = 172
        Me.Ex_TackL27.Tag = "27"
        Me.Ex_TackL27.TileBottom = 0
        Me.Ex_TackL27.TileHeight = TDIPAD.TileHeights.TH_27
        Me.Ex_TackL27.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL27.VeritcalPosition = 0
        Me.Ex_TackL27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL27.Visible = False
        Me.Ex_TackL27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackL21
        '
        Me.Ex_TackL21.ACADColor = "999"
        Me.Ex_TackL21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackL21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackL21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackL21.Caption = "21'' H"
        Me.Ex_TackL21.Complete = False
        Me.Ex_TackL21.Imported = False
        Me.Ex_TackL21.Index = CType(0, Short)
        Me.Ex_TackL21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackL21.Level = CType(0, Short)
        Me.Ex_TackL21.Location = New System.Drawing.Point(13, 336)
        Me.Ex_TackL21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackL21.Name = "Ex_TackL21"
        Me.Ex_TackL21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL21.PartNumber = Nothing
        Me.Ex_TackL21.Picture = Nothing
        Me.Ex_TackL21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackL21.Placed = False
        Me.Ex_TackL21.PlacedLeft = 0
        Me.Ex_TackL21.PlacedLevel = CType(0, Short)
        Me.Ex_TackL21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackL21.PlacedTop = 0
        Me.Ex_TackL21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackL21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackL21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackL21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_TackL21.StackOnLevel = CType(0, Short)
        Me.Ex_TackL21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackL21.TabIndex = 174
        Me.Ex_TackL21.Tag = "21"
        Me.Ex_TackL21.TileBottom = 0
        Me.Ex_TackL21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_TackL21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackL21.VeritcalPosition = 0
        Me.Ex_TackL21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackL21.Visible = False
        Me.Ex_TackL21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage38
        '
        Me.TabPage38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage38.Controls.Add(Me.Label239)
        Me.TabPage38.Controls.Add(Me.Ex_TackA35)
        Me.TabPage38.Controls.Add(Me.Ex_TackA6)
        Me.TabPage38.Controls.Add(Me.Ex_TackA22)
        Me.TabPage38.Controls.Add(Me.Ex_TackA21)
        Me.TabPage38.Location = New System.Drawing.Point(4, 24)
        Me.TabPage38.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage38.Name = "TabPage38"
        Me.TabPage38.Size = New System.Drawing.Size(389, 462)
        Me.TabPage38.TabIndex = 3
        Me.TabPage38.Text = "UAELF"
        Me.TabPage38.UseVisualStyleBackColor = True
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.BackColor = System.Drawing.Color.Transparent
        Me.Label239.Location = New System.Drawing.Point(52, 13)
        Me.Label239.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(208, 13)
        Me.Label239.TabIndex = 180
        Me.Label239.Text = "Tackable Fascia for Freestanding (UAELF)"
        '
        'Ex_TackA35
        '
        Me.Ex_TackA35.ACADColor = "999"
        Me.Ex_TackA35.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackA35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackA35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA35.Caption = "35'' H"
        Me.Ex_TackA35.Complete = False
        Me.Ex_TackA35.Imported = False
        Me.Ex_TackA35.Index = CType(0, Short)
        Me.Ex_TackA35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackA35.Level = CType(0, Short)
        Me.Ex_TackA35.Location = New System.Drawing.Point(187, 46)
        Me.Ex_TackA35.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackA35.Name = "Ex_TackA35"
        Me.Ex_TackA35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA35.PartNumber = Nothing
        Me.Ex_TackA35.Picture = Nothing
        Me.Ex_TackA35.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA35.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackA35.Placed = False
        Me.Ex_TackA35.PlacedLeft = 0
        Me.Ex_TackA35.PlacedLevel = CType(0, Short)
        Me.Ex_TackA35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA35.PlacedTop = 0
        Me.Ex_TackA35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackA35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackA35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackA35.Size = New System.Drawing.Size(154, 105)
        Me.Ex_TackA35.StackOnLevel = CType(0, Short)
        Me.Ex_TackA35.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackA35.TabIndex = 181
        Me.Ex_TackA35.Tag = "35"
        Me.Ex_TackA35.TileBottom = 0
        Me.Ex_TackA35.TileHeight = TDIPAD.TileHeights.TH_35
        Me.Ex_TackA35.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA35.VeritcalPosition = 0
        Me.Ex_TackA35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackA35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackA6
        '
        Me.Ex_TackA6.ACADColor = "999"
        Me.Ex_TackA6.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackA6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackA6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA6.Caption = "6'' H"
        Me.Ex_TackA6.Complete = False
        Me.Ex_TackA6.Imported = False
        Me.Ex_TackA6.Index = CType(0, Short)
        Me.Ex_TackA6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackA6.Level = CType(0, Short)
        Me.Ex_TackA6.Location = New System.Drawing.Point(13, 46)
        Me.Ex_TackA6.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackA6.Name = "Ex_TackA6"
        Me.Ex_TackA6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA6.PartNumber = Nothing
        Me.Ex_TackA6.Picture = Nothing
        Me.Ex_TackA6.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA6.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackA6.Placed = False
        Me.Ex_TackA6.PlacedLeft = 0
        Me.Ex_TackA6.PlacedLevel = CType(0, Short)
        Me.Ex_TackA6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA6.PlacedTop = 0
        Me.Ex_TackA6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackA6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackA6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackA6.Size = New System.Drawing.Size(154, 18)
        Me.Ex_TackA6.StackOnLevel = CType(0, Short)
        Me.Ex_TackA6.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackA6.TabIndex = 172
        Me.Ex_TackA6.Tag = "6"
        Me.Ex_TackA6.TileBottom = 0
        Me.Ex_TackA6.TileHeight = TDIPAD.TileHeights.TH_6
        Me.Ex_TackA6.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA6.VeritcalPosition = 0
        Me.Ex_TackA6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackA6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackA22
        '
        Me.Ex_TackA22.ACADColor = "999"
        Me.Ex_TackA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA22.Caption = "22'' H"
        Me.Ex_TackA22.Complete = False
        Me.Ex_TackA22.Imported = False
        Me.Ex_TackA22.Index = CType(0, Short)
        Me.Ex_TackA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackA22.Level = CType(0, Short)
        Me.Ex_TackA22.Location = New System.Drawing.Point(13, 97)
        Me.Ex_TackA22.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackA22.Name = "Ex_TackA22"
        Me.Ex_TackA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA22.PartNumber = Nothing
        Me.Ex_TackA22.Picture = Nothing
        Me.Ex_TackA22.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA22.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackA22.Placed = False
        Me.Ex_TackA22.PlacedLeft = 0
        Me.Ex_TackA22.PlacedLevel = CType(0, Short)
        Me.Ex_TackA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA22.PlacedTop = 0
        Me.Ex_TackA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackA22.Size = New System.Drawing.Size(154, 66)
        Me.Ex_TackA22.StackOnLevel = CType(0, Short)
        Me.Ex_TackA22.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackA22.TabIndex = 176
        Me.Ex_TackA22.Tag = "22"
        Me.Ex_TackA22.TileBottom = 0
        Me.Ex_TackA22.TileHeight = TDIPAD.TileHeights.TH_22
        Me.Ex_TackA22.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA22.VeritcalPosition = 0
        Me.Ex_TackA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_TackA21
        '
        Me.Ex_TackA21.ACADColor = "999"
        Me.Ex_TackA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ex_TackA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_TackA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_TackA21.Caption = "21'' H"
        Me.Ex_TackA21.Complete = False
        Me.Ex_TackA21.Imported = False
        Me.Ex_TackA21.Index = CType(0, Short)
        Me.Ex_TackA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Me.Ex_TackA21.Level = CType(0, Short)
        Me.Ex_TackA21.Location = New System.Drawing.Point(13, 97)
        Me.Ex_TackA21.Margin = New System.Windows.Forms.Padding(5)
        Me.Ex_TackA21.Name = "Ex_TackA21"
        Me.Ex_TackA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA21.PartNumber = Nothing
        Me.Ex_TackA21.Picture = Nothing
        Me.Ex_TackA21.Place_Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA21.Placeable = CType(0, DragButtonLib.v8.PBDragButton.PlacementConstants)
        Me.Ex_TackA21.Placed = False
        Me.Ex_TackA21.PlacedLeft = 0
        Me.Ex_TackA21.PlacedLevel = CType(0, Short)
        Me.Ex_TackA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Me.Ex_TackA21.PlacedTop = 0
        Me.Ex_TackA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Me.Ex_TackA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Me.Ex_TackA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Me.Ex_TackA21.Size = New System.Drawing.Size(154, 63)
        Me.Ex_TackA21.StackOnLevel = CType(0, Short)
        Me.Ex_TackA21.StretchSide = TDIPAD.StrecthSides.N
        Me.Ex_TackA21.TabIndex = 174
        Me.Ex_TackA21.Tag = "21"
        Me.Ex_TackA21.TileBottom = 0
        Me.Ex_TackA21.TileHeight = TDIPAD.TileHeights.TH_21
        Me.Ex_TackA21.Type = TDIPAD.TileTypes.None_PT
        Me.Ex_TackA21.VeritcalPosition = 0
        Me.Ex_TackA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Me.Ex_TackA21.Visible = False
        Me.Ex_TackA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'frmPanelBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1085, 663)
        Me.Controls.Add(Me.MnuToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.pnlGroup)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1101, 702)
        Me.Name = "frmPanelBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Panel TDI"
        Me.TopMost = True
        Me.MnuToolBar.ResumeLayout(False)
        Me.MnuToolBar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.mnuPopupPanel.ResumeLayout(False)
        Me.mnuPopupTile.ResumeLayout(False)
        Me.Tab_Page9.ResumeLayout(False)
        Me.tbUYPFR.ResumeLayout(False)
        Me.tbUYPFR.PerformLayout()

    End Sub
End Class
