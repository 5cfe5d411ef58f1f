' Holds the shared file-open dialog helper and the program's module-wide state. FileOpenDialog
' returns the chosen path, or the first path when multi-select is on, and then places the full
' selection in mImport.MultiFileImport for the caller to read. The public fields of mDeclare are
' shared with other modules. For example, cTile is written by GetElementOptionsFromTekSif,
' strPanelTypeName is overwritten by AddOnExist, and strTheProjectPath is the first starting
' folder for ImportFile.
Imports Microsoft.VisualBasic.FileIO.FileSystem

Module mComm
    Public Function FileOpenDialog(ByVal defExt As String, ByVal Title As String, ByVal Filter As String, ByVal initialDir As String, ByVal MultiSel As Boolean) As String

        Dim dlgOpen As New OpenFileDialog
        With dlgOpen

            .DefaultExt = defExt
            .Title = Title
            .FileName = ""
            .Filter = Filter
            .InitialDirectory = initialDir
            .Multiselect = MultiSel
        End With
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            If MultiSel Then
                ' MultiFileImport is replaced only when OK is pressed with multi-select on. A
                ' cancel leaves the previous list in place.
                mImport.MultiFileImport = dlgOpen.FileNames
                Return dlgOpen.FileNames(0)
            Else
                Return dlgOpen.FileName
            End If
        Else
            ' A cancelled dialog returns an empty string, not Nothing, so callers can test the
            ' result against "".
            Return ""
        End If
    End Function
End Module

Module mDeclare
    ''' <summary>
    ''' Entries are selected by the same zero-based item index that GetElementOptionsFromTekSif
    ''' reads from a TEKSIF file.
    ''' </summary>
    Public cTile() As TLEPAD
    Public ccolor As New SelreBex.v8.cColorACAD
    Public iniFileName As String = "WELVOVO"
    Public STITLE As String = "ProjectPanel for Leverage"
    Public strThe3DSym_Dir As String
    Public strTheProjectName As String
    Public strTheProjectPath As String
    Public strTheSIFFiles_Dir As String
    Public strTheMDBPath As String
    Public strPathINI As String
    Public CatalogCode As String
    Public boolViewPartNumber As Boolean
    Public boolPanelView As Boolean
    Public strVersion As String
    Public pbCADVersion As String
    Public Const MAX_PATH As Integer = 260
    Public Const TQL As String = "TQL"
    Public Const TLE As String = "TLE"
    Public Tile_Level1 As Integer
    Public Tile_Level2 As Integer
    Public Tile_Level3 As Integer
    Public Tile_Level4 As Integer
    Public Tile_Level5 As Integer
    Public Tile_Level6 As Integer
    Public cPanel() As cTLEPanel
    Public PrePanelFrameStyle As cTLEPanel.PanelFrameStyles
    'Change design of dialog box for Tilelist
    Public planSymbol2D As String
    Public planName2D As String
    ''' <summary>
    ''' AddOnExist overwrites this with each TPN= name it reads, so it changes whenever that
    ''' function runs.
    ''' </summary>
    Public strPanelTypeName As String
    Public strPanelToptrimDesc As String
    Public bmpPanelType As Bitmap
    Public SelectedTypes() As String
    Public Panel_type As String
    Public PreviewPanelType() As String
    Public PreviewPanelTypeDescription() As String
    Public TileColorTextLabel() As String
    Public TileColorTextLabelTop() As String
    Public PanelTypeBitmap() As Bitmap
    Public strFabricLegend(,) As String
    'Drag and drop
    Public SelectedListIndex As Integer
    Public bPrint As Boolean
    Public TotalPanelType As Integer
    Public ShowOptionWindow As Boolean = True
    Public Text_Notes(,) As String
    Public Captured As Boolean
    Public typeChanged As Boolean
    'For special name option on summary page
    Public UseSpecialName As Boolean
    Public BaseBoardLevel As Integer

    Public TilePatternOption As TLEPAD.TilePatterns = TLEPAD.TilePatterns.Louvered
    Public dsPanelTypes As DataSet
    Public dsPanelToptrim As DataSet
    Public dsPanelElements As DataSet
    Public dsPanelToptrimOptions As DataSet
    Public dsTypeElementOptions As DataSet
    Public dsPanelFrameOptions As DataSet
    Public dsAddOnPanel As DataSet
    Public dsAddOnPanelOptions As DataSet
    Public ImportingWidth As String
    Public ImportingIndex As Integer
    Public PanelToptrimData(,) As String
    Public PanelElementData(,) As String
    Public PanelToptrimOptionData(,) As String
    Public PanelTypeElementOptionData(,) As String
    Public PanelAddOnData(,) As String
    Public PanelAddOnOPtionData(,) As String
    Public PanelFrameData(,) As String
    Public PanelFrameOptionData(,) As String
    Public importFileName As String

    'Information indicate the importing panel type
    Public ImportPanelTypeName() As String
    Public Cancel As Boolean
    Public selectedPanelIndex As Integer
    Public runInsideProjectSpec As Boolean
    Public ImportPanelTypeIndex As Integer = -1
    Public PanelBuilderClosed As Boolean
    ''' <summary>
    ''' In Visual Basic the number in the declaration is the upper bound, so each of these arrays
    ''' has 11 slots, 0 to 10.
    ''' </summary>
    Public ColorColor(10) As Color
    Public ColorText(10) As String
    ' Changing if Drift Allowance exists, then ask for removing sketch
    Public Const TILEDRIFTALLOWANCE As Integer = 3
    Public Wait As Boolean = False

End Module
