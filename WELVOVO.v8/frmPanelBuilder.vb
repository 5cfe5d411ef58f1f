' Windows Forms panel-builder form that declares shared state for its other partial parts:
' fixed-size arrays of controls, tile flags and helper objects created with the form, plus two
' export file paths. The constructor builds the designer controls, and Dispose releases the
' designer's components before the base form.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Public level Vars/Declarations"

    Private typeItem As New cTypeStructure
    Private Dragging As Boolean = False
    Private sTopTrim As String = "Top Trim - "
    Private boolFlattened As Boolean = True
    ''' <summary>
    ''' In Visual Basic the bound is the top index, so Pages(17) holds 18 slots, 0 through 17.
    ''' </summary>
    Dim Pages(17) As RadioButton
    Dim Tab_Page(17) As TabControl
    ''' <summary>
    ''' Both names get four slots, indices 0 to 3.
    ''' </summary>
    Dim Outsidepanel(3), Insidepanel(3) As Panel
    Dim outsidePic(3) As PictureBox
    Dim pnlLabel(3) As Panel
    Dim Ex_Standard(4), Ex_Segmented(4), Ex_AddFrame(11), Ex_SegmentedRail(3) As PictureBox
    Dim lblAddOnNumber(11) As Label
    Dim lblPanelPartnumber(3) As Label
    Dim Text_Note(2) As String
    Dim PanelOptions(4) As PictureBox
    Dim intTileInside(6), intTileOutside(6) As Short
    Dim boolFoundInside(6), boolFoundOutside(6) As Boolean
    Dim TileOn_InsideLevel(6), TileOn_OutsideLevel(6) As Boolean
    Dim glazedFinish As TLEPAD.GlazingFinishStyles = TLEPAD.GlazingFinishStyles.None
    Dim FloorTile(14) As Integer
    Dim StackOn_Text As String = ""
    Private cmm As New SelreBex.v8.cComm()
    Private cCursors As New SelreBex.v8.cCursor()
    Private cCopy As New SelreBex.v8.cCaptureScreen()
    Dim cPrint As New PBPrint.v8.cPanelTypePreview()

    ''' <summary>
    ''' Resolved once per form instance under the current user's application data folder.
    ''' </summary>
    Private ManufacturerExportXml As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\LanleVel\CatalogReader\ManufacturerExport_PanelBuilder.xml"
    Private ManufacturerExportPriceLineXml As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\LanleVel\CatalogReader\IncomingManufacturerInformation_price_line.xml"

#End Region

    ''' <summary>
    ''' Designer controls exist only after InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form disposes even if releasing components throws.
        Try
            ' Components are released only on explicit disposal, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
