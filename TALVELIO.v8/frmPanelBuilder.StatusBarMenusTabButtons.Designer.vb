Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 32)
        Me.btOnTop.Checked = True
        Me.btOnTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btOnTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOnTop.Image = CType(resources.GetObject("btOnTop.Image"), System.Drawing.Image)
        Me.btOnTop.ImageTransparentColor = System.Drawing.Color.White
        Me.btOnTop.Name = "btOnTop"
        Me.btOnTop.Size = New System.Drawing.Size(24, 29)
        Me.btOnTop.Tag = "OnTop"
        Me.btOnTop.ToolTipText = "Always on Top"
        Me.btCatalogView.Checked = True
        Me.btCatalogView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btCatalogView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCatalogView.Image = CType(resources.GetObject("btCatalogView.Image"), System.Drawing.Image)
        Me.btCatalogView.ImageTransparentColor = System.Drawing.Color.White
        Me.btCatalogView.Name = "btCatalogView"
        Me.btCatalogView.Size = New System.Drawing.Size(24, 29)
        Me.btCatalogView.Tag = "Catalog"
        Me.btCatalogView.Visible = False
        Me.btStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btStatus.Image = CType(resources.GetObject("btStatus.Image"), System.Drawing.Image)
        Me.btStatus.ImageTransparentColor = System.Drawing.Color.White
        Me.btStatus.Name = "btStatus"
        Me.btStatus.Size = New System.Drawing.Size(24, 29)
        Me.btStatus.Tag = "Status"
        Me.btStatus.ToolTipText = "Show Status Bar"
        Me.btToolTip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btToolTip.Image = CType(resources.GetObject("btToolTip.Image"), System.Drawing.Image)
        Me.btToolTip.ImageTransparentColor = System.Drawing.Color.White
        Me.btToolTip.Name = "btToolTip"
        Me.btToolTip.Size = New System.Drawing.Size(24, 29)
        Me.btToolTip.Tag = "Tip"
        Me.btToolTip.ToolTipText = "Tool Tips"
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 32)
        Me.btHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btHelp.Image = CType(resources.GetObject("btHelp.Image"), System.Drawing.Image)
        Me.btHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btHelp.ImageTransparentColor = System.Drawing.Color.White
        Me.btHelp.Name = "btHelp"
        Me.btHelp.Size = New System.Drawing.Size(23, 29)
        Me.btHelp.Tag = "Help"
        Me.btHelp.ToolTipText = "About"
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = CType(resources.GetObject("btExit.Image"), System.Drawing.Image)
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.White
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(23, 29)
        Me.btExit.Tag = "Exit"
        Me.btExit.ToolTipText = "Exit"
        '
        'StatusBar
        '
        Me.StatusBar.AllowMerge = False
        Me.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.StatusBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.stbFormate, Me.picStatusBarColor, Me.ToolStripStatusLabel4})
        Me.StatusBar.Location = New System.Drawing.Point(0, 637)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusBar.Size = New System.Drawing.Size(1085, 26)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.Stretch = False
        Me.StatusBar.TabIndex = 138
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(700, 21)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(80, 21)
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(80, 21)
        '
        'stbFormate
        '
        Me.stbFormate.AutoSize = False
        Me.stbFormate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stbFormate.Name = "stbFormate"
        Me.stbFormate.Size = New System.Drawing.Size(200, 21)
        Me.stbFormate.Text = "Flattened"
        '
        'picStatusBarColor
        '
        Me.picStatusBarColor.AutoSize = False
        Me.picStatusBarColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.picStatusBarColor.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.picStatusBarColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.picStatusBarColor.Name = "picStatusBarColor"
        Me.picStatusBarColor.Size = New System.Drawing.Size(20, 21)
        Me.picStatusBarColor.ToolTipText = "Default Fabric Color"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(111, 21)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Visible = False
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.mnuMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuImports, Me.mnuView, Me.mnuOptions, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(8, 3, 0, 3)
        Me.mnuMain.Size = New System.Drawing.Size(1085, 24)
        Me.mnuMain.TabIndex = 137
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.ToolStripSeparator1, Me.mnuPrintPreview, Me.mnuPrint, Me.ToolStripSeparator2, Me.mnuClose})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 18)
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuNew.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(169, 22)
        Me.mnuNew.Tag = "New"
        Me.mnuNew.Text = "&New"
        '
        'mnuOpen
        '
        Me.mnuOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuOpen.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(169, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSave
        '
        Me.mnuSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSave.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(169, 22)
        Me.mnuSave.Text = "&Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSaveAs.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(169, 22)
        Me.mnuSaveAs.Tag = "SaveAs"
        Me.mnuSaveAs.Text = "&Save As"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrintPreview.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(169, 22)
        Me.mnuPrintPreview.Text = "Pre&view Panel Type"
        '
        'mnuPrint
        '
        Me.mnuPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Size = New System.Drawing.Size(169, 22)
        Me.mnuPrint.Text = "&Print"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'mnuClose
        '
        Me.mnuClose.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuClose.Size = New System.Drawing.Size(169, 22)
        Me.mnuClose.Tag = "Close"
        Me.mnuClose.Text = "&Close"
        '
        'mnuImports
        '
        Me.mnuImports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImport_Express, Me.mnuImport_SIF, Me.mnuImport_Project})
        Me.mnuImports.Name = "mnuImports"
        Me.mnuImports.Size = New System.Drawing.Size(48, 18)
        Me.mnuImports.Text = "Import"
        '
        'mnuImport_Express
        '
        Me.mnuImport_Express.Name = "mnuImport_Express"
        Me.mnuImport_Express.Size = New System.Drawing.Size(146, 22)
        Me.mnuImport_Express.Text = "Xpress DB"
        Me.mnuImport_Express.ToolTipText = "Import panel type from xpress Database"
        '
        'mnuImport_SIF
        '
        Me.mnuImport_SIF.Name = "mnuImport_SIF"
        Me.mnuImport_SIF.Size = New System.Drawing.Size(146, 22)
        Me.mnuImport_SIF.Text = "Order Entry SIF"
        Me.mnuImport_SIF.ToolTipText = "Import panel type from order entry SIF"
        Me.mnuImport_SIF.Visible = False
        '
        'mnuImport_Project
        '
        Me.mnuImport_Project.Name = "mnuImport_Project"
        Me.mnuImport_Project.Size = New System.Drawing.Size(146, 22)
        Me.mnuImport_Project.Text = "Project PTY"
        Me.mnuImport_Project.ToolTipText = "Import panel type from another project"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPN, Me.ToolStripSeparator18, Me.mnuGraphic, Me.mnuStatusbar, Me.mnuOnTop, Me.mnuPath, Me.mnuShowTip})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.mnuView.Size = New System.Drawing.Size(42, 18)
        Me.mnuView.Text = "&View"
        '
        'mnuPN
        '
        Me.mnuPN.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPN.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPN.Name = "mnuPN"
        Me.mnuPN.Size = New System.Drawing.Size(172, 22)
        Me.mnuPN.Text = "Part Num&ber"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(169, 6)
        '
        'mnuGraphic
        '
        Me.mnuGraphic.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuGraphic.Name = "mnuGraphic"
        Me.mnuGraphic.Size = New System.Drawing.Size(172, 22)
        Me.mnuGraphic.Tag = "Graph"
        Me.mnuGraphic.Text = "Graphic"
        '
        'mnuStatusbar
        '
        Me.mnuStatusbar.Checked = True
        Me.mnuStatusbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuStatusbar.Name = "mnuStatusbar"
        Me.mnuStatusbar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuStatusbar.Size = New System.Drawing.Size(172, 22)
        Me.mnuStatusbar.Text = "Show Status Bar"
        '
        'mnuOnTop
        '
        Me.mnuOnTop.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuOnTop.Name = "mnuOnTop"
        Me.mnuOnTop.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuOnTop.Size = New System.Drawing.Size(172, 22)
        Me.mnuOnTop.Text = "Always on Top"
        '
        'mnuPath
        '
        Me.mnuPath.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPath.Name = "mnuPath"
        Me.mnuPath.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuPath.Size = New System.Drawing.Size(172, 22)
        Me.mnuPath.Text = "Project Path"
        '
        'mnuShowTip
        '
        Me.mnuShowTip.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuShowTip.Name = "mnuShowTip"
        Me.mnuShowTip.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuShowTip.Size = New System.Drawing.Size(172, 22)
        Me.mnuShowTip.Tag = "Tip"
        Me.mnuShowTip.Text = "Tool Tip"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSIFOptions, Me.mnuPanelOptions, Me.ToolStripSeparator4, Me.mnuRemoveTop, Me.mnuRemoveAll, Me.mnuClearAll, Me.ToolStripSeparator5, Me.mnuMatch, Me.mnuMatchOutToIn, Me.ToolStripSeparator7, Me.mnuProperties})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(55, 18)
        Me.mnuOptions.Text = "Options"
        '
        'mnuSIFOptions
        '
        Me.mnuSIFOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSIFTag5SideLevel, Me.mnuSIFTag5Color, Me.ToolStripSeparator17, Me.mnuSIFTag4})
        Me.mnuSIFOptions.Name = "mnuSIFOptions"
        Me.mnuSIFOptions.Size = New System.Drawing.Size(243, 22)
        Me.mnuSIFOptions.Text = "&SIF Options"
        '
        'mnuSIFTag5SideLevel
        '
        Me.mnuSIFTag5SideLevel.Name = "mnuSIFTag5SideLevel"
        Me.mnuSIFTag5SideLevel.Size = New System.Drawing.Size(228, 22)
        Me.mnuSIFTag5SideLevel.Text = "SIF Tag 5 = Type + Side + Level"
        '
        'mnuSIFTag5Color
        '
        Me.mnuSIFTag5Color.Checked = True
        Me.mnuSIFTag5Color.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuSIFTag5Color.Name = "mnuSIFTag5Color"
        Me.mnuSIFTag5Color.Size = New System.Drawing.Size(228, 22)
        Me.mnuSIFTag5Color.Text = "SIF Tag 5 = Color"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(225, 6)
        '
        'mnuSIFTag4
        '
        Me.mnuSIFTag4.Name = "mnuSIFTag4"
        Me.mnuSIFTag4.Size = New System.Drawing.Size(228, 22)
        Me.mnuSIFTag4.Text = "SIF Tag 4"
        '
        'mnuPanelOptions
        '
        Me.mnuPanelOptions.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPanelOptions.Name = "mnuPanelOptions"
        Me.mnuPanelOptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuPanelOptions.Size = New System.Drawing.Size(243, 22)
        Me.mnuPanelOptions.Text = "&Panel Options"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(240, 6)
        '
        'mnuRemoveTop
        '
        Me.mnuRemoveTop.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuRemoveTop.Name = "mnuRemoveTop"
        Me.mnuRemoveTop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuRemoveTop.Size = New System.Drawing.Size(243, 22)
        Me.mnuRemoveTop.Text = "Remove Top Add-On Frame"
        Me.mnuRemoveTop.Visible = False
        '
        'mnuRemoveAll
        '
        Me.mnuRemoveAll.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuRemoveAll.Name = "mnuRemoveAll"
        Me.mnuRemoveAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuRemoveAll.Size = New System.Drawing.Size(243, 22)
        Me.mnuRemoveAll.Text = "Remove All Add-On Frame"
        Me.mnuRemoveAll.Visible = False
        '
        'mnuClearAll
        '
        Me.mnuClearAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuClearAll.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuClearAll.Name = "mnuClearAll"
        Me.mnuClearAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuClearAll.Size = New System.Drawing.Size(243, 22)
        Me.mnuClearAll.Text = "Clear All Fascias"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(240, 6)
        '
        'mnuMatch
        '
        Me.mnuMatch.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuMatch.Name = "mnuMatch"
        Me.mnuMatch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuMatch.Size = New System.Drawing.Size(243, 22)
        Me.mnuMatch.Text = "Match Inside to Outside"
        '
        'mnuMatchOutToIn
        '
        Me.mnuMatchOutToIn.Name = "mnuMatchOutToIn"
        Me.mnuMatchOutToIn.Size = New System.Drawing.Size(243, 22)
        Me.mnuMatchOutToIn.Text = "Match Outside to Inside"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(240, 6)
        '
        'mnuProperties
        '
        Me.mnuProperties.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.Size = New System.Drawing.Size(243, 22)
        Me.mnuProperties.Text = "Properties"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFlattened, Me.mnuPanelMatrix, Me.ToolStripSeparator6, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(41, 18)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuFlattened
        '
        Me.mnuFlattened.Checked = True
        Me.mnuFlattened.CheckOnClick = True
        Me.mnuFlattened.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFlattened.Name = "mnuFlattened"
        Me.mnuFlattened.Size = New System.Drawing.Size(177, 22)
        Me.mnuFlattened.Text = "Flattened (Mandatory)"
        '
        'mnuPanelMatrix
        '
        Me.mnuPanelMatrix.Name = "mnuPanelMatrix"
        Me.mnuPanelMatrix.Size = New System.Drawing.Size(177, 22)
        Me.mnuPanelMatrix.Text = "Panel Matrix"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(174, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAbout.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(177, 22)
        Me.mnuAbout.Text = "&About PanelBuilder"
        '
        'mnuPopupPanel
        '
        Me.mnuPopupPanel.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuPopupPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCPanel, Me.mnuCatalogView_Panel, Me.mnuCSpecial, Me.mnuCRemoveSpecial, Me.ToolStripSeparator10, Me.mnuCRemoveTop, Me.mnuCRemoveAll, Me.mnuCClearAll, Me.ToolStripSeparator8, Me.mnuCMatch, Me.mnuCMatchOutToIn, Me.ToolStripSeparator9, Me.mnuCProperties})
        Me.mnuPopupPanel.Name = "mnuPopupPanel"
        Me.mnuPopupPanel.Size = New System.Drawing.Size(246, 242)
        '
        'mnuCPanel
        '
        Me.mnuCPanel.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCPanel.Name = "mnuCPanel"
        Me.mnuCPanel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuCPanel.Size = New System.Drawing.Size(245, 22)
        Me.mnuCPanel.Text = "Panel Options"
        '
        'mnuCatalogView_Panel
        '
        Me.mnuCatalogView_Panel.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCatalogView_Panel.Name = "mnuCatalogView_Panel"
        Me.mnuCatalogView_Panel.Size = New System.Drawing.Size(245, 22)
        Me.mnuCatalogView_Panel.Text = "Catalog View"
        Me.mnuCatalogView_Panel.Visible = False
        '
        'mnuCSpecial
        '
        Me.mnuCSpecial.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCSpecial.Name = "mnuCSpecial"
        Me.mnuCSpecial.Size = New System.Drawing.Size(245, 22)
        Me.mnuCSpecial.Text = "Make Special"
        '
        'mnuCRemoveSpecial
        '
        Me.mnuCRemoveSpecial.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCRemoveSpecial.Name = "mnuCRemoveSpecial"
        Me.mnuCRemoveSpecial.Size = New System.Drawing.Size(245, 22)
        Me.mnuCRemoveSpecial.Text = "Remove Special"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(242, 6)
        '
        'mnuCRemoveTop
        '
        Me.mnuCRemoveTop.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCRemoveTop.Name = "mnuCRemoveTop"
        Me.mnuCRemoveTop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuCRemoveTop.Size = New System.Drawing.Size(245, 22)
        Me.mnuCRemoveTop.Text = "Remove Top Add-On"
        Me.mnuCRemoveTop.Visible = False
        '
        'mnuCRemoveAll
        '
        Me.mnuCRemoveAll.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCRemoveAll.Name = "mnuCRemoveAll"
        Me.mnuCRemoveAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuCRemoveAll.Size = New System.Drawing.Size(245, 22)
        Me.mnuCRemoveAll.Text = "Remove All Add-On"
        Me.mnuCRemoveAll.Visible = False
        '
        'mnuCClearAll
        '
        Me.mnuCClearAll.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCClearAll.Name = "mnuCClearAll"
        Me.mnuCClearAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuCClearAll.Size = New System.Drawing.Size(245, 22)
        Me.mnuCClearAll.Text = "Clear All Fascias"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(242, 6)
        '
        'mnuCMatch
        '
        Me.mnuCMatch.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCMatch.Name = "mnuCMatch"
        Me.mnuCMatch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuCMatch.Size = New System.Drawing.Size(245, 22)
        Me.mnuCMatch.Text = "Match Inside to Outside"
        '
        'mnuCMatchOutToIn
        '
        Me.mnuCMatchOutToIn.Name = "mnuCMatchOutToIn"
        Me.mnuCMatchOutToIn.Size = New System.Drawing.Size(245, 22)
        Me.mnuCMatchOutToIn.Text = "Match Outside to Inside"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(242, 6)
        '
        'mnuCProperties
        '
        Me.mnuCProperties.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCProperties.Name = "mnuCProperties"
        Me.mnuCProperties.Size = New System.Drawing.Size(245, 22)
        Me.mnuCProperties.Text = "Properties"
        '
        'mnuPopupTile
        '
        Me.mnuPopupTile.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuPopupTile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTileColor, Me.mnuCatalogView_Tile, Me.mnuPowerCommOption, Me.ToolStripSeparator11, Me.mnuMakeSpecials, Me.munRemoveSpecials, Me.ToolStripSeparator12, Me.mnuInsertTile, Me.mnuDeleteTile, Me.mnuInput, Me.mnuSolidStretch, Me.mnuWhiteboardTrayOption, Me.ToolStripSeparator29, Me.mnuTileProperties})
        Me.mnuPopupTile.Name = "mnuPopupTile"
        Me.mnuPopupTile.Size = New System.Drawing.Size(205, 264)
        '
        'mnuTileColor
        '
        Me.mnuTileColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTileToDefault, Me.mnuDefaultToTile, Me.ToolStripSeparator28, Me.mnuEditColor})
        Me.mnuTileColor.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTileColor.Name = "mnuTileColor"
        Me.mnuTileColor.Size = New System.Drawing.Size(204, 22)
        Me.mnuTileColor.Text = "Edit Color"
        '
        'mnuTileToDefault
        '
        Me.mnuTileToDefault.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTileToDefault.Name = "mnuTileToDefault"
        Me.mnuTileToDefault.Size = New System.Drawing.Size(212, 22)
        Me.mnuTileToDefault.Text = "Set Fascia to Default Color"
        '
        'mnuDefaultToTile
        '
        Me.mnuDefaultToTile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuDefaultToTile.Name = "mnuDefaultToTile"
        Me.mnuDefaultToTile.Size = New System.Drawing.Size(212, 22)
        Me.mnuDefaultToTile.Text = "Set Default to Fascia Color"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(209, 6)
        '
        'mnuEditColor
        '
        Me.mnuEditColor.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuEditColor.Name = "mnuEditColor"
        Me.mnuEditColor.Size = New System.Drawing.Size(212, 22)
        Me.mnuEditColor.Text = "Edit Color"
        '
        'mnuCatalogView_Tile
        '
        Me.mnuCatalogView_Tile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCatalogView_Tile.Name = "mnuCatalogView_Tile"
        Me.mnuCatalogView_Tile.Size = New System.Drawing.Size(204, 22)
        Me.mnuCatalogView_Tile.Text = "Catalog View"
        Me.mnuCatalogView_Tile.Visible = False
        '
        'mnuPowerCommOption
        '
        Me.mnuPowerCommOption.Name = "mnuPowerCommOption"
        Me.mnuPowerCommOption.Size = New System.Drawing.Size(204, 22)
        Me.mnuPowerCommOption.Text = "Power/Communications"
        Me.mnuPowerCommOption.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(201, 6)
        '
        'mnuMakeSpecials
        '
        Me.mnuMakeSpecials.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuMakeSpecials.Name = "mnuMakeSpecials"
        Me.mnuMakeSpecials.Size = New System.Drawing.Size(204, 22)
        Me.mnuMakeSpecials.Text = "Make Special"
        '
        'munRemoveSpecials
        '
        Me.munRemoveSpecials.ImageTransparentColor = System.Drawing.Color.White
        Me.munRemoveSpecials.Name = "munRemoveSpecials"
        Me.munRemoveSpecials.Size = New System.Drawing.Size(204, 22)
        Me.munRemoveSpecials.Text = "Remove Special"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(201, 6)
        '
        'mnuInsertTile
        '
        Me.mnuInsertTile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuInsertTile.Name = "mnuInsertTile"
        Me.mnuInsertTile.Size = New System.Drawing.Size(204, 22)
        Me.mnuInsertTile.Text = "Insert Fascia"
        Me.mnuInsertTile.Visible = False
        '
        'mnuDeleteTile
        '
        Me.mnuDeleteTile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuDeleteTile.Name = "mnuDeleteTile"
        Me.mnuDeleteTile.Size = New System.Drawing.Size(204, 22)
        Me.mnuDeleteTile.Text = "Delete Fascia"
        '
        'mnuInput
        '
        Me.mnuInput.Name = "mnuInput"
        Me.mnuInput.Size = New System.Drawing.Size(204, 22)
        Me.mnuInput.Text = "Input Special Name"
        Me.mnuInput.Visible = False
        '
        'mnuSolidStretch
        '
        Me.mnuSolidStretch.Name = "mnuSolidStretch"
        Me.mnuSolidStretch.Size = New System.Drawing.Size(204, 22)
        Me.mnuSolidStretch.Text = "Solid Stretch Option"
        Me.mnuSolidStretch.Visible = False
        '
        'mnuWhiteboardTrayOption
        '
        Me.mnuWhiteboardTrayOption.Name = "mnuWhiteboardTrayOption"
        Me.mnuWhiteboardTrayOption.Size = New System.Drawing.Size(204, 22)
        Me.mnuWhiteboardTrayOption.Text = "Whiteboard Tray"
        Me.mnuWhiteboardTrayOption.Visible = False
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(201, 6)
        '
        'mnuTileProperties
        '
        Me.mnuTileProperties.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTileProperties.Name = "mnuTileProperties"
        Me.mnuTileProperties.Size = New System.Drawing.Size(204, 22)
        Me.mnuTileProperties.Text = "Properties"
        '
        'TabG_13
        '
        Me.TabG_13.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_13.BackColor = System.Drawing.SystemColors.Control
        Me.TabG_13.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_13.FlatAppearance.BorderSize = 2
        Me.TabG_13.Location = New System.Drawing.Point(797, 340)
        Me.TabG_13.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_13.Name = "TabG_13"
        Me.TabG_13.Size = New System.Drawing.Size(47, 85)
        Me.TabG_13.TabIndex = 92
        Me.TabG_13.Tag = "13"
        Me.ToolTip.SetToolTip(Me.TabG_13, "Elevated Full-Height Windows")
        Me.TabG_13.UseVisualStyleBackColor = False
        Me.TabG_13.Visible = False
        '
        'TabG_12
        '
        Me.TabG_12.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_12.BackgroundImage = CType(resources.GetObject("TabG_12.BackgroundImage"), System.Drawing.Image)
        Me.TabG_12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TabG_12.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_12.FlatAppearance.BorderSize = 2
        Me.TabG_12.Location = New System.Drawing.Point(756, 39)
        Me.TabG_12.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_12.Name = "TabG_12"
        Me.TabG_12.Size = New System.Drawing.Size(88, 39)
        Me.TabG_12.TabIndex = 81
        Me.TabG_12.Tag = "12"
        Me.ToolTip.SetToolTip(Me.TabG_12, "Base Feed Fascias")
        Me.TabG_12.UseVisualStyleBackColor = True
        '
        'TabG_7
        '
        Me.TabG_7.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_7.BackgroundImage = CType(resources.GetObject("TabG_7.BackgroundImage"), System.Drawing.Image)
        Me.TabG_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_7.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_7.FlatAppearance.BorderSize = 2
        Me.TabG_7.Location = New System.Drawing.Point(756, 0)
        Me.TabG_7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_7.Name = "TabG_7"
        Me.TabG_7.Size = New System.Drawing.Size(88, 39)
        Me.TabG_7.TabIndex = 80
        Me.TabG_7.Tag = "7"
        Me.ToolTip.SetToolTip(Me.TabG_7, "Window Glazed Fasciass")
        Me.TabG_7.UseVisualStyleBackColor = True
        '
        'TabG_4
        '
        Me.TabG_4.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_4.BackColor = System.Drawing.Color.SteelBlue
        Me.TabG_4.BackgroundImage = CType(resources.GetObject("TabG_4.BackgroundImage"), System.Drawing.Image)
        Me.TabG_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_4.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_4.FlatAppearance.BorderSize = 2
        Me.TabG_4.Location = New System.Drawing.Point(404, 39)
        Me.TabG_4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_4.Name = "TabG_4"
        Me.TabG_4.Size = New System.Drawing.Size(88, 39)
        Me.TabG_4.TabIndex = 71
        Me.TabG_4.Tag = "4"
        Me.ToolTip.SetToolTip(Me.TabG_4, "Fabric Power/Communications")
        Me.TabG_4.UseVisualStyleBackColor = False
        '
        'TabG_2
        '
        Me.TabG_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_2.BackgroundImage = CType(resources.GetObject("TabG_2.BackgroundImage"), System.Drawing.Image)
        Me.TabG_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_2.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_2.FlatAppearance.BorderSize = 2
        Me.TabG_2.Location = New System.Drawing.Point(668, 39)
        Me.TabG_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_2.Name = "TabG_2"
        Me.TabG_2.Size = New System.Drawing.Size(88, 39)
        Me.TabG_2.TabIndex = 79
        Me.TabG_2.Tag = "2"
        Me.ToolTip.SetToolTip(Me.TabG_2, "Accessory")
        Me.TabG_2.UseVisualStyleBackColor = True
        '
        'TabG_1
        '
        Me.TabG_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_1.BackgroundImage = CType(resources.GetObject("TabG_1.BackgroundImage"), System.Drawing.Image)
        Me.TabG_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_1.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_1.FlatAppearance.BorderSize = 2
        Me.TabG_1.Location = New System.Drawing.Point(404, 0)
        Me.TabG_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_1.Name = "TabG_1"
        Me.TabG_1.Size = New System.Drawing.Size(88, 39)
        Me.TabG_1.TabIndex = 66
        Me.TabG_1.Tag = "1"
        Me.ToolTip.SetToolTip(Me.TabG_1, "Fabric")
        Me.TabG_1.UseVisualStyleBackColor = True
        '
        'TabG_5
        '
        Me.TabG_5.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_5.BackgroundImage = CType(resources.GetObject("TabG_5.BackgroundImage"), System.Drawing.Image)
        Me.TabG_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_5.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_5.FlatAppearance.BorderSize = 2
        Me.TabG_5.Location = New System.Drawing.Point(580, 0)
        Me.TabG_5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_5.Name = "TabG_5"
        Me.TabG_5.Size = New System.Drawing.Size(88, 39)
        Me.TabG_5.TabIndex = 78
        Me.TabG_5.Tag = "5"
        Me.ToolTip.SetToolTip(Me.TabG_5, "Metal Fascias")
        Me.TabG_5.UseVisualStyleBackColor = True
        '
        'TabG_10
        '
        Me.TabG_10.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_10.BackColor = System.Drawing.SystemColors.Control
        Me.TabG_10.BackgroundImage = CType(resources.GetObject("TabG_10.BackgroundImage"), System.Drawing.Image)
        Me.TabG_10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_10.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_10.FlatAppearance.BorderSize = 2
        Me.TabG_10.Location = New System.Drawing.Point(800, 340)
        Me.TabG_10.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_10.Name = "TabG_10"
        Me.TabG_10.Size = New System.Drawing.Size(47, 85)
        Me.TabG_10.TabIndex = 74
        Me.TabG_10.Tag = "10"
        Me.ToolTip.SetToolTip(Me.TabG_10, "Add-On Windows")
        Me.TabG_10.UseVisualStyleBackColor = False
        Me.TabG_10.Visible = False
        '
        'TabG_11
        '
        Me.TabG_11.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_11.BackColor = System.Drawing.SystemColors.Control
        Me.TabG_11.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_11.FlatAppearance.BorderSize = 2
        Me.TabG_11.Location = New System.Drawing.Point(797, 340)
        Me.TabG_11.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_11.Name = "TabG_11"
        Me.TabG_11.Size = New System.Drawing.Size(47, 85)
        Me.TabG_11.TabIndex = 73
        Me.TabG_11.Tag = "11"
        Me.ToolTip.SetToolTip(Me.TabG_11, "Flush Full-Height Windows")
        Me.TabG_11.UseVisualStyleBackColor = False
        Me.TabG_11.Visible = False
        '
        'TabG_0
        '
        Me.TabG_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_0.BackgroundImage = CType(resources.GetObject("TabG_0.BackgroundImage"), System.Drawing.Image)
        Me.TabG_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_0.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_0.FlatAppearance.BorderSize = 2
        Me.TabG_0.Location = New System.Drawing.Point(492, 0)
        Me.TabG_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_0.Name = "TabG_0"
        Me.TabG_0.Size = New System.Drawing.Size(88, 39)
        Me.TabG_0.TabIndex = 70
        Me.TabG_0.Tag = "0"
        Me.ToolTip.SetToolTip(Me.TabG_0, "Solid Fascias")
        Me.TabG_0.UseVisualStyleBackColor = True
        '
        'TabG_6
        '
        Me.TabG_6.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_6.BackgroundImage = CType(resources.GetObject("TabG_6.BackgroundImage"), System.Drawing.Image)
        Me.TabG_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_6.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_6.FlatAppearance.BorderSize = 2
        Me.TabG_6.Location = New System.Drawing.Point(492, 39)
        Me.TabG_6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_6.Name = "TabG_6"
        Me.TabG_6.Size = New System.Drawing.Size(88, 39)
        Me.TabG_6.TabIndex = 69
        Me.TabG_6.Tag = "6"
        Me.ToolTip.SetToolTip(Me.TabG_6, "Solid Power/Communications")
        Me.TabG_6.UseVisualStyleBackColor = True
        '
        'TabG_8
        '
        Me.TabG_8.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_8.BackgroundImage = CType(resources.GetObject("TabG_8.BackgroundImage"), System.Drawing.Image)
        Me.TabG_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_8.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_8.FlatAppearance.BorderSize = 2
        Me.TabG_8.Location = New System.Drawing.Point(580, 39)
        Me.TabG_8.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_8.Name = "TabG_8"
        Me.TabG_8.Size = New System.Drawing.Size(88, 39)
        Me.TabG_8.TabIndex = 68
        Me.TabG_8.Tag = "8"
        Me.ToolTip.SetToolTip(Me.TabG_8, "Metal Power/Communications")
        Me.TabG_8.UseVisualStyleBackColor = True
        '
        'TabG_3
        '
        Me.TabG_3.Appearance = System.Windows.Forms.Appearance.Button
    End Sub

End Class
