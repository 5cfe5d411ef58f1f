Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label268 = New System.Windows.Forms.Label
        Me._lblComm_3 = New System.Windows.Forms.Label
        Me.Ex_Standard3 = New System.Windows.Forms.PictureBox
        Me._lblComm_18 = New System.Windows.Forms.Label
        Me.Ex_Standard0 = New System.Windows.Forms.PictureBox
        Me._lblComm_17 = New System.Windows.Forms.Label
        Me.Ex_Standard1 = New System.Windows.Forms.PictureBox
        Me._lblComm_20 = New System.Windows.Forms.Label
        Me.Ex_Standard2 = New System.Windows.Forms.PictureBox
        Me.Semi_Segmented = New System.Windows.Forms.TabPage
        Me.Paneloptions3 = New System.Windows.Forms.PictureBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Ex_Semi_Segmented3 = New System.Windows.Forms.PictureBox
        Me.Segmented = New System.Windows.Forms.TabPage
        Me.Paneloptions0 = New System.Windows.Forms.PictureBox
        Me.Ex_Segmented4 = New System.Windows.Forms.PictureBox
        Me.Ex_Segmented0 = New System.Windows.Forms.PictureBox
        Me.Label252 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Ex_Segmented2 = New System.Windows.Forms.PictureBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.Ex_Segmented3 = New System.Windows.Forms.PictureBox
        Me.Ex_Segmented1 = New System.Windows.Forms.PictureBox
        Me.Segmented_Rail = New System.Windows.Forms.TabPage
        Me.Paneloptions4 = New System.Windows.Forms.PictureBox
        Me.Ex_SegmentedRail2 = New System.Windows.Forms.PictureBox
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.Ex_SegmentedRail3 = New System.Windows.Forms.PictureBox
        Me.Label190 = New System.Windows.Forms.Label
        Me.Ex_SegmentedRail0 = New System.Windows.Forms.PictureBox
        Me.Label189 = New System.Windows.Forms.Label
        Me.Ex_SegmentedRail1 = New System.Windows.Forms.PictureBox
        Me.Tab_Page16 = New System.Windows.Forms.TabControl
        Me.TabPage40 = New System.Windows.Forms.TabPage
        Me.TabControl10 = New System.Windows.Forms.TabControl
        Me.TabPage75 = New System.Windows.Forms.TabPage
        Me.Label280 = New System.Windows.Forms.Label
        Me.ex_Metal6 = New System.Windows.Forms.PictureBox
        Me.ex_Metal5 = New System.Windows.Forms.PictureBox
        Me.ex_Metal0 = New System.Windows.Forms.PictureBox
        Me.Label281 = New System.Windows.Forms.Label
        Me.Label289 = New System.Windows.Forms.Label
        Me.ex_Metal2 = New System.Windows.Forms.PictureBox
        Me.ex_Metal3 = New System.Windows.Forms.PictureBox
        Me.Label282 = New System.Windows.Forms.Label
        Me.Label288 = New System.Windows.Forms.Label
        Me.ex_Metal1 = New System.Windows.Forms.PictureBox
        Me.Label287 = New System.Windows.Forms.Label
        Me.ex_Metal8 = New System.Windows.Forms.PictureBox
        Me.Label284 = New System.Windows.Forms.Label
        Me.Label286 = New System.Windows.Forms.Label
        Me.ex_Metal12 = New System.Windows.Forms.PictureBox
        Me.ex_Metal10 = New System.Windows.Forms.PictureBox
        Me.Label285 = New System.Windows.Forms.Label
        Me.TabPage76 = New System.Windows.Forms.TabPage
        Me.Label299 = New System.Windows.Forms.Label
        Me.Label290 = New System.Windows.Forms.Label
        Me.ex_Metal_CW12 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_CW0 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_CW2 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_CW3 = New System.Windows.Forms.PictureBox
        Me.Label291 = New System.Windows.Forms.Label
        Me.Label298 = New System.Windows.Forms.Label
        Me.ex_Metal_CW6 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_CW1 = New System.Windows.Forms.PictureBox
        Me.Label297 = New System.Windows.Forms.Label
        Me.ex_Metal_CW8 = New System.Windows.Forms.PictureBox
        Me.Label292 = New System.Windows.Forms.Label
        Me.Label296 = New System.Windows.Forms.Label
        Me.ex_Metal_CW10 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_CW5 = New System.Windows.Forms.PictureBox
        Me.Label295 = New System.Windows.Forms.Label
        Me.Label294 = New System.Windows.Forms.Label
        Me.Label283 = New System.Windows.Forms.Label
        Me.TabPage46 = New System.Windows.Forms.TabPage
        Me.TabControl11 = New System.Windows.Forms.TabControl
        Me.TabPage77 = New System.Windows.Forms.TabPage
        Me.Label312 = New System.Windows.Forms.Label
        Me.ex_Metal_FS7 = New System.Windows.Forms.PictureBox
        Me.Label302 = New System.Windows.Forms.Label
        Me.ex_Metal_FS4 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_FS14 = New System.Windows.Forms.PictureBox
        Me.Label301 = New System.Windows.Forms.Label
        Me.Label304 = New System.Windows.Forms.Label
        Me.ex_Metal_FS11 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_FS9 = New System.Windows.Forms.PictureBox
        Me.Label300 = New System.Windows.Forms.Label
        Me.TabPage78 = New System.Windows.Forms.TabPage
        Me.Label184 = New System.Windows.Forms.Label
        Me.ex_Metal_FC14 = New System.Windows.Forms.PictureBox
        Me.Label305 = New System.Windows.Forms.Label
        Me.ex_Metal_FSC4 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_FSC7 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_FSC11 = New System.Windows.Forms.PictureBox
        Me.Label306 = New System.Windows.Forms.Label
        Me.ex_Metal_FSC9 = New System.Windows.Forms.PictureBox
        Me.Label309 = New System.Windows.Forms.Label
        Me.Label307 = New System.Windows.Forms.Label
        Me.Label308 = New System.Windows.Forms.Label
        Me.TabPage47 = New System.Windows.Forms.TabPage
        Me.TabControl19 = New System.Windows.Forms.TabControl
        Me.TabPage93 = New System.Windows.Forms.TabPage
        Me.Label385 = New System.Windows.Forms.Label
        Me.ex_Metal_Power1 = New System.Windows.Forms.PictureBox
        Me.Label272 = New System.Windows.Forms.Label
        Me.Label265 = New System.Windows.Forms.Label
        Me.ex_Metal_Power2 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_Power5 = New System.Windows.Forms.PictureBox
        Me.Label178 = New System.Windows.Forms.Label
        Me.ex_Metal_Power6 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_Power3 = New System.Windows.Forms.PictureBox
        Me.Label264 = New System.Windows.Forms.Label
        Me.Label271 = New System.Windows.Forms.Label
        Me.ex_Metal_Power10 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_Power8 = New System.Windows.Forms.PictureBox
        Me.Label179 = New System.Windows.Forms.Label
        Me.TabPage94 = New System.Windows.Forms.TabPage
        Me.Label386 = New System.Windows.Forms.Label
        Me.ex_Metal_Power_CW1 = New System.Windows.Forms.PictureBox
        Me.Label387 = New System.Windows.Forms.Label
        Me.Label388 = New System.Windows.Forms.Label
        Me.ex_Metal_Power_CW2 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_Power_CW5 = New System.Windows.Forms.PictureBox
        Me.Label389 = New System.Windows.Forms.Label
        Me.ex_Metal_Power_CW6 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_Power_CW3 = New System.Windows.Forms.PictureBox
        Me.Label394 = New System.Windows.Forms.Label
        Me.Label443 = New System.Windows.Forms.Label
        Me.ex_Metal_Power_CW10 = New System.Windows.Forms.PictureBox
        Me.ex_Metal_Power_CW8 = New System.Windows.Forms.PictureBox
        Me.Label446 = New System.Windows.Forms.Label
        Me.Label267 = New System.Windows.Forms.Label
        Me.TabPage48 = New System.Windows.Forms.TabPage
        Me.TabControl12 = New System.Windows.Forms.TabControl
        Me.TabPage41 = New System.Windows.Forms.TabPage
        Me.Ex_Metal_Power_Floorflush7 = New System.Windows.Forms.PictureBox
        Me.Label330 = New System.Windows.Forms.Label
        Me.Label326 = New System.Windows.Forms.Label
        Me.Ex_Metal_Power_Floorflush4 = New System.Windows.Forms.PictureBox
        Me.Ex_Metal_Power_Floorflush14 = New System.Windows.Forms.PictureBox
        Me.Ex_Metal_Power_Floorflush11 = New System.Windows.Forms.PictureBox
        Me.Label327 = New System.Windows.Forms.Label
        Me.Ex_Metal_Power_Floorflush9 = New System.Windows.Forms.PictureBox
        Me.Label325 = New System.Windows.Forms.Label
        Me.Label328 = New System.Windows.Forms.Label
        Me.TabPage79 = New System.Windows.Forms.TabPage
        Me.Ex_Metal_Power_Floorflush_CW7 = New System.Windows.Forms.PictureBox
        Me.Label395 = New System.Windows.Forms.Label
        Me.Label397 = New System.Windows.Forms.Label
        Me.Ex_Metal_Power_Floorflush_CW4 = New System.Windows.Forms.PictureBox
        Me.Ex_Metal_Power_Floorflush_CW14 = New System.Windows.Forms.PictureBox
        Me.Ex_Metal_Power_Floorflush_CW11 = New System.Windows.Forms.PictureBox
        Me.Label399 = New System.Windows.Forms.Label
        Me.Ex_Metal_Power_Floorflush_CW9 = New System.Windows.Forms.PictureBox
        Me.Label400 = New System.Windows.Forms.Label
        Me.Label401 = New System.Windows.Forms.Label
        Me.Label329 = New System.Windows.Forms.Label
        Me.Tab_Page8 = New System.Windows.Forms.TabControl
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.Label30 = New System.Windows.Forms.Label
        Me.Ex_ArchGlazed15 = New System.Windows.Forms.PictureBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Ex_ArchGlazed30 = New System.Windows.Forms.PictureBox
        Me.Ex_ArchGlazed24 = New System.Windows.Forms.PictureBox
        Me.TabPage23 = New System.Windows.Forms.TabPage
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Ex_ArchGlazedSymmetric30 = New System.Windows.Forms.PictureBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Ex_ArchGlazedSymmetric24 = New System.Windows.Forms.PictureBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Ex_ArchGlazedSymmetric15 = New System.Windows.Forms.PictureBox
        Me.TabPage27 = New System.Windows.Forms.TabPage
        Me.Ex_ArchGlazedCorridor15 = New System.Windows.Forms.PictureBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Ex_ArchGlazedCorridor24 = New System.Windows.Forms.PictureBox
        Me.Ex_ArchGlazedCorridor30 = New System.Windows.Forms.PictureBox
        Me.TabPage35 = New System.Windows.Forms.TabPage
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Ex_DoubleArchGlazed24 = New System.Windows.Forms.PictureBox
        Me.Ex_DoubleArchGlazed15 = New System.Windows.Forms.PictureBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Ex_DoubleArchGlazed30 = New System.Windows.Forms.PictureBox
        Me.TabPage36 = New System.Windows.Forms.TabPage
        Me.Ex_DoubleArchGlazedSymmetric15 = New System.Windows.Forms.PictureBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Ex_DoubleArchGlazedSymmetric30 = New System.Windows.Forms.PictureBox
        Me.Ex_DoubleArchGlazedSymmetric24 = New System.Windows.Forms.PictureBox
        Me.TabPage37 = New System.Windows.Forms.TabPage
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Ex_ArchDoubleGlazedCorridor15 = New System.Windows.Forms.PictureBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.Ex_ArchDoubleGlazedCorridor30 = New System.Windows.Forms.PictureBox
        Me.Ex_ArchDoubleGlazedCorridor24 = New System.Windows.Forms.PictureBox
        Me.Tab_Page6 = New System.Windows.Forms.TabControl
        Me.PictureBox59 = New System.Windows.Forms.PictureBox
        CType(Me.Ex_laminate_CW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlush29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlush41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlush35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlush20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlushCW29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page3.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabControl26.SuspendLayout()
        Me.TabPage102.SuspendLayout()
        CType(Me.Ex_Whiteboard24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage103.SuspendLayout()
        CType(Me.Ex_Whiteboard_c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard_c5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard_c2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard_c10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard_c3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Whiteboard_c8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TabControl27.SuspendLayout()
        Me.TabPage104.SuspendLayout()
        CType(Me.Ex_WhiteboardNO24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage105.SuspendLayout()
        CType(Me.Ex_WhiteboardNO_C6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO_C10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO_C8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WhiteboardNO_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Accessory3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Accessory2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Accessory0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Internationai_Power9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Internationai_Power21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Internationai_Power30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Internationai_Power24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Internationai_Power15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlushCW20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlushCW35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_FloorFlushCW41, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page13.SuspendLayout()
        CType(Me.Ex_Baseboard3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_D12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_D10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        Me.TabControl14.SuspendLayout()
        Me.TabPage83.SuspendLayout()
        CType(Me.Ex_laminate15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage84.SuspendLayout()
        CType(Me.Ex_laminate_CW12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_laminate_CW6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page10.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl15.SuspendLayout()
        Me.TabPage85.SuspendLayout()
        CType(Me.Ex_Laminate_FloorFlush7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage86.SuspendLayout()
        CType(Me.Ex_Laminate_FloorFlush_CW7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush_CW4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush_CW9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush_CW14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Laminate_FloorFlush_CW11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage44.SuspendLayout()
        Me.TabControl16.SuspendLayout()
        Me.TabPage87.SuspendLayout()
        CType(Me.Ex_LaminatePower5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePower2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePower6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePower3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePower10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePower1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePower8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage88.SuspendLayout()
        CType(Me.Ex_LaminatePowerCW5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerCW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerCW6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerCW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerCW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerCW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerCW8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl17.SuspendLayout()
        Me.TabPage89.SuspendLayout()
        CType(Me.Ex_LaminatePowerF7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerF14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerF11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerF9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerF4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage90.SuspendLayout()
        CType(Me.Ex_LaminatePowerFC7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerFC14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerFC11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerFC9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_LaminatePowerFC4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl18.SuspendLayout()
        Me.TabPage91.SuspendLayout()
        CType(Me.ex_Monolithic_A10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_A12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage92.SuspendLayout()
        CType(Me.ex_Monolithic_ACW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_ACW12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_S12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_S10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page14.SuspendLayout()
        Me.TabPage54.SuspendLayout()
        Me.TabControl28.SuspendLayout()
        Me.TabPage106.SuspendLayout()
        Me.TabPage107.SuspendLayout()
        CType(Me.Ex_Accessory_CW0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Accessory_CW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Accessory_CW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EX_Monolithic_W_CW12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EX_Monolithic_W_CW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page9.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.TabControl20.SuspendLayout()
        Me.TabPage95.SuspendLayout()
        Me.TabPage96.SuspendLayout()
        CType(Me.Ex_Architectural_corridor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_corridor36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl21.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        CType(Me.Ex_Architectural_Floor29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_Floor41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_Floor35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Architectural_Floor20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage97.SuspendLayout()
        CType(Me.Ex_Arch_Floor_Corridor29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Arch_Floor_Corridor20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Arch_Floor_Corridor41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Arch_Floor_Corridor35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgKEBW.SuspendLayout()
        Me.TabControl24.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage100.SuspendLayout()
        CType(Me.Ex_Baseboard6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Baseboard5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Baseboard4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.TabControl22.SuspendLayout()
        Me.TabPage82.SuspendLayout()
        CType(Me.Ex_Baseboard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage98.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.TabControl23.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        CType(Me.Ex_Baseboard2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage99.SuspendLayout()
        Me.Tab_Page15.SuspendLayout()
        Me.tbpgKEBA.SuspendLayout()
        Me.TabControl25.SuspendLayout()
        Me.TabPage38.SuspendLayout()
        CType(Me.Ex_Baseboard7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage101.SuspendLayout()
        CType(Me.Ex_Baseboard8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopupTile.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.MnuToolBar.SuspendLayout()
        CType(Me.Ex_Acoustic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Door, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AFL.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage67.SuspendLayout()
        Me.TabPage68.SuspendLayout()
        CType(Me.Ex_Acoustic_Corridor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Corridor0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Acoustic.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage65.SuspendLayout()
        CType(Me.Ex_Acoustic0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage66.SuspendLayout()
        Me.Tab_Page1.SuspendLayout()
        Me.TabPage63.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage60.SuspendLayout()
        CType(Me.Ex_Acoustic_Power30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Power12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Power9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Power36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Power24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Power15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_Power21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage64.SuspendLayout()
        CType(Me.Ex_Acoustic_PowerCW8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_PowerCW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_PowerCW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_PowerCW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_PowerCW6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_PowerCW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Acoustic_PowerCW5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgVKEC.SuspendLayout()
        Me.TabPage51.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage52.SuspendLayout()
        Me.TabPage58.SuspendLayout()
        CType(Me.ex_Monolithic_SCW12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_SCW10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page7.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        CType(Me.PanelOptions2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page2.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.KPO.SuspendLayout()
        Me.pnlAddOn.SuspendLayout()
        CType(Me.Ex_AddFrame_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KPOB.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Ex_AddFrame_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_AddFrame_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush_C7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush_C14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush_C11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush_C9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_FloorFlush_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage69.SuspendLayout()
        CType(Me.Ex_Wood6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage70.SuspendLayout()
        CType(Me.Ex_WoodCorridor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_WoodCorridor15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage71.SuspendLayout()
        Me.TabControl8.SuspendLayout()
        Me.TabPage53.SuspendLayout()
        CType(Me.Ex_Wood_Power_FloorFlush4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage73.SuspendLayout()
        CType(Me.Ex_Wood_Power_FloorFlush_CW4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush_CW14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush_CW11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush_CW9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_FloorFlush_CW7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl7.SuspendLayout()
        Me.TabPage32.SuspendLayout()
        CType(Me.Ex_Wood_Power1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage72.SuspendLayout()
        CType(Me.Ex_Wood_Power_CW5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_CW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_CW8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_CW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_CW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_CW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Wood_Power_CW6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl9.SuspendLayout()
        Me.TabPage57.SuspendLayout()
        CType(Me.EX_Monolithic_W12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EX_Monolithic_W10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage74.SuspendLayout()
        CType(Me.Ex_DoubleGlazedCorridor15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedCorridor21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgKETDCW.SuspendLayout()
        CType(Me.Ex_DoubleGlazedCorridor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedCorridor30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedCorridor24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedSym21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopTrimOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.outsidePic_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopupPanel.SuspendLayout()
        CType(Me.outsidePic_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSideLabel.SuspendLayout()
        Me.pnlDesign.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlTopTrim.SuspendLayout()
        Me.pnlLablel0.SuspendLayout()
        Me.pnlLablel1.SuspendLayout()
        Me.OutsidePanel_0.SuspendLayout()
        Me.pnlLablel2.SuspendLayout()
        CType(Me.outsidePic_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLablel3.SuspendLayout()
        CType(Me.outsidePic_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InsidePanel_0.SuspendLayout()
        Me.picHeightBox.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        CType(Me.Ex_DoubleGlazedSym15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedSym12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedSym24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazedSym30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Glazed21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Glazed12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage24.SuspendLayout()
        CType(Me.Ex_Glazed15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Glazed24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Glazed30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page11.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.Ex_GlazedSymmetric12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedSymmetric15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedSymmetric30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedSymmetric24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedSymmetric21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgKETCW.SuspendLayout()
        CType(Me.Ex_GlazedCorridor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedCorridor15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedCorridor30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedCorridor24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_GlazedCorridor21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage28.SuspendLayout()
        CType(Me.Ex_DoubleGlazed12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazed15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazed30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazed21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleGlazed24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page0.SuspendLayout()
        Me.pnlGroup.SuspendLayout()
        Me.TabControl13.SuspendLayout()
        Me.TabPage80.SuspendLayout()
        Me.TabPage81.SuspendLayout()
        CType(Me.ex_Monolithic_D_CW12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Monolithic_D_CW10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.PanelTypeTooBar.SuspendLayout()
        CType(Me.C1DockingTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab.SuspendLayout()
        Me.c1dtpPanelTypes.SuspendLayout()
        Me.c1dtpProperties.SuspendLayout()
        Me.Tab_Page12.SuspendLayout()
        Me.Tab_Page17.SuspendLayout()
        Me.Tab_Page5.SuspendLayout()
        Me.Standard.SuspendLayout()
        CType(Me.PanelOptions1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Standard4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Standard3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Standard0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Standard1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Standard2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Semi_Segmented.SuspendLayout()
        CType(Me.Paneloptions3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Semi_Segmented3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Segmented.SuspendLayout()
        CType(Me.Paneloptions0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Segmented4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Segmented0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Segmented2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Segmented3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Segmented1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Segmented_Rail.SuspendLayout()
        CType(Me.Paneloptions4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_SegmentedRail2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_SegmentedRail3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_SegmentedRail0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_SegmentedRail1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page16.SuspendLayout()
        Me.TabPage40.SuspendLayout()
        Me.TabControl10.SuspendLayout()
        Me.TabPage75.SuspendLayout()
        CType(Me.ex_Metal6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage76.SuspendLayout()
        CType(Me.ex_Metal_CW12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_CW5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage46.SuspendLayout()
        Me.TabControl11.SuspendLayout()
        Me.TabPage77.SuspendLayout()
        CType(Me.ex_Metal_FS7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FS14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FS11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FS9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage78.SuspendLayout()
        CType(Me.ex_Metal_FC14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FSC4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FSC7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FSC11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_FSC9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage47.SuspendLayout()
        Me.TabControl19.SuspendLayout()
        Me.TabPage93.SuspendLayout()
        CType(Me.ex_Metal_Power1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage94.SuspendLayout()
        CType(Me.ex_Metal_Power_CW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power_CW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power_CW5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power_CW6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power_CW3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power_CW10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ex_Metal_Power_CW8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage48.SuspendLayout()
        Me.TabControl12.SuspendLayout()
        Me.TabPage41.SuspendLayout()
        CType(Me.Ex_Metal_Power_Floorflush7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage79.SuspendLayout()
        CType(Me.Ex_Metal_Power_Floorflush_CW7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush_CW4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush_CW14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush_CW11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_Metal_Power_Floorflush_CW9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page8.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        CType(Me.Ex_ArchGlazed15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchGlazed30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchGlazed24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage23.SuspendLayout()
        CType(Me.Ex_ArchGlazedSymmetric30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchGlazedSymmetric24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchGlazedSymmetric15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage27.SuspendLayout()
        CType(Me.Ex_ArchGlazedCorridor15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchGlazedCorridor24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchGlazedCorridor30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage35.SuspendLayout()
        CType(Me.Ex_DoubleArchGlazed24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleArchGlazed15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleArchGlazed30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage36.SuspendLayout()
        CType(Me.Ex_DoubleArchGlazedSymmetric15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleArchGlazedSymmetric30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_DoubleArchGlazedSymmetric24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage37.SuspendLayout()
        CType(Me.Ex_ArchDoubleGlazedCorridor15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchDoubleGlazedCorridor30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ex_ArchDoubleGlazedCorridor24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Page6.SuspendLayout()
        CType(Me.PictureBox59, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ex_laminate_CW10
        '
        Me.Ex_laminate_CW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_laminate_CW10.Image = CType(resources.GetObject("Ex_laminate_CW10.Image"), System.Drawing.Image)
        Me.Ex_laminate_CW10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_laminate_CW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_laminate_CW10.Name = "Ex_laminate_CW10"
        Me.Ex_laminate_CW10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_laminate_CW10.TabIndex = 107
        Me.Ex_laminate_CW10.TabStop = False
        Me.Ex_laminate_CW10.Tag = "10"
        '
        'TabG_16
        '
        Me.TabG_16.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_16.BackgroundImage = CType(resources.GetObject("TabG_16.BackgroundImage"), System.Drawing.Image)
        Me.TabG_16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_16.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_16.FlatAppearance.BorderSize = 2
        Me.TabG_16.Location = New System.Drawing.Point(546, 2)
        Me.TabG_16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_16.Name = "TabG_16"
        Me.TabG_16.Size = New System.Drawing.Size(70, 37)
        Me.TabG_16.TabIndex = 66
        Me.TabG_16.Tag = "16"
        Me.ToolTip.SetToolTip(Me.TabG_16, "Metal Element - KEMS, KEMC, KEMFS, KEMFC, KEMDS, KEMDC, KEMDFS, KEMDFC, KEUDS, KE" &
        "UDC")
    End Sub
#End Region
End Class
