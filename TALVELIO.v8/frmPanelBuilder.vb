' Holds the form's shared state as class-level fields: designer components, mouse and drag
' coordinates, view and option flags, panel position, a list-price total and counters, all visible
' to every part of this partial class.
Imports PBPrint.v8
Imports SelreBex.v8
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Const TILEDRIFTALLOWANCE As Integer = 3
    ''' <summary>
    ''' Declared with no access modifier, so, like the Dim fields below, it is private to the class.
    ''' </summary>
    Const PANEL_FRAME_TOP_OFFSET As Integer = 5

    ''' <summary>
    ''' Until assigned, these Dim fields hold their type defaults: Nothing for strings, False for
    ''' Booleans, 0 for numbers.
    ''' </summary>
    Dim CatalogReadPath As String
    Dim runcatalog As Boolean
    Private boolCatalogView As Boolean

    Dim mouseX As Integer
    Dim mouseY As Integer

    Dim DragX As Integer
    Dim DragY As Integer

    Dim m_Drag As Boolean
    Dim newType As Boolean
    Dim CurrentSelectedType As String
    Dim panelTop As Integer
    Dim panelLeft As Integer

    Dim HeightNoStatusbar As Integer
    Dim HeightStatusbar As Integer
    Dim boolViewStatusBar As Boolean
    Dim boolAlwaysOnTop As Boolean
    Dim boolViewTips As Boolean
    Dim bool_Tag5_IsColor As Boolean
    Dim bool_Tag4 As Boolean

    Dim boolReplaceExistFile As Boolean
    Dim IconGreen As Boolean
    Dim IconRed As Boolean
    Dim FileOpened As Boolean
    Dim PrintPreview As Boolean
    Dim TopTrimOption As Boolean
    Dim Stack_Ok As Boolean
    Dim bool6InchAdded As Boolean
    Dim boolOverPanel As Boolean
    ''' <summary>
    ''' Int16 limits this level to -32,768 through 32,767, a narrower range than the Integer fields
    ''' around it.
    ''' </summary>
    Dim Insert_Level As Int16
    Dim CtrL_Down As Boolean
    Dim Ctrl_Insert As Boolean
    Dim boolCTRL_OKPlace As Boolean
    Dim Captured_Index As Integer

    Dim ListPriceTotal As Double
    Dim GlazedBackIndex As Integer

    Dim lstTypeHeight As Integer
    Dim newProperty As Boolean

    Dim NumberOfComp As Integer

End Class
