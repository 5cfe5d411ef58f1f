Partial Public Class frmPanelBuilder
#Disable Warning IDE1006 ' Naming Styles
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Naming Styles

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()

        'Ex_SolidPowerIntD21
        '
        Ex_SolidPowerIntD21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntD21.PartNumber = Nothing
        Ex_SolidPowerIntD21.Picture = My.Resources.Resources.WoodPowerInt22
        Ex_SolidPowerIntD21.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntD21.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_SolidPowerIntD21.Placed = False
        Ex_SolidPowerIntD21.PlacedLeft = 0
        Ex_SolidPowerIntD21.PlacedLevel = CType(0, Short)
        Ex_SolidPowerIntD21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntD21.PlacedTop = 0
        Ex_SolidPowerIntD21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_SolidPowerIntD21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_SolidPowerIntD21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_SolidPowerIntD21.Size = New System.Drawing.Size(154, 63)
        Ex_SolidPowerIntD21.StackOnLevel = CType(0, Short)
        Ex_SolidPowerIntD21.StretchSide = TDIPAD.StrecthSides.N
        Ex_SolidPowerIntD21.TabIndex = 220
        Ex_SolidPowerIntD21.Tag = "21"
        Ex_SolidPowerIntD21.TileBottom = 0
        Ex_SolidPowerIntD21.TileHeight = TDIPAD.TileHeights.TH_21
        Ex_SolidPowerIntD21.Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntD21.VeritcalPosition = 0
        Ex_SolidPowerIntD21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_SolidPowerIntD21.Visible = False
        Ex_SolidPowerIntD21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage43
        '
        TabPage43.BackColor = System.Drawing.Color.White
        TabPage43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage43.Controls.Add(Label49)
        TabPage43.Controls.Add(Ex_SolidPowerIntA28)
        TabPage43.Controls.Add(Ex_SolidPowerIntA22)
        TabPage43.Controls.Add(Ex_SolidPowerIntA27)
        TabPage43.Controls.Add(Ex_SolidPowerIntA21)
        TabPage43.Location = New System.Drawing.Point(4, 24)
        TabPage43.Margin = New System.Windows.Forms.Padding(4)
        TabPage43.Name = "TabPage43"
        TabPage43.Padding = New System.Windows.Forms.Padding(4)
        TabPage43.Size = New System.Drawing.Size(385, 431)
        TabPage43.TabIndex = 1
        TabPage43.Text = "UAEIL"
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.BackColor = System.Drawing.Color.Transparent
        Label49.Location = New System.Drawing.Point(40, 13)
        Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(224, 13)
        Label49.TabIndex = 233
        Label49.Text = "Solid Int. Power/Comm. Fascia for FD (UAEIL)"
        '
        'Ex_SolidPowerIntA28
        '
        Ex_SolidPowerIntA28.ACADColor = "999"
        Ex_SolidPowerIntA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA28.BackgroundImage = My.Resources.Resources.WoodPowerInt28
        Ex_SolidPowerIntA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_SolidPowerIntA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_SolidPowerIntA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA28.Caption = "28'' H"
        Ex_SolidPowerIntA28.Complete = False
        Ex_SolidPowerIntA28.Imported = False
        Ex_SolidPowerIntA28.Index = CType(0, Short)
        Ex_SolidPowerIntA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_SolidPowerIntA28.Level = CType(0, Short)
        Ex_SolidPowerIntA28.Location = New System.Drawing.Point(187, 46)
        Ex_SolidPowerIntA28.Margin = New System.Windows.Forms.Padding(5)
        Ex_SolidPowerIntA28.Name = "Ex_SolidPowerIntA28"
        Ex_SolidPowerIntA28.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA28.PartNumber = Nothing
        Ex_SolidPowerIntA28.Picture = My.Resources.Resources.WoodPowerInt28
        Ex_SolidPowerIntA28.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA28.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_SolidPowerIntA28.Placed = False
        Ex_SolidPowerIntA28.PlacedLeft = 0
        Ex_SolidPowerIntA28.PlacedLevel = CType(0, Short)
        Ex_SolidPowerIntA28.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA28.PlacedTop = 0
        Ex_SolidPowerIntA28.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_SolidPowerIntA28.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_SolidPowerIntA28.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_SolidPowerIntA28.Size = New System.Drawing.Size(154, 84)
        Ex_SolidPowerIntA28.StackOnLevel = CType(0, Short)
        Ex_SolidPowerIntA28.StretchSide = TDIPAD.StrecthSides.N
        Ex_SolidPowerIntA28.TabIndex = 225
        Ex_SolidPowerIntA28.Tag = "28"
        Ex_SolidPowerIntA28.TileBottom = 0
        Ex_SolidPowerIntA28.TileHeight = TDIPAD.TileHeights.TH_28
        Ex_SolidPowerIntA28.Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA28.VeritcalPosition = 0
        Ex_SolidPowerIntA28.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_SolidPowerIntA28.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntA22
        '
        Ex_SolidPowerIntA22.ACADColor = "999"
        Ex_SolidPowerIntA22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA22.BackgroundImage = My.Resources.Resources.WoodPowerInt22
        Ex_SolidPowerIntA22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_SolidPowerIntA22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_SolidPowerIntA22.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA22.Caption = "22'' H"
        Ex_SolidPowerIntA22.Complete = False
        Ex_SolidPowerIntA22.Imported = False
        Ex_SolidPowerIntA22.Index = CType(0, Short)
        Ex_SolidPowerIntA22.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_SolidPowerIntA22.Level = CType(0, Short)
        Ex_SolidPowerIntA22.Location = New System.Drawing.Point(13, 46)
        Ex_SolidPowerIntA22.Margin = New System.Windows.Forms.Padding(5)
        Ex_SolidPowerIntA22.Name = "Ex_SolidPowerIntA22"
        Ex_SolidPowerIntA22.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA22.PartNumber = Nothing
        Ex_SolidPowerIntA22.Picture = My.Resources.Resources.WoodPowerInt22
        Ex_SolidPowerIntA22.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA22.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_SolidPowerIntA22.Placed = False
        Ex_SolidPowerIntA22.PlacedLeft = 0
        Ex_SolidPowerIntA22.PlacedLevel = CType(0, Short)
        Ex_SolidPowerIntA22.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA22.PlacedTop = 0
        Ex_SolidPowerIntA22.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_SolidPowerIntA22.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_SolidPowerIntA22.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_SolidPowerIntA22.Size = New System.Drawing.Size(154, 66)
        Ex_SolidPowerIntA22.StackOnLevel = CType(0, Short)
        Ex_SolidPowerIntA22.StretchSide = TDIPAD.StrecthSides.N
        Ex_SolidPowerIntA22.TabIndex = 224
        Ex_SolidPowerIntA22.Tag = "22"
        Ex_SolidPowerIntA22.TileBottom = 0
        Ex_SolidPowerIntA22.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_SolidPowerIntA22.Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA22.VeritcalPosition = 0
        Ex_SolidPowerIntA22.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_SolidPowerIntA22.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntA27
        '
        Ex_SolidPowerIntA27.ACADColor = "999"
        Ex_SolidPowerIntA27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA27.BackgroundImage = My.Resources.Resources.WoodPowerInt28
        Ex_SolidPowerIntA27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_SolidPowerIntA27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_SolidPowerIntA27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA27.Caption = "27'' H"
        Ex_SolidPowerIntA27.Complete = False
        Ex_SolidPowerIntA27.Imported = False
        Ex_SolidPowerIntA27.Index = CType(0, Short)
        Ex_SolidPowerIntA27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_SolidPowerIntA27.Level = CType(0, Short)
        Ex_SolidPowerIntA27.Location = New System.Drawing.Point(187, 46)
        Ex_SolidPowerIntA27.Margin = New System.Windows.Forms.Padding(5)
        Ex_SolidPowerIntA27.Name = "Ex_SolidPowerIntA27"
        Ex_SolidPowerIntA27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA27.PartNumber = Nothing
        Ex_SolidPowerIntA27.Picture = My.Resources.Resources.WoodPowerInt28
        Ex_SolidPowerIntA27.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA27.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_SolidPowerIntA27.Placed = False
        Ex_SolidPowerIntA27.PlacedLeft = 0
        Ex_SolidPowerIntA27.PlacedLevel = CType(0, Short)
        Ex_SolidPowerIntA27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA27.PlacedTop = 0
        Ex_SolidPowerIntA27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_SolidPowerIntA27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_SolidPowerIntA27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_SolidPowerIntA27.Size = New System.Drawing.Size(154, 81)
        Ex_SolidPowerIntA27.StackOnLevel = CType(0, Short)
        Ex_SolidPowerIntA27.StretchSide = TDIPAD.StrecthSides.N
        Ex_SolidPowerIntA27.TabIndex = 222
        Ex_SolidPowerIntA27.Tag = "27"
        Ex_SolidPowerIntA27.TileBottom = 0
        Ex_SolidPowerIntA27.TileHeight = TDIPAD.TileHeights.TH_27
        Ex_SolidPowerIntA27.Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA27.VeritcalPosition = 0
        Ex_SolidPowerIntA27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_SolidPowerIntA27.Visible = False
        Ex_SolidPowerIntA27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_SolidPowerIntA21
        '
        Ex_SolidPowerIntA21.ACADColor = "999"
        Ex_SolidPowerIntA21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA21.BackgroundImage = My.Resources.Resources.WoodPowerInt22
        Ex_SolidPowerIntA21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_SolidPowerIntA21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_SolidPowerIntA21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_SolidPowerIntA21.Caption = "21'' H"
        Ex_SolidPowerIntA21.Complete = False
        Ex_SolidPowerIntA21.Imported = False
        Ex_SolidPowerIntA21.Index = CType(0, Short)
        Ex_SolidPowerIntA21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_SolidPowerIntA21.Level = CType(0, Short)
        Ex_SolidPowerIntA21.Location = New System.Drawing.Point(13, 46)
        Ex_SolidPowerIntA21.Margin = New System.Windows.Forms.Padding(5)
        Ex_SolidPowerIntA21.Name = "Ex_SolidPowerIntA21"
        Ex_SolidPowerIntA21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA21.PartNumber = Nothing
        Ex_SolidPowerIntA21.Picture = My.Resources.Resources.WoodPowerInt22
        Ex_SolidPowerIntA21.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA21.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_SolidPowerIntA21.Placed = False
        Ex_SolidPowerIntA21.PlacedLeft = 0
        Ex_SolidPowerIntA21.PlacedLevel = CType(0, Short)
        Ex_SolidPowerIntA21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_SolidPowerIntA21.PlacedTop = 0
        Ex_SolidPowerIntA21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_SolidPowerIntA21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_SolidPowerIntA21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_SolidPowerIntA21.Size = New System.Drawing.Size(154, 63)
        Ex_SolidPowerIntA21.StackOnLevel = CType(0, Short)
        Ex_SolidPowerIntA21.StretchSide = TDIPAD.StrecthSides.N
        Ex_SolidPowerIntA21.TabIndex = 220
        Ex_SolidPowerIntA21.Tag = "21"
        Ex_SolidPowerIntA21.TileBottom = 0
        Ex_SolidPowerIntA21.TileHeight = TDIPAD.TileHeights.TH_21
        Ex_SolidPowerIntA21.Type = TDIPAD.TileTypes.None_PT
        Ex_SolidPowerIntA21.VeritcalPosition = 0
        Ex_SolidPowerIntA21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_SolidPowerIntA21.Visible = False
        Ex_SolidPowerIntA21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Tab_Page5
        '
        Tab_Page5.Controls.Add(TabPage25)
        Tab_Page5.Controls.Add(TabPage30)
        Tab_Page5.Location = New System.Drawing.Point(403, 78)
        Tab_Page5.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page5.Name = "Tab_Page5"
        Tab_Page5.Padding = New System.Drawing.Point(54, 3)
        Tab_Page5.SelectedIndex = 0
        Tab_Page5.Size = New System.Drawing.Size(397, 490)
        Tab_Page5.TabIndex = 91
        Tab_Page5.TabStop = False
        Tab_Page5.Tag = "5"
        '
        'TabPage25
        '
        TabPage25.AutoScroll = True
        TabPage25.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage25.BackColor = System.Drawing.Color.White
        TabPage25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage25.Controls.Add(Ex_Metal35)
        TabPage25.Controls.Add(Ex_Metal37)
        TabPage25.Controls.Add(Ex_Metal8)
        TabPage25.Controls.Add(Ex_Metal7)
        TabPage25.Controls.Add(Ex_Metal4)
        TabPage25.Controls.Add(Ex_Metal2)
        TabPage25.Controls.Add(Ex_Metal0)
        TabPage25.Controls.Add(Ex_Metal6)
        TabPage25.Controls.Add(Label12)
        TabPage25.Controls.Add(Ex_Metal1)
        TabPage25.Controls.Add(Ex_Metal3)
        TabPage25.Controls.Add(Ex_Metal27)
        TabPage25.Controls.Add(Ex_Metal5)
        TabPage25.Controls.Add(Ex_Metal21)
        TabPage25.Location = New System.Drawing.Point(4, 22)
        TabPage25.Margin = New System.Windows.Forms.Padding(4)
        TabPage25.Name = "TabPage25"
        TabPage25.Padding = New System.Windows.Forms.Padding(4)
        TabPage25.Size = New System.Drawing.Size(389, 464)
        TabPage25.TabIndex = 0
        TabPage25.Text = "UNELM"
        TabPage25.ToolTipText = "Tackable Element"
        TabPage25.UseVisualStyleBackColor = True
        '
        'Ex_Metal35
        '
        Ex_Metal35.ACADColor = "999"
        Ex_Metal35.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal35.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal35.Caption = "35'' H"
        Ex_Metal35.Complete = False
        Ex_Metal35.Imported = False
        Ex_Metal35.Index = CType(0, Short)
        Ex_Metal35.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal35.Level = CType(0, Short)
        Ex_Metal35.Location = New System.Drawing.Point(356, 46)
        Ex_Metal35.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal35.Name = "Ex_Metal35"
        Ex_Metal35.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal35.PartNumber = Nothing
        Ex_Metal35.Picture = Nothing
        Ex_Metal35.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal35.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal35.Placed = False
        Ex_Metal35.PlacedLeft = 0
        Ex_Metal35.PlacedLevel = CType(0, Short)
        Ex_Metal35.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal35.PlacedTop = 0
        Ex_Metal35.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal35.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal35.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal35.Size = New System.Drawing.Size(154, 105)
        Ex_Metal35.StackOnLevel = CType(0, Short)
        Ex_Metal35.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal35.TabIndex = 228
        Ex_Metal35.Tag = "35"
        Ex_Metal35.TileBottom = 0
        Ex_Metal35.TileHeight = TDIPAD.TileHeights.TH_35
        Ex_Metal35.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal35.VeritcalPosition = 0
        Ex_Metal35.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal35.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal37
        '
        Ex_Metal37.ACADColor = "999"
        Ex_Metal37.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal37.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal37.Caption = "37'' H"
        Ex_Metal37.Complete = False
        Ex_Metal37.Imported = False
        Ex_Metal37.Index = CType(0, Short)
        Ex_Metal37.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal37.Level = CType(0, Short)
        Ex_Metal37.Location = New System.Drawing.Point(356, 274)
        Ex_Metal37.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal37.Name = "Ex_Metal37"
        Ex_Metal37.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal37.PartNumber = Nothing
        Ex_Metal37.Picture = Nothing
        Ex_Metal37.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal37.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal37.Placed = False
        Ex_Metal37.PlacedLeft = 0
        Ex_Metal37.PlacedLevel = CType(0, Short)
        Ex_Metal37.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal37.PlacedTop = 0
        Ex_Metal37.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal37.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal37.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal37.Size = New System.Drawing.Size(154, 111)
        Ex_Metal37.StackOnLevel = CType(0, Short)
        Ex_Metal37.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal37.TabIndex = 160
        Ex_Metal37.Tag = "37"
        Ex_Metal37.TileBottom = 0
        Ex_Metal37.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_Metal37.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal37.VeritcalPosition = 0
        Ex_Metal37.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal37.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal8
        '
        Ex_Metal8.ACADColor = "999"
        Ex_Metal8.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal8.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal8.Caption = "30'' H"
        Ex_Metal8.Complete = False
        Ex_Metal8.Imported = False
        Ex_Metal8.Index = CType(0, Short)
        Ex_Metal8.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal8.Level = CType(0, Short)
        Ex_Metal8.Location = New System.Drawing.Point(187, 301)
        Ex_Metal8.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal8.Name = "Ex_Metal8"
        Ex_Metal8.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal8.PartNumber = Nothing
        Ex_Metal8.Picture = Nothing
        Ex_Metal8.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal8.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal8.Placed = False
        Ex_Metal8.PlacedLeft = 0
        Ex_Metal8.PlacedLevel = CType(0, Short)
        Ex_Metal8.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal8.PlacedTop = 0
        Ex_Metal8.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal8.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal8.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal8.Size = New System.Drawing.Size(154, 90)
        Ex_Metal8.StackOnLevel = CType(0, Short)
        Ex_Metal8.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal8.TabIndex = 159
        Ex_Metal8.Tag = "30"
        Ex_Metal8.TileBottom = 0
        Ex_Metal8.TileHeight = TDIPAD.TileHeights.TH_30
        Ex_Metal8.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal8.VeritcalPosition = 0
        Ex_Metal8.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal8.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal7
        '
        Ex_Metal7.ACADColor = "999"
        Ex_Metal7.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal7.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal7.Caption = "28'' H"
        Ex_Metal7.Complete = False
        Ex_Metal7.Imported = False
        Ex_Metal7.Index = CType(0, Short)
        Ex_Metal7.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal7.Level = CType(0, Short)
        Ex_Metal7.Location = New System.Drawing.Point(187, 165)
        Ex_Metal7.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal7.Name = "Ex_Metal7"
        Ex_Metal7.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal7.PartNumber = Nothing
        Ex_Metal7.Picture = Nothing
        Ex_Metal7.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal7.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal7.Placed = False
        Ex_Metal7.PlacedLeft = 0
        Ex_Metal7.PlacedLevel = CType(0, Short)
        Ex_Metal7.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal7.PlacedTop = 0
        Ex_Metal7.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal7.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal7.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal7.Size = New System.Drawing.Size(154, 84)
        Ex_Metal7.StackOnLevel = CType(0, Short)
        Ex_Metal7.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal7.TabIndex = 158
        Ex_Metal7.Tag = "28"
        Ex_Metal7.TileBottom = 0
        Ex_Metal7.TileHeight = TDIPAD.TileHeights.TH_28
        Ex_Metal7.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal7.VeritcalPosition = 0
        Ex_Metal7.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal7.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal4
        '
        Ex_Metal4.ACADColor = "999"
        Ex_Metal4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal4.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal4.Caption = "15'' H"
        Ex_Metal4.Complete = False
        Ex_Metal4.Imported = False
        Ex_Metal4.Index = CType(0, Short)
        Ex_Metal4.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal4.Level = CType(0, Short)
        Ex_Metal4.Location = New System.Drawing.Point(13, 251)
        Ex_Metal4.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal4.Name = "Ex_Metal4"
        Ex_Metal4.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal4.PartNumber = Nothing
        Ex_Metal4.Picture = Nothing
        Ex_Metal4.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal4.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal4.Placed = False
        Ex_Metal4.PlacedLeft = 0
        Ex_Metal4.PlacedLevel = CType(0, Short)
        Ex_Metal4.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal4.PlacedTop = 0
        Ex_Metal4.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal4.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal4.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal4.Size = New System.Drawing.Size(154, 45)
        Ex_Metal4.StackOnLevel = CType(0, Short)
        Ex_Metal4.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal4.TabIndex = 155
        Ex_Metal4.Tag = "15"
        Ex_Metal4.TileBottom = 0
        Ex_Metal4.TileHeight = TDIPAD.TileHeights.TH_15
        Ex_Metal4.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal4.VeritcalPosition = 0
        Ex_Metal4.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal4.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal2
        '
        Ex_Metal2.ACADColor = "999"
        Ex_Metal2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal2.Caption = "9'' H"
        Ex_Metal2.Complete = False
        Ex_Metal2.Imported = False
        Ex_Metal2.Index = CType(0, Short)
        Ex_Metal2.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal2.Level = CType(0, Short)
        Ex_Metal2.Location = New System.Drawing.Point(13, 131)
        Ex_Metal2.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal2.Name = "Ex_Metal2"
        Ex_Metal2.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal2.PartNumber = Nothing
        Ex_Metal2.Picture = Nothing
        Ex_Metal2.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal2.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal2.Placed = False
        Ex_Metal2.PlacedLeft = 0
        Ex_Metal2.PlacedLevel = CType(0, Short)
        Ex_Metal2.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal2.PlacedTop = 0
        Ex_Metal2.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal2.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal2.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal2.Size = New System.Drawing.Size(154, 27)
        Ex_Metal2.StackOnLevel = CType(0, Short)
        Ex_Metal2.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal2.TabIndex = 153
        Ex_Metal2.Tag = "9"
        Ex_Metal2.TileBottom = 0
        Ex_Metal2.TileHeight = TDIPAD.TileHeights.TH_9
        Ex_Metal2.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal2.VeritcalPosition = 0
        Ex_Metal2.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal2.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal0
        '
        Ex_Metal0.ACADColor = "999"
        Ex_Metal0.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal0.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal0.Caption = "6'' H"
        Ex_Metal0.Complete = False
        Ex_Metal0.Imported = False
        Ex_Metal0.Index = CType(0, Short)
        Ex_Metal0.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal0.Level = CType(0, Short)
        Ex_Metal0.Location = New System.Drawing.Point(13, 46)
        Ex_Metal0.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal0.Name = "Ex_Metal0"
        Ex_Metal0.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal0.PartNumber = Nothing
        Ex_Metal0.Picture = Nothing
        Ex_Metal0.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal0.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal0.Placed = False
        Ex_Metal0.PlacedLeft = 0
        Ex_Metal0.PlacedLevel = CType(0, Short)
        Ex_Metal0.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal0.PlacedTop = 0
        Ex_Metal0.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal0.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal0.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal0.Size = New System.Drawing.Size(154, 18)
        Ex_Metal0.StackOnLevel = CType(0, Short)
        Ex_Metal0.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal0.TabIndex = 151
        Ex_Metal0.Tag = "6"
        Ex_Metal0.TileBottom = 0
        Ex_Metal0.TileHeight = TDIPAD.TileHeights.TH_6
        Ex_Metal0.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal0.VeritcalPosition = 0
        Ex_Metal0.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal0.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal6
        '
        Ex_Metal6.ACADColor = "999"
        Ex_Metal6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal6.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal6.Caption = "24'' H"
        Ex_Metal6.Complete = False
        Ex_Metal6.Imported = False
        Ex_Metal6.Index = CType(0, Short)
        Ex_Metal6.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal6.Level = CType(0, Short)
        Ex_Metal6.Location = New System.Drawing.Point(187, 46)
        Ex_Metal6.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal6.Name = "Ex_Metal6"
        Ex_Metal6.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal6.PartNumber = Nothing
        Ex_Metal6.Picture = Nothing
        Ex_Metal6.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal6.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal6.Placed = False
        Ex_Metal6.PlacedLeft = 0
        Ex_Metal6.PlacedLevel = CType(0, Short)
        Ex_Metal6.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal6.PlacedTop = 0
        Ex_Metal6.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal6.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal6.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal6.Size = New System.Drawing.Size(154, 72)
        Ex_Metal6.StackOnLevel = CType(0, Short)
        Ex_Metal6.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal6.TabIndex = 157
        Ex_Metal6.Tag = "24"
        Ex_Metal6.TileBottom = 0
        Ex_Metal6.TileHeight = TDIPAD.TileHeights.TH_24
        Ex_Metal6.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal6.VeritcalPosition = 0
        Ex_Metal6.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal6.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.BackColor = System.Drawing.Color.Transparent
        Label12.Location = New System.Drawing.Point(99, 13)
        Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(114, 13)
        Label12.TabIndex = 81
        Label12.Text = "Metal Fascia (UNELM)"
        '
        'Ex_Metal1
        '
        Ex_Metal1.ACADColor = "999"
        Ex_Metal1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal1.Caption = "7'' H"
        Ex_Metal1.Complete = False
        Ex_Metal1.Imported = False
        Ex_Metal1.Index = CType(0, Short)
        Ex_Metal1.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal1.Level = CType(0, Short)
        Ex_Metal1.Location = New System.Drawing.Point(13, 87)
        Ex_Metal1.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal1.Name = "Ex_Metal1"
        Ex_Metal1.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal1.PartNumber = Nothing
        Ex_Metal1.Picture = Nothing
        Ex_Metal1.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal1.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal1.Placed = False
        Ex_Metal1.PlacedLeft = 0
        Ex_Metal1.PlacedLevel = CType(0, Short)
        Ex_Metal1.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal1.PlacedTop = 0
        Ex_Metal1.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal1.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal1.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal1.Size = New System.Drawing.Size(154, 21)
        Ex_Metal1.StackOnLevel = CType(0, Short)
        Ex_Metal1.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal1.TabIndex = 152
        Ex_Metal1.Tag = "7"
        Ex_Metal1.TileBottom = 0
        Ex_Metal1.TileHeight = TDIPAD.TileHeights.TH_7
        Ex_Metal1.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal1.VeritcalPosition = 0
        Ex_Metal1.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal1.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal3
        '
        Ex_Metal3.ACADColor = "999"
        Ex_Metal3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal3.Caption = "13'' H"
        Ex_Metal3.Complete = False
        Ex_Metal3.Imported = False
        Ex_Metal3.Index = CType(0, Short)
        Ex_Metal3.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal3.Level = CType(0, Short)
        Ex_Metal3.Location = New System.Drawing.Point(13, 183)
        Ex_Metal3.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal3.Name = "Ex_Metal3"
        Ex_Metal3.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal3.PartNumber = Nothing
        Ex_Metal3.Picture = Nothing
        Ex_Metal3.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal3.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal3.Placed = False
        Ex_Metal3.PlacedLeft = 0
        Ex_Metal3.PlacedLevel = CType(0, Short)
        Ex_Metal3.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal3.PlacedTop = 0
        Ex_Metal3.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal3.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal3.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal3.Size = New System.Drawing.Size(154, 39)
        Ex_Metal3.StackOnLevel = CType(0, Short)
        Ex_Metal3.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal3.TabIndex = 154
        Ex_Metal3.Tag = "13"
        Ex_Metal3.TileBottom = 0
        Ex_Metal3.TileHeight = TDIPAD.TileHeights.TH_13
        Ex_Metal3.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal3.VeritcalPosition = 0
        Ex_Metal3.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal3.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal27
        '
        Ex_Metal27.ACADColor = "999"
        Ex_Metal27.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal27.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal27.Caption = "27'' H"
        Ex_Metal27.Complete = False
        Ex_Metal27.Imported = False
        Ex_Metal27.Index = CType(0, Short)
        Ex_Metal27.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal27.Level = CType(0, Short)
        Ex_Metal27.Location = New System.Drawing.Point(187, 170)
        Ex_Metal27.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal27.Name = "Ex_Metal27"
        Ex_Metal27.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal27.PartNumber = Nothing
        Ex_Metal27.Picture = Nothing
        Ex_Metal27.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal27.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal27.Placed = False
        Ex_Metal27.PlacedLeft = 0
        Ex_Metal27.PlacedLevel = CType(0, Short)
        Ex_Metal27.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal27.PlacedTop = 0
        Ex_Metal27.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal27.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal27.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal27.Size = New System.Drawing.Size(154, 81)
        Ex_Metal27.StackOnLevel = CType(0, Short)
        Ex_Metal27.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal27.TabIndex = 170
        Ex_Metal27.Tag = "27"
        Ex_Metal27.TileBottom = 0
        Ex_Metal27.TileHeight = TDIPAD.TileHeights.TH_27
        Ex_Metal27.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal27.VeritcalPosition = 0
        Ex_Metal27.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal27.Visible = False
        Ex_Metal27.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal5
        '
        Ex_Metal5.ACADColor = "999"
        Ex_Metal5.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal5.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal5.Caption = "22'' H"
        Ex_Metal5.Complete = False
        Ex_Metal5.Imported = False
        Ex_Metal5.Index = CType(0, Short)
        Ex_Metal5.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal5.Level = CType(0, Short)
        Ex_Metal5.Location = New System.Drawing.Point(13, 332)
        Ex_Metal5.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal5.Name = "Ex_Metal5"
        Ex_Metal5.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal5.PartNumber = Nothing
        Ex_Metal5.Picture = Nothing
        Ex_Metal5.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal5.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal5.Placed = False
        Ex_Metal5.PlacedLeft = 0
        Ex_Metal5.PlacedLevel = CType(0, Short)
        Ex_Metal5.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal5.PlacedTop = 0
        Ex_Metal5.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal5.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal5.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal5.Size = New System.Drawing.Size(154, 66)
        Ex_Metal5.StackOnLevel = CType(0, Short)
        Ex_Metal5.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal5.TabIndex = 156
        Ex_Metal5.Tag = "22"
        Ex_Metal5.TileBottom = 0
        Ex_Metal5.TileHeight = TDIPAD.TileHeights.TH_22
        Ex_Metal5.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal5.VeritcalPosition = 0
        Ex_Metal5.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal5.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Metal21
        '
        Ex_Metal21.ACADColor = "999"
        Ex_Metal21.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Metal21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Metal21.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_Metal21.Caption = "21'' H"
        Ex_Metal21.Complete = False
        Ex_Metal21.Imported = False
        Ex_Metal21.Index = CType(0, Short)
        Ex_Metal21.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Metal21.Level = CType(0, Short)
        Ex_Metal21.Location = New System.Drawing.Point(13, 336)
        Ex_Metal21.Margin = New System.Windows.Forms.Padding(5)
        Ex_Metal21.Name = "Ex_Metal21"
        Ex_Metal21.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal21.PartNumber = Nothing
        Ex_Metal21.Picture = Nothing
        Ex_Metal21.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Metal21.Placeable = CType(CType(0, Integer), DragButtonLib.v8.PBDragButton.PlacementConstants)
        Ex_Metal21.Placed = False
        Ex_Metal21.PlacedLeft = 0
        Ex_Metal21.PlacedLevel = CType(0, Short)
        Ex_Metal21.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Metal21.PlacedTop = 0
        Ex_Metal21.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Metal21.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Metal21.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Metal21.Size = New System.Drawing.Size(154, 63)
        Ex_Metal21.StackOnLevel = CType(0, Short)
        Ex_Metal21.StretchSide = TDIPAD.StrecthSides.N
        Ex_Metal21.TabIndex = 227
        Ex_Metal21.Tag = "21"
        Ex_Metal21.TileBottom = 0
        Ex_Metal21.TileHeight = TDIPAD.TileHeights.TH_21
        Ex_Metal21.Type = TDIPAD.TileTypes.None_PT
        Ex_Metal21.VeritcalPosition = 0
        Ex_Metal21.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Metal21.Visible = False
        Ex_Metal21.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'TabPage30
        '
        TabPage30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage30.Controls.Add(Label236)
        TabPage30.Controls.Add(Ex_MetalA28)
        TabPage30.Controls.Add(Ex_MetalA22)
        TabPage30.Controls.Add(Ex_MetalA21)
        TabPage30.Controls.Add(Ex_MetalA6)
        TabPage30.Controls.Add(Ex_MetalA27)
        TabPage30.Controls.Add(Ex_MetalA35)
        TabPage30.Location = New System.Drawing.Point(4, 24)
        TabPage30.Margin = New System.Windows.Forms.Padding(4)
        TabPage30.Name = "TabPage30"
        TabPage30.Size = New System.Drawing.Size(389, 462)
        TabPage30.TabIndex = 1
        TabPage30.Text = "UAELM"
        TabPage30.UseVisualStyleBackColor = True
        '
        'Label236
        '
        Label236.AutoSize = True
        Label236.BackColor = System.Drawing.Color.Transparent
        Label236.Location = New System.Drawing.Point(59, 13)
        Label236.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label236.Name = "Label236"
        Label236.Size = New System.Drawing.Size(192, 13)
        Label236.TabIndex = 178
        Label236.Text = "Metal Fascia for Freestanding (UAELM)"
        '
        'Ex_MetalA28
        '
        Ex_MetalA28.ACADColor = "999"
        Ex_MetalA28.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_MetalA28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_MetalA28.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(135, Byte), Integer))
        Ex_MetalA28.Caption = "28'' H"
        Ex_MetalA28.Complete = False
        Ex_MetalA28.Imported = False
        Ex_MetalA28.Index = CType(0, Short)
        Ex_MetalA28.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_MetalA28.Level = CType(0, Short)
        Ex_MetalA28.Location = New System.Drawing.Point(13, 202)

    End Sub

End Class
