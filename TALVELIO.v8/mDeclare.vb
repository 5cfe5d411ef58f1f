' Holds the program's shared state as public module fields: the panel and tile arrays, paths,
' DataSets, lookup tables, colors and flags. Forms pass results through these fields instead of
' return values. For example, the whiteboard tray form sets Cancel, typeChanged and
' ShowOptionWindow, and both option forms edit the cTile entry at mTileInfo.IntcurrentTile.
Imports System.Data.OleDB
Module mDeclare
    ''' <summary>
    ''' Equals the Windows MAX_PATH limit on path length.
    ''' </summary>
    Public Const MAX_PATH = 260

    Public Const TILEDRIFTALLOWANCE = 3 'This is drfit allowance of one tile put on previous or next tile

    Public Tile_Level0 As Integer
    Public Tile_Level1 As Integer
    Public Tile_Level2 As Integer
    Public Tile_Level3 As Integer
    Public Tile_Level4 As Integer
    Public Tile_Level5 As Integer
    Public Tile_Level6 As Integer

    Public cPanel() As cTDIPanel
    ''' <summary>
    ''' Forms read and write the entry at mTileInfo.IntcurrentTile, so that index must be within the
    ''' array before such a form opens.
    ''' </summary>
    Public cTile() As TDIPAD

    Public strPathINI As String
    Public CatalogCode As String = "BELROLIO"
    Public strTheProjectName As String

    Public strThe3DSym_Dir As String
    Public strTheSIFFiles_Dir As String

    Public strTheProjectPath As String

    Public dsPanelTypes As DataSet
    Public dsPanelToptrim As DataSet
    Public dsPanelElements As DataSet
    Public dsPanelToptrimOptions As DataSet
    Public dsPanelFrameOptions As DataSet
    Public dsTypeElementOptions As DataSet
    Public dsAddOnPanel As DataSet
    Public dsAddOnPanelOptions As DataSet


    Public strTheMDBPath As String
    Public planSymbol2D As String
    Public planName2D As String
    Public strPanelTypeName As String
    Public strPanelToptrimDesc As String
    Public bmpPanelType As System.Drawing.Bitmap
    Public SelectedTypes() As String
    Public Panel_type As String
    ''' <summary>
    ''' Starts at -1, which lies outside any array's index range.
    ''' </summary>
    Public ImportPanelTypeIndex As Integer = -1
    Public ImportingWidth As String
    Public ImportingIndex As Integer
    Public TileColorTextLabel() As String
    Public TileColorTextLabelTop() As String
    Public PanelTypeBitmap() As Bitmap
    Public PanelFrameData(,) As String
    Public PanelToptrimData(,) As String
    Public PanelElementData(,) As String
    Public PanelToptrimOptionData(,) As String
    Public PanelFrameOptionData(,) As String
    Public PanelTypeElementOptionData(,) As String
    Public PanelAddOnData(,) As String
    Public PanelAddOnOPtionData(,) As String
    Public importFileName As String
    Public ImportPanelTypeName() As String
    Public SelectedListIndex As Integer
    Public cColor As New SelreBex.v8.cColorACAD
    ''' <summary>
    ''' A bound of 10 gives eleven entries, indices 0 to 10, in both ColorColor and ColorText.
    ''' </summary>
    Public ColorColor(10) As System.Drawing.Color
    Public ColorText(10) As String
    Public bPrint As Boolean
    Public TotalPanelType As Integer
    Public strFabricLegend(,) As String

    Public Text_Notes(,) As String

    Public strVersion As String
    Public pbCADVersion As String

    ''' <summary>
    ''' frmWhiteboardTrayOption sets this True from its Cancel button and False from OK.
    ''' </summary>
    Public Cancel As Boolean
    Public runInsideACAD As Boolean
    Public Captured As Boolean
    Public strTag2 As String
    Public typeChanged As Boolean
    Public PreviewPanelType() As String
    Public PreviewPanelTypeDescription() As String
    Public boolViewPartNumber As Boolean
    Public boolViewImgOnTile As Boolean
    Public PanelBuilderClosed As Boolean
    Public Wait As Boolean = False
    ''' <summary>
    ''' Starts True, so the whiteboard tray window's display box is checked until the user clears
    ''' it.
    ''' </summary>
    Public ShowOptionWindow As Boolean = True
    Public selectedPanelIndex As Integer
    Public SpecialTileName As String
    Public UseSpecialName As Boolean
    Public insidePanelLeft As Integer
    Public outsidePanelLeft As Integer
    Public STITLE As String = "ProjectPanel for District"
    Public iniFileName As String = "TALVELIO"
End Module
