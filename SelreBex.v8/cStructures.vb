Option Explicit On

''' <summary>
''' A manufacturer's part as the catalogue reader exports it, with its options.
''' </summary>
Public Class cSifDataStructure
    Public Structure OptionDataInformation
        Dim Code As String
        Dim Description As String
        Dim Prompt As String
        Dim Price As String
    End Structure

    Public Structure SIFDataStructure
        Dim PN As String
        Dim PD As String
        Dim WT As String
        Dim PL As String
        Dim PZ As String
        Dim IM As String
        Dim CG As String
        Dim VO As String
        Dim OptioningComplete As Integer
        Dim OptionCount As Integer
        Dim optionData As List(Of OptionDataInformation)
    End Structure
End Class

''' <summary>
''' The price line of a tile or panel.
''' </summary>
Public Class cPriceLineInfoStructure
    Public Class PriceLine
    End Class
End Class

Public Class cPanelBuilder
    ''' <summary>
    ''' The option rows of one panel type on the printed page, indexes 0 to ItemCount: side, part
    ''' number, option code, option description, unit list price and level of each row.
    ''' </summary>
    Public Structure PanelOptionPreviewType
        Dim Side() As String
        Dim PN() As String
        Dim OC() As String
        Dim OD() As String
        Dim UL() As String
        Dim IndexLevel() As Integer
        Dim ItemCount As Integer
    End Structure
End Class

''' <summary>
''' The panel types chosen in frmPrintSelection.
''' </summary>
Public Class cPrint
    ''' <summary>
    ''' The type checked when the selection opens; "" checks the first one.
    ''' </summary>
    Public Shared PanelTypeName As String = ""
    ''' <summary>
    ''' One slot per listed file; checked ones hold the file name, the others Nothing.
    ''' </summary>
    Public Shared SelectedTypes() As String
    Public Shared SelectedListIndex As Integer
    Public Shared TotalPanelType As Integer
    Public Shared bPrint As Boolean

    ''' <summary>
    ''' Lists the .pty files of the project for choosing; True when OK was pressed on a choice.
    ''' </summary>
    Public Shared Function ShowPrintSelection(ByVal ProjectPath As String, ByVal FormIcon As Icon) As Boolean
        strTheProjectPath = ProjectPath
        IconIcon = FormIcon
        bPrint = False
        Call New frmPrintSelection().ShowDialog()
        Return bPrint
    End Function
End Class

''' <summary>
''' Takes the close button (X) off a form's title bar; the form is then left through its own buttons.
''' </summary>
Public Class cDisableCloseButton
    Public Sub DisableCloseButton(ByVal hWnd As IntPtr)
        Dim frm As Form = TryCast(Control.FromHandle(hWnd), Form)
        If frm IsNot Nothing Then frm.ControlBox = False
    End Sub
End Class
