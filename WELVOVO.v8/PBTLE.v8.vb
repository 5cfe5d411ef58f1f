' Exposes entries of the shared cTile and cPanel arrays as property-grid objects. Their Options
' and Color properties read and write those entries directly, so a grid edit changes the shared
' state at once. Create chooses between an editable and a read-only color wrapper from the tile's
' tag, and OptionsList supplies a fixed dropdown of strings. cPBTLE reads the project paths and
' catalog code from an INI file into shared fields and records the assembly version. It then shows
' the builder form modally and disposes it only when PanelBuilderClosed is set.
Option Strict On
Imports System.ComponentModel
Public Class cElementProperty
    Inherits JalmeVo.v8.cElementProperty
    Private Index As Integer
    Public Sub New(i As Integer)
        ' The base receives the tile's values as they are now, with "xx" as the fourth argument.
        ' Options below bypasses these and reads cTile live.
        MyBase.New(cTile(i).TileOptions, cTile(i).ButtonColor, cTile(i).HeightSTR, "xx", cTile(i).PartNumber, cTile(i).TypeSTR)
        ' Index keeps the tile position so that later reads and writes reach the current array
        ' entry.
        Index = i
    End Sub
    Public Shared Function Create(x As Integer) As Object
        Dim prop As Object
        ' Tag must not be Nothing here. Only the exact, case-sensitive text "Fabric" yields an
        ' editable color; any other tag yields the read-only wrapper.
        If cTile(x).Tag.ToString() = "Fabric" Then
            prop = New PropertyFabricColor(x)
        Else
            prop = New PropertyColor(x)
        End If
        Return prop
    End Function
    ''' <summary>
    ''' Overloads hides the base Options by name, so the grid edits cTile(Index).TileOptions itself.
    ''' </summary>
    <CategoryAttribute("Element"), Browsable(True), DefaultValue(""),
    Description("Select Product Options")>
    Public Overloads Property Options As String
        Get
            Return cTile(Index).TileOptions
        End Get
        Set(ByVal value As String)
            cTile(Index).TileOptions = value
        End Set
    End Property
End Class
Public Class PropertyFabricColor
    Inherits cElementProperty
    ''' <summary>
    ''' This class keeps its own copy of the index because the base Index is Private and cannot be
    ''' seen here.
    ''' </summary>
    Private index As Integer
    Public Sub New(i As Integer)
        MyBase.New(i)
        index = i
    End Sub
    ''' <summary>
    ''' The setter writes into the shared tile, so every other reader of cTile(index) sees the new
    ''' color.
    ''' </summary>
    <CategoryAttribute("Element"), DisplayName("Color"), Browsable(True), DefaultValue(""),
    Description("Fabric Color")>
    Public Property Color As System.Drawing.Color
        Get
            Return cTile(index).ButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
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
    ''' The ReadOnly attribute together with the missing setter makes the grid show the color
    ''' without allowing an edit.
    ''' </summary>
    <CategoryAttribute("Element"), DisplayName("Color"), Browsable(True), [ReadOnly](True), DefaultValue(""),
    Description("Fabric Color")>
    Public ReadOnly Property Color As System.Drawing.Color
        Get
            Return cTile(index).ButtonColor
        End Get
    End Property
End Class
Public Class cPanelFrameProperty
    Inherits JalmeVo.v8.cPanelFrameProperty
    ''' <summary>
    ''' This is a public index into cPanel; Options reads and writes that entry.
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
Public Class cTopTrimProperty
    Inherits JalmeVo.v8.cTopTrimProperty
    Public Sub New(PO As String, PN As String, NM As String)
        MyBase.New(PO, PN, NM)
    End Sub
    <CategoryAttribute("TopTrim"), Browsable(True), DefaultValue(""),
    Description("Select Product Options")>
    Public Overloads Property Options As String
        Get
            ' The value always comes from cPanel(0), whatever the constructor received, because
            ' top trim is held on the first panel.
            Return cPanel(0).TopTrimOptions
        End Get
        Set(ByVal value As String)
            cPanel(0).TopTrimOptions = value
        End Set
    End Property
End Class
Public Class OptionsList
    Inherits StringConverter
    ''' <summary>
    ''' The grid shows these strings as a dropdown. GetStandardValuesExclusive is not overridden, so
    ''' typed values outside the list are still accepted.
    ''' </summary>
    Private _Options As String()
    Public Sub New(ByVal Opt As String())
        _Options = Opt
    End Sub
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(_Options)
    End Function
End Class

Public Class cPBTLE
    Public Shared PrintPreviewClosed As Boolean
    Public Sub LaunchPanelBuilder(Optional ProjectSpec As Boolean = False)
        runInsideProjectSpec = ProjectSpec 'ensures that the form will not close getting back to PS
        Dim m As New SelreBex.v8.cComm
        ' The INI path is resolved first because every read below takes it. A missing key yields
        ' the "" default.
        strPathINI = m.iniPath(iniFileName)
        strTheProjectPath = m.INI_Read(iniFileName, "Project Path", strPathINI, "")
        strTheProjectName = m.INI_Read(iniFileName, "Project Name", strPathINI, "")
        strThe3DSym_Dir = m.INI_Read(iniFileName, "3DSym Path", strPathINI, "")
        strTheSIFFiles_Dir = m.INI_Read(iniFileName, "SIF Path", strPathINI, "")
        CatalogCode = m.INI_Read(iniFileName, "Catalog Code", strPathINI, "")

        ' This is the executing assembly's four-part version text.
        strVersion = VersionNumber()
        ' ShowDialog blocks until the builder window closes, or until a print preview hides it: the
        ' builder then comes back without the dialog and is released when it closes.
        Dim winform As New frmPanelBuilder()
        winform.ShowDialog()
        If PanelBuilderClosed Then winform.Dispose()

    End Sub
    Public Sub LaunchPanelBuilder(Optional ProjectSpec As Boolean = False, Optional PBCADVersionNumber As String = "")
        runInsideProjectSpec = ProjectSpec 'ensures that the form will not close getting back to PS
        Dim m As New SelreBex.v8.cComm
        strPathINI = m.iniPath(iniFileName)
        strTheProjectPath = m.INI_Read(iniFileName, "Project Path", strPathINI, "")
        strTheProjectName = m.INI_Read(iniFileName, "Project Name", strPathINI, "")
        strThe3DSym_Dir = m.INI_Read(iniFileName, "3DSym Path", strPathINI, "")
        strTheSIFFiles_Dir = m.INI_Read(iniFileName, "SIF Path", strPathINI, "")
        CatalogCode = m.INI_Read(iniFileName, "Catalog Code", strPathINI, "")

        strVersion = VersionNumber()
        pbCADVersion = PBCADVersionNumber + "." + strVersion

        Dim winform As New frmPanelBuilder()
        winform.ShowDialog()
        If PanelBuilderClosed Then winform.Dispose()

    End Sub
    Public Function VersionNumber() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
    End Function

    Public Sub RefreshPanelBuilder()
        ' Each call creates and shows a new non-modal form rather than reusing one.
        Dim winform As New frmPanelBuilder
        winform.Show()
    End Sub
    Public ReadOnly Property PanelBuilderIcon As Icon
        Get
            Return My.Resources.WELVOVO
        End Get
    End Property
    Public ReadOnly Property PanelBuilderBitmap As Bitmap
        Get
            Return My.Resources.Splash
        End Get
    End Property
    Public ReadOnly Property PanelClosed As Boolean
        Get
            Return PanelBuilderClosed
        End Get
    End Property
End Class
