Imports System.ComponentModel
''' <summary>
''' Grid wrapper for one tile, cTile(i); Options reads and writes the live tile.
''' </summary>
Public Class cElementProperty
    Inherits JalmeVo.v8.cElementProperty
    ''' <summary>
    ''' Index is kept so that Options reads the tile on every call, rather than relying on the
    ''' values handed to the base constructor.
    ''' </summary>
    Private Index As Integer
    Public Sub New(i As Integer)
        ' The base constructor gets the tile's values as they stand at this moment; later edits
        ' reach the grid only through the members this class overloads.
        MyBase.New(cTile(i).TileOptions, cTile(i).ButtonColor, cTile(i).HeightSTR, "xx", cTile(i).PartNumber, cTile(i).TypeSTR)
        Index = i
    End Sub
    ''' <summary>
    ''' A tile tagged "Fabric" gets the editable colour, every other tile the read-only one.
    ''' </summary>
    Public Shared Function Create(x As Integer) As Object
        ' CStr turns a Tag of Nothing into an empty string, so an untagged tile gets the read-only
        ' PropertyColor instead of throwing.
        If CStr(cTile(x).Tag) = "Fabric" Then Return New PropertyFabricColor(x)
        Return New PropertyColor(x)
    End Function
    <CategoryAttribute("Element"), Browsable(True), DefaultValue(""),
    Description("Select Product Options")>
    Public Overloads Property Options As String
        Get
            Return cTile(Index).TileOptions
        End Get
        Set(ByVal value As String)
            ' Grid edits are written straight into the shared tile, so no separate save step is
            ' needed.
            cTile(Index).TileOptions = value
        End Set
    End Property
End Class
Public Class PropertyFabricColor
    Inherits cElementProperty
    ''' <summary>
    ''' The base class keeps its Index Private, so each subclass stores its own copy of the tile
    ''' index.
    ''' </summary>
    Private index As Integer
    Public Sub New(i As Integer)
        MyBase.New(i)
        index = i
    End Sub
    <CategoryAttribute("Element"), DisplayName("Color"), Browsable(True), DefaultValue(""),
    Description("Fabric Color")>
    Public Overloads Property Color As System.Drawing.Color
        Get
            Return cTile(index).ButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' The colour picked in the grid goes into the tile's ButtonColor at once.
            cTile(index).ButtonColor = value
        End Set
    End Property
End Class
Public Class PropertyColor
    Inherits cElementProperty
    Private index As Integer
    Public Sub New(i As Integer)
        MyBase.New(i)
        index = i
    End Sub
    ''' <summary>
    ''' The ReadOnly attribute and the missing setter together keep the grid from offering a colour
    ''' change.
    ''' </summary>
    <CategoryAttribute("Element"), DisplayName("Color"), Browsable(True), [ReadOnly](True), DefaultValue(""),
    Description("Fabric Color")>
    Public Overloads ReadOnly Property Color As System.Drawing.Color
        Get
            Return cTile(index).ButtonColor
        End Get
    End Property
End Class
Public Class cPanelFrameProperty
    Inherits JalmeVo.v8.cPanelFrameProperty
    ''' <summary>
    ''' x must be a valid cPanel index, or the first read of Options throws.
    ''' </summary>
    Public x As Integer
    Public Sub New(index As Integer, pn As String, ph As String, pw As String, po As String)
        MyBase.New(pn, ph, pw, po)
        x = index
    End Sub
    <CategoryAttribute("Panel Frame"), Browsable(True), DefaultValue(""),
    Description("Select Product Options")>
    Public Overloads Property Options As String
        Get
            Return cPanel(x).FrameOptions
        End Get
        Set(ByVal value As String)
            cPanel(x).FrameOptions = value
        End Set
    End Property
End Class
''' <summary>
''' Top trim options are stored on cPanel(0).
''' </summary>
Public Class cTopTrimProperty
    Inherits JalmeVo.v8.cTopTrimProperty
    ''' <summary>
    ''' No index is taken because the top trim is always read from and written to cPanel(0).
    ''' </summary>
    Public Sub New(PO As String, PN As String, NM As String)
        MyBase.New(PO, PN, NM)
    End Sub
    <CategoryAttribute("TopTrim"), Browsable(True), DefaultValue(""),
    Description("Select Product Options")>
    Public Overloads Property Options As String
        Get
            Return cPanel(0).TopTrimOptions
        End Get
        Set(ByVal value As String)
            cPanel(0).TopTrimOptions = value
        End Set
    End Property
End Class

''' <summary>
''' Starts the builder for the CAD command (PBCAD's PanelBuilder.StartApp).
''' </summary>
Public Class cPBTDI
    Public Shared PrintPreviewClosed As Boolean
    Public Sub LaunchPanelBuilder(Optional ProjectSpec As Boolean = False)
        ' Passing Nothing makes the check further down skip pbCADVersion. Calling the longer
        ' overload without a version passes "" instead, which is not Nothing, so pbCADVersion
        ' becomes "." followed by the version.
        LaunchPanelBuilder(ProjectSpec, Nothing)
    End Sub
    ''' <summary>
    ''' Reads the INI "TALVELIO" beside the assembly, then shows the builder modally.
    ''' </summary>
    Public Sub LaunchPanelBuilder(Optional ProjectSpec As Boolean = False, Optional PBCADVersionNumber As String = "")
        runInsideACAD = ProjectSpec
        Dim m As New SelreBex.v8.cComm
        ' strPathINI has to be resolved first, because every INI_Read call below takes it.
        strPathINI = m.iniPath(iniFileName)
        strTheProjectPath = m.INI_Read(iniFileName, "Project Path", strPathINI, "")
        strTheProjectName = m.INI_Read(iniFileName, "Project Name", strPathINI, "")
        strThe3DSym_Dir = m.INI_Read(iniFileName, "3DSym Path", strPathINI, "")
        strTheSIFFiles_Dir = m.INI_Read(iniFileName, "SIF Path", strPathINI, "")
        ' A missing Catalog Code key leaves CatalogCode unchanged, while the keys above fall back
        ' to "".
        CatalogCode = m.INI_Read(iniFileName, "Catalog Code", strPathINI, CatalogCode)

        strVersion = VersionNumber()
        If PBCADVersionNumber IsNot Nothing Then pbCADVersion = PBCADVersionNumber + "." + strVersion
        ' The flag is reset before the dialog opens, so a value left from an earlier run cannot
        ' dispose this form early.
        PanelBuilderClosed = False
        ' A print preview hides the builder and ends ShowDialog; the builder then comes back
        ' without the dialog and is released when it closes.
        Dim winform As New frmPanelBuilder()
        winform.ShowDialog()
        If PanelBuilderClosed Then winform.Dispose()
    End Sub
    Public Function VersionNumber() As String
        ' The version text has four dotted parts: major, minor, build and revision.
        Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
    End Function
    ''' <summary>
    ''' Callers can read this after LaunchPanelBuilder returns to tell whether the builder was
    ''' really closed or only hidden for a print preview.
    ''' </summary>
    Public ReadOnly Property PanelClosed As Boolean
        Get
            Return PanelBuilderClosed
        End Get
    End Property
End Class
