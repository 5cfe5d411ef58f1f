Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.MnuToolBar = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.btOpen = New System.Windows.Forms.ToolStripButton
        Me.btSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btPrintpreview = New System.Windows.Forms.ToolStripButton
        Me.btPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.btPN = New System.Windows.Forms.ToolStripButton
        Me.btGraphic = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.btOnTop = New System.Windows.Forms.ToolStripButton
        Me.btCatalogView = New System.Windows.Forms.ToolStripButton
        Me.btStatus = New System.Windows.Forms.ToolStripButton
        Me.btToolTip = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.btHelp = New System.Windows.Forms.ToolStripButton
        Me.btExit = New System.Windows.Forms.ToolStripButton
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stbFormate = New System.Windows.Forms.ToolStripStatusLabel
        Me.picStatusBarColor = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImport_Express = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImport_SIF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImport_Project = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPN = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGraphic = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStatusbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOnTop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPath = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowTip = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSIFOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSIFTag5SideLevel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSIFTag5Color = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSIFTag4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPanelOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRemoveTop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRemoveAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClearAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMatchOutToIn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlattened = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPanelMatrix = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPopupPanel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCPanel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCatalogView_Panel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCSpecial = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCRemoveSpecial = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCRemoveTop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCRemoveAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCClearAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCMatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCMatchOutToIn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.mnuPopupTile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTileColor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTileToDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDefaultToTile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditColor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCatalogView_Tile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPowerCommOption = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMakeSpecials = New System.Windows.Forms.ToolStripMenuItem
        Me.munRemoveSpecials = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuInsertTile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteTile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInput = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSolidStretch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWhiteboardTrayOption = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTileProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabG_13 = New System.Windows.Forms.RadioButton
        Me.TabG_12 = New System.Windows.Forms.RadioButton
        Me.TabG_7 = New System.Windows.Forms.RadioButton
        Me.TabG_4 = New System.Windows.Forms.RadioButton
        Me.TabG_2 = New System.Windows.Forms.RadioButton
        Me.TabG_1 = New System.Windows.Forms.RadioButton
        Me.TabG_5 = New System.Windows.Forms.RadioButton
        Me.TabG_10 = New System.Windows.Forms.RadioButton
        Me.TabG_11 = New System.Windows.Forms.RadioButton
        Me.TabG_0 = New System.Windows.Forms.RadioButton
        Me.TabG_6 = New System.Windows.Forms.RadioButton
        Me.TabG_8 = New System.Windows.Forms.RadioButton
        Me.TabG_3 = New System.Windows.Forms.RadioButton
        Me.TABG_14 = New System.Windows.Forms.RadioButton
        Me.Tab_Page9 = New System.Windows.Forms.TabControl
        Me.tbUYPFR = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.Ex_FlushGlassInset_Panel2 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Ex_FlushGlassInset_Panel1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Ex_FlushGlassInset_Panel0 = New System.Windows.Forms.PictureBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.tbUYPER = New System.Windows.Forms.TabPage
        Me.Ex_ElevatedGlassInset_Panel1 = New System.Windows.Forms.PictureBox
        Me.Ex_ElevatedGlassInset_Panel2 = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Ex_ElevatedGlassInset_Panel0 = New System.Windows.Forms.PictureBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.tbUYPCR = New System.Windows.Forms.TabPage
        Me.Ex_ConvertibleGlassInset_Panel2 = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Ex_ConvertibleGlassInset_Panel1 = New System.Windows.Forms.PictureBox
        Me.Ex_ConvertibleGlassInset_Panel0 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Tab_Page14 = New System.Windows.Forms.TabControl
        Me.tbUNPFR = New System.Windows.Forms.TabPage
        Me.Label93 = New System.Windows.Forms.Label
        Me.Ex_Flush_Wall2 = New System.Windows.Forms.PictureBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.Ex_Flush_Wall3 = New System.Windows.Forms.PictureBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Ex_Flush_Wall1 = New System.Windows.Forms.PictureBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.Ex_Flush_Wall0 = New System.Windows.Forms.PictureBox
        Me.tbUNPER = New System.Windows.Forms.TabPage
        Me.Label100 = New System.Windows.Forms.Label
        Me.Ex_Elevated_Wall1 = New System.Windows.Forms.PictureBox
        Me.Ex_Elevated_Wall2 = New System.Windows.Forms.PictureBox
        Me.Ex_Elevated_Wall3 = New System.Windows.Forms.PictureBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Ex_Elevated_Wall0 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.tbUNPC = New System.Windows.Forms.TabPage
        Me.Ex_Convertible_Wall2 = New System.Windows.Forms.PictureBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Ex_Convertible_Wall1 = New System.Windows.Forms.PictureBox
        Me.Ex_Convertible_Wall0 = New System.Windows.Forms.PictureBox
        Me.Ex_Convertible_Wall3 = New System.Windows.Forms.PictureBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.TabG_15 = New System.Windows.Forms.RadioButton
        Me.TabG_9 = New System.Windows.Forms.RadioButton
        Me.Ex_SingleGlazedL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedL5 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedL3 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedL0 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedD1 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedD3 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedD0 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedD4 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedD2 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedD5 = New TALVELIO.v8.TDIPAD
        Me.Ex_SingleGlazedL4_1 = New TALVELIO.v8.TDIPAD
        Me.pnlGroup = New System.Windows.Forms.Panel
        Me.pnlDesign = New System.Windows.Forms.Panel
        Me.lblPanelType = New System.Windows.Forms.Label
        Me.picHeightBox = New System.Windows.Forms.Panel
        Me.lblTotalHeight = New System.Windows.Forms.Label
        Me.lblBaseHeight = New System.Windows.Forms.Label
        Me.LabelBaseHeight = New System.Windows.Forms.Label
        Me.lblNumberOfAddOn = New System.Windows.Forms.Label
        Me.lblAddOnHeight = New System.Windows.Forms.Label
        Me.LabelTotalHeight = New System.Windows.Forms.Label
        Me.LabelStackHeight = New System.Windows.Forms.Label
        Me.pnlType = New System.Windows.Forms.Panel
        Me.outsidePic_0 = New System.Windows.Forms.PictureBox
        Me.OutsidePanel_1 = New System.Windows.Forms.Panel
        Me.outsidePic_1 = New System.Windows.Forms.PictureBox
        Me.lblPanelOut1 = New System.Windows.Forms.Label
        Me.OutsidePanel_raceway = New System.Windows.Forms.Panel
        Me.InsidePanel_raceway = New System.Windows.Forms.Panel
        Me.lblInside = New System.Windows.Forms.Label
        Me.InsidePanel_1 = New System.Windows.Forms.Panel
        Me.lblOutside = New System.Windows.Forms.Label
        Me.InsidePanel_0 = New System.Windows.Forms.Panel
        Me.lblInsidePanelBar = New System.Windows.Forms.Label
        Me.MarkInside_3 = New System.Windows.Forms.Label
        Me.MarkInside_2 = New System.Windows.Forms.Label
        Me.MarkInside_1 = New System.Windows.Forms.Label
        Me.lblInMark3 = New System.Windows.Forms.Label
        Me.OutsidePanel_0 = New System.Windows.Forms.Panel
        Me.lblOutsidePanelBar = New System.Windows.Forms.Label
        Me.MarkOutside_1 = New System.Windows.Forms.Label
        Me.MarkOutside_3 = New System.Windows.Forms.Label
        Me.MarkOutside_2 = New System.Windows.Forms.Label
        Me.lblOutMark3 = New System.Windows.Forms.Label
        Me.lblPanelOut0 = New System.Windows.Forms.Label
        Me.lblTopTrimText = New System.Windows.Forms.Label
        Me.lblToptrim = New System.Windows.Forms.Label
        Me.picTopTrimOption = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlProperty = New System.Windows.Forms.FlowLayoutPanel
        Me.Label115 = New System.Windows.Forms.Label
        Me.cboTypes = New System.Windows.Forms.ComboBox
        Me.Label146 = New System.Windows.Forms.Label
        Me.txtPanelTypeDescription = New System.Windows.Forms.TextBox
        Me.tlbPanelType = New System.Windows.Forms.ToolStrip
        Me.btnOpenPanelType = New System.Windows.Forms.ToolStripButton
        Me.btnSavePanelType = New System.Windows.Forms.ToolStripButton
        Me.btnPreviewPanelType = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.mnuDeleteType = New System.Windows.Forms.ToolStripButton
        Me.mnuRefreshType = New System.Windows.Forms.ToolStripButton
        Me.C1DockingTab = New C1.Win.Command.C1DockingTab
        Me.c1dtpPanelTypes = New C1.Win.Command.C1DockingTabPage
        Me.lstTypesList = New System.Windows.Forms.ListBox
        Me.c1dtpProperties = New C1.Win.Command.C1DockingTabPage
        Me.lblProperties = New System.Windows.Forms.Label
        Me.PanelPropertyGrid = New System.Windows.Forms.PropertyGrid
        Me.ToptrimPropertyGrid = New System.Windows.Forms.PropertyGrid
        Me.ElementPropertyGrid = New System.Windows.Forms.PropertyGrid
        Me.Tab_Page0 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Ex_Solid9 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid8 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid7 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid6 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid5 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid4 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid3 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid2 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid1 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid0 = New TALVELIO.v8.TDIPAD
        Me.Label60 = New System.Windows.Forms.Label
        Me.Ex_Solid27 = New TALVELIO.v8.TDIPAD
        Me.Ex_Solid21 = New TALVELIO.v8.TDIPAD
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.Label114 = New System.Windows.Forms.Label
        Me.Ex_FullHeightSolid1 = New TALVELIO.v8.TDIPAD
        Me.Ex_FullHeightSolid0 = New TALVELIO.v8.TDIPAD
        Me.TabPage37 = New System.Windows.Forms.TabPage
        Me.Ex_SolidA35 = New TALVELIO.v8.TDIPAD
        Me.Label233 = New System.Windows.Forms.Label
        Me.Ex_SolidA41 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidA6 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidA21 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidA27 = New TALVELIO.v8.TDIPAD
        Me.TabPage22 = New System.Windows.Forms.TabPage
        Me.Ex_StretchSolid41 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolid35 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolid27 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolid28 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolid22 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolid6 = New TALVELIO.v8.TDIPAD
        Me.Label53 = New System.Windows.Forms.Label
        Me.Ex_StretchSolid21 = New TALVELIO.v8.TDIPAD
        Me.TabPage23 = New System.Windows.Forms.TabPage
        Me.Ex_StretchSolidA35 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolidA41 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolidA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolidA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolidA21 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolidA27 = New TALVELIO.v8.TDIPAD
        Me.Ex_StretchSolidA6 = New TALVELIO.v8.TDIPAD
        Me.Label52 = New System.Windows.Forms.Label
        Me.Tab_Page8 = New System.Windows.Forms.TabControl
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Ex_MetalPowerL4 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerL35 = New TALVELIO.v8.TDIPAD
        Me.Label42 = New System.Windows.Forms.Label
        Me.Ex_MetalPowerL28 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerL27 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerL0 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerL21 = New TALVELIO.v8.TDIPAD
        Me.TabPage29 = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.Ex_MetalPowerA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerA21 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerA27 = New TALVELIO.v8.TDIPAD
        Me.TabPage32 = New System.Windows.Forms.TabPage
        Me.TabControl4 = New System.Windows.Forms.TabControl
        Me.TabPage45 = New System.Windows.Forms.TabPage
        Me.Label44 = New System.Windows.Forms.Label
        Me.Ex_MetalPowerIntL4 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntL0 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntL3 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntL27 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntL21 = New TALVELIO.v8.TDIPAD
        Me.TabPage44 = New System.Windows.Forms.TabPage
        Me.Label45 = New System.Windows.Forms.Label
        Me.Ex_MetalPowerIntA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntA27 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalPowerIntA21 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page4 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl7 = New System.Windows.Forms.TabControl
        Me.TabPage49 = New System.Windows.Forms.TabPage
        Me.Ex_TackPowerL41 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL35 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL3 = New TALVELIO.v8.TDIPAD
        Me.Label35 = New System.Windows.Forms.Label
        Me.Ex_TackPowerL0 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL4 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL21 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerL27 = New TALVELIO.v8.TDIPAD
        Me.TabPage48 = New System.Windows.Forms.TabPage
        Me.Label40 = New System.Windows.Forms.Label
        Me.Ex_TackPowerA35 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerA21 = New TALVELIO.v8.TDIPAD
        Me.TabPage27 = New System.Windows.Forms.TabPage
        Me.TabControl6 = New System.Windows.Forms.TabControl
        Me.TabPage31 = New System.Windows.Forms.TabPage
        Me.Ex_TackPowerIntL3 = New TALVELIO.v8.TDIPAD
        Me.Label50 = New System.Windows.Forms.Label
        Me.Ex_TackPowerIntL21 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntL0 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntL4 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntL27 = New TALVELIO.v8.TDIPAD
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label51 = New System.Windows.Forms.Label
        Me.Ex_TackPowerInt35 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntA21 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackPowerIntA28 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page6 = New System.Windows.Forms.TabControl
        Me.TabPage28 = New System.Windows.Forms.TabPage
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage40 = New System.Windows.Forms.TabPage
        Me.Ex_SolidPowerD41 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD35 = New TALVELIO.v8.TDIPAD
        Me.Label32 = New System.Windows.Forms.Label
        Me.Ex_SolidPowerD4 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD0 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD3 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD1 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD27 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD2 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerD21 = New TALVELIO.v8.TDIPAD
        Me.TabPage41 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.EX_SolidPowerUAE28 = New TALVELIO.v8.TDIPAD
        Me.EX_SolidPowerUAE27 = New TALVELIO.v8.TDIPAD
        Me.EX_SolidPowerUAE22 = New TALVELIO.v8.TDIPAD
        Me.EX_SolidPowerUAE21 = New TALVELIO.v8.TDIPAD
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage42 = New System.Windows.Forms.TabPage
        Me.Label46 = New System.Windows.Forms.Label
        Me.Ex_SolidPowerIntD3 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntD4 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntD0 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntD1 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntD2 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntD27 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntD21 = New TALVELIO.v8.TDIPAD
        Me.TabPage43 = New System.Windows.Forms.TabPage
        Me.Label49 = New System.Windows.Forms.Label
        Me.Ex_SolidPowerIntA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntA27 = New TALVELIO.v8.TDIPAD
        Me.Ex_SolidPowerIntA21 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page5 = New System.Windows.Forms.TabControl
        Me.TabPage25 = New System.Windows.Forms.TabPage
        Me.Ex_Metal35 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal37 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal8 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal7 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal4 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal2 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal0 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal6 = New TALVELIO.v8.TDIPAD
        Me.Label12 = New System.Windows.Forms.Label
        Me.Ex_Metal1 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal3 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal27 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal5 = New TALVELIO.v8.TDIPAD
        Me.Ex_Metal21 = New TALVELIO.v8.TDIPAD
        Me.TabPage30 = New System.Windows.Forms.TabPage
        Me.Label236 = New System.Windows.Forms.Label
        Me.Ex_MetalA28 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalA21 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalA6 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalA27 = New TALVELIO.v8.TDIPAD
        Me.Ex_MetalA35 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page12 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label158 = New System.Windows.Forms.Label
        Me.Ex_FBaseFeedL0 = New TALVELIO.v8.TDIPAD
        Me.TabPage34 = New System.Windows.Forms.TabPage
        Me.Label113 = New System.Windows.Forms.Label
        Me.Ex_MBaseFeedL0 = New TALVELIO.v8.TDIPAD
        Me.TabPage35 = New System.Windows.Forms.TabPage
        Me.Label240 = New System.Windows.Forms.Label
        Me.Ex_FBaseFeedA0 = New TALVELIO.v8.TDIPAD
        Me.TabPage39 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Ex_MBaseFeedA0 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page2 = New System.Windows.Forms.TabControl
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Ex_AccessoryD0 = New TALVELIO.v8.TDIPAD
        Me.Label91 = New System.Windows.Forms.Label
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.Label90 = New System.Windows.Forms.Label
        Me.Ex_AccessoryL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_AccessoryL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_AccessoryL0 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page7 = New System.Windows.Forms.TabControl
        Me.tabSingleGlazedL = New System.Windows.Forms.TabPage
        Me.Label181 = New System.Windows.Forms.Label
        Me.TabPage33 = New System.Windows.Forms.TabPage
        Me.Label261 = New System.Windows.Forms.Label
        Me.tabDoubleGlazedL = New System.Windows.Forms.TabPage
        Me.Label191 = New System.Windows.Forms.Label
        Me.Ex_DoubleGlazedL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedL5 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedL4 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedL3 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedL0 = New TALVELIO.v8.TDIPAD
        Me.TabPage36 = New System.Windows.Forms.TabPage
        Me.Label87 = New System.Windows.Forms.Label
        Me.Ex_DoubleGlazedD4 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedD5 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedD3 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedD1 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedD2 = New TALVELIO.v8.TDIPAD
        Me.Ex_DoubleGlazedD0 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page3 = New System.Windows.Forms.TabControl
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.Ex_WhiteboardD3 = New TALVELIO.v8.TDIPAD
        Me.Ex_WhiteboardD2 = New TALVELIO.v8.TDIPAD
        Me.Ex_WhiteboardD1 = New TALVELIO.v8.TDIPAD
        Me.Ex_WhiteboardD0 = New TALVELIO.v8.TDIPAD
        Me.Label88 = New System.Windows.Forms.Label
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.Label175 = New System.Windows.Forms.Label
        Me.Ex_WhiteboardL3 = New TALVELIO.v8.TDIPAD
        Me.Ex_WhiteboardL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_WhiteboardL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_WhiteboardL0 = New TALVELIO.v8.TDIPAD
        Me.Tab_Page15 = New System.Windows.Forms.TabControl
        Me.tbUAFFR = New System.Windows.Forms.TabPage
        Me.Label66 = New System.Windows.Forms.Label
        Me.Ex_Flush_Panel0 = New System.Windows.Forms.PictureBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.tbUAFER = New System.Windows.Forms.TabPage
        Me.Label65 = New System.Windows.Forms.Label
        Me.Ex_Elevated_Panel0 = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.tbUAFCR = New System.Windows.Forms.TabPage
        Me.Label71 = New System.Windows.Forms.Label
        Me.Ex_Convertible_Panel0 = New System.Windows.Forms.PictureBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.Tab_Page11 = New System.Windows.Forms.TabControl
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.Ex_FlushSglWindow3 = New System.Windows.Forms.PictureBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Ex_FlushSglWindow1 = New System.Windows.Forms.PictureBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Ex_FlushSglWindow0 = New System.Windows.Forms.PictureBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Ex_FlushSglWindow2 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Ex_FlushDblWindow3 = New System.Windows.Forms.PictureBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Ex_FlushDblWindow1 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Ex_FlushDblWindow0 = New System.Windows.Forms.PictureBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Ex_FlushDblWindow2 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Tab_Page13 = New System.Windows.Forms.TabControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Ex_ElevatedWindow3 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Ex_ElevatedWindow1 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Ex_ElevatedWindow0 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Ex_ElevatedWindow2 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Ex_ElevatedDblWindow3 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Ex_ElevatedDblWindow1 = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Ex_ElevatedDblWindow0 = New System.Windows.Forms.PictureBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Ex_ElevatedDblWindow2 = New System.Windows.Forms.PictureBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Tab_Page10 = New System.Windows.Forms.TabControl
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.Label92 = New System.Windows.Forms.Label
        Me.lblAddOnSGNumber5 = New System.Windows.Forms.Label
        Me.lblAddOnSGNumber4 = New System.Windows.Forms.Label
        Me.lblAddOnSGNumber3 = New System.Windows.Forms.Label
        Me.lblAddOnSGNumber2 = New System.Windows.Forms.Label
        Me.lblAddOnSGNumber1 = New System.Windows.Forms.Label
        Me.lblAddOnSGNumber0 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Ex_AddOnWinSgl_5 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinSgl_4 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinSgl_3 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinSgl_2 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinSgl_1 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinSgl_0 = New System.Windows.Forms.PictureBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.lblAddonSep2 = New System.Windows.Forms.Label
        Me.lblAddOnSep1 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.lblAddOnDGNumber5 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.lblAddOnDGNumber4 = New System.Windows.Forms.Label
        Me.lblAddOnDGNumber3 = New System.Windows.Forms.Label
        Me.lblAddOnDGNumber2 = New System.Windows.Forms.Label
        Me.lblAddOnDGNumber1 = New System.Windows.Forms.Label
        Me.lblAddOnDGNumber0 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Ex_AddOnWinDbl_5 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinDbl_4 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinDbl_3 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinDbl_2 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinDbl_1 = New System.Windows.Forms.PictureBox
        Me.Ex_AddOnWinDbl_0 = New System.Windows.Forms.PictureBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Tab_Page1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Ex_TackD6 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackD5 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackD4 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackD3 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackD2 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackD1 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackD0 = New TALVELIO.v8.TDIPAD
        Me.Label83 = New System.Windows.Forms.Label
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.Ex_TackL41 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL35 = New TALVELIO.v8.TDIPAD
        Me.Label136 = New System.Windows.Forms.Label
        Me.Ex_TackL9 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL8 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL7 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL6 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL5 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL4 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL3 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL2 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL1 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL0 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL27 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackL21 = New TALVELIO.v8.TDIPAD
        Me.TabPage38 = New System.Windows.Forms.TabPage
        Me.Label239 = New System.Windows.Forms.Label
        Me.Ex_TackA35 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackA6 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackA22 = New TALVELIO.v8.TDIPAD
        Me.Ex_TackA21 = New TALVELIO.v8.TDIPAD
        Me.MnuToolBar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.mnuPopupPanel.SuspendLayout()
        Me.mnuPopupTile.SuspendLayout()
        Me.Tab_Page9.SuspendLayout()
        Me.tbUYPFR.SuspendLayout()
        CType(Me.Ex_FlushGlassInset_Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushGlassInset_Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushGlassInset_Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbUYPER.SuspendLayout()
        CType(Me.Ex_ElevatedGlassInset_Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedGlassInset_Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedGlassInset_Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbUYPCR.SuspendLayout()
        CType(Me.Ex_ConvertibleGlassInset_Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ConvertibleGlassInset_Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ConvertibleGlassInset_Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page14.SuspendLayout()
        Me.tbUNPFR.SuspendLayout()
        CType(Me.Ex_Flush_Wall2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Flush_Wall3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Flush_Wall1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Flush_Wall0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbUNPER.SuspendLayout()
        CType(Me.Ex_Elevated_Wall1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Elevated_Wall2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Elevated_Wall3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Elevated_Wall0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbUNPC.SuspendLayout()
        CType(Me.Ex_Convertible_Wall2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Convertible_Wall1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Convertible_Wall0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Convertible_Wall3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        Me.pnlDesign.SuspendLayout()
        Me.picHeightBox.SuspendLayout()
        Me.pnlType.SuspendLayout()
        CType(Me.outsidePic_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OutsidePanel_1.SuspendLayout()
        CType(Me.outsidePic_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InsidePanel_0.SuspendLayout()
        Me.OutsidePanel_0.SuspendLayout()
        CType(Me.picTopTrimOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProperty.SuspendLayout()
        Me.tlbPanelType.SuspendLayout()
        CType(Me.C1DockingTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab.SuspendLayout()
        Me.c1dtpPanelTypes.SuspendLayout()
        Me.c1dtpProperties.SuspendLayout()
        Me.Tab_Page0.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage37.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.TabPage23.SuspendLayout()
        Me.Tab_Page8.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.TabPage32.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage45.SuspendLayout()
        Me.TabPage44.SuspendLayout()
        Me.Tab_Page4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl7.SuspendLayout()
        Me.TabPage49.SuspendLayout()
        Me.TabPage48.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.TabControl6.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Tab_Page6.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage40.SuspendLayout()
        Me.TabPage41.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage42.SuspendLayout()
        Me.TabPage43.SuspendLayout()
        Me.Tab_Page5.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.Tab_Page12.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage34.SuspendLayout()
        Me.TabPage35.SuspendLayout()
        Me.TabPage39.SuspendLayout()
        Me.Tab_Page2.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.Tab_Page7.SuspendLayout()
        Me.tabSingleGlazedL.SuspendLayout()
        Me.TabPage33.SuspendLayout()
        Me.tabDoubleGlazedL.SuspendLayout()
        Me.TabPage36.SuspendLayout()
        Me.Tab_Page3.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.Tab_Page15.SuspendLayout()
        Me.tbUAFFR.SuspendLayout()
        CType(Me.Ex_Flush_Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbUAFER.SuspendLayout()
        CType(Me.Ex_Elevated_Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbUAFCR.SuspendLayout()
        CType(Me.Ex_Convertible_Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page11.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        CType(Me.Ex_FlushSglWindow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushSglWindow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushSglWindow0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushSglWindow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.Ex_FlushDblWindow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushDblWindow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushDblWindow0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_FlushDblWindow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page13.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.Ex_ElevatedWindow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedWindow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedWindow0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedWindow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.Ex_ElevatedDblWindow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedDblWindow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedDblWindow0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ElevatedDblWindow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page10.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        CType(Me.Ex_AddOnWinSgl_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinSgl_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinSgl_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinSgl_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinSgl_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinSgl_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.Ex_AddOnWinDbl_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinDbl_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinDbl_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinDbl_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinDbl_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddOnWinDbl_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage38.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuToolBar
        '
        Me.MnuToolBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MnuToolBar.AutoSize = False
        Me.MnuToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.MnuToolBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MnuToolBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.btOpen, Me.btSave, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.btPrintpreview, Me.btPrint, Me.ToolStripSeparator19, Me.btPN, Me.btGraphic, Me.ToolStripSeparator20, Me.btOnTop, Me.btCatalogView, Me.btStatus, Me.btToolTip, Me.ToolStripSeparator21, Me.btHelp, Me.btExit})
        Me.MnuToolBar.Location = New System.Drawing.Point(0, 36)
        Me.MnuToolBar.Name = "MnuToolBar"
        Me.MnuToolBar.Size = New System.Drawing.Size(1083, 32)
        Me.MnuToolBar.TabIndex = 139
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 29)
        Me.ToolStripButton1.Tag = "New"
        Me.ToolStripButton1.ToolTipText = "New panel type"
        '
        'btOpen
        '
        Me.btOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpen.Image = CType(resources.GetObject("btOpen.Image"), System.Drawing.Image)
        Me.btOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOpen.ImageTransparentColor = System.Drawing.Color.White
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(23, 29)
        Me.btOpen.Tag = "Open"
        Me.btOpen.ToolTipText = "Open panel type"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = CType(resources.GetObject("btSave.Image"), System.Drawing.Image)
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.White
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(23, 29)
        Me.btSave.Tag = "Save"
        Me.btSave.ToolTipText = "Save panel type"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 29)
        Me.ToolStripButton4.Tag = "SaveAs"
        Me.ToolStripButton4.Text = "ToolStripButton1"
        Me.ToolStripButton4.ToolTipText = "Save As"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 32)
        '
        'btPrintpreview
        '
        Me.btPrintpreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintpreview.Image = CType(resources.GetObject("btPrintpreview.Image"), System.Drawing.Image)
        Me.btPrintpreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintpreview.ImageTransparentColor = System.Drawing.Color.White
        Me.btPrintpreview.Name = "btPrintpreview"
        Me.btPrintpreview.Size = New System.Drawing.Size(23, 29)
        Me.btPrintpreview.Tag = "Preview"
        Me.btPrintpreview.Text = "Preview Panel Type"
        Me.btPrintpreview.ToolTipText = "Preview Panel Type"
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = CType(resources.GetObject("btPrint.Image"), System.Drawing.Image)
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Lime
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(23, 29)
        Me.btPrint.Tag = "Print"
        Me.btPrint.ToolTipText = "Print.."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 32)
        '
        'btPN
        '
        Me.btPN.Checked = True
        Me.btPN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPN.Image = CType(resources.GetObject("btPN.Image"), System.Drawing.Image)
        Me.btPN.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPN.ImageTransparentColor = System.Drawing.Color.White
        Me.btPN.Name = "btPN"
        Me.btPN.Size = New System.Drawing.Size(23, 29)
        Me.btPN.Tag = "PN"
        Me.btPN.ToolTipText = "Show Part Number"
        '
        'btGraphic
        '
        Me.btGraphic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGraphic.Image = CType(resources.GetObject("btGraphic.Image"), System.Drawing.Image)
        Me.btGraphic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGraphic.ImageTransparentColor = System.Drawing.Color.Lime
        Me.btGraphic.Name = "btGraphic"
        Me.btGraphic.Size = New System.Drawing.Size(23, 29)
        Me.btGraphic.Tag = "Graph"
        Me.btGraphic.ToolTipText = "Show Graphic"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"

        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
        Me.InitializeComponentPart8()
        Me.InitializeComponentPart9()
        Me.InitializeComponentPart10()
        Me.InitializeComponentPart11()
        Me.InitializeComponentPart12()
        Me.InitializeComponentPart13()
        Me.InitializeComponentPart14()
        Me.InitializeComponentPart15()
        Me.InitializeComponentPart16()
        Me.InitializeComponentPart17()
        Me.InitializeComponentPart18()
    End Sub
End Class
