' Builds and disposes the panel builder form and declares its per-instance state: fixed-size
' control arrays, seven-level tile tracking arrays and helper objects.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports TALVELIO.v8.TDIPAD
Imports PBPrint.v8

Partial Public Class frmPanelBuilder
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Field initializers, including the helper objects below, run before InitializeComponent.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Finally guarantees base disposal even if disposing components throws.
		Try
			' disposing is False during finalization, so components are released only on an
			' explicit Dispose.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer

#Region "Member Method Variables"
	Dim typeItem As New cTypeStructure
	Dim Dragging As Boolean = False
	''' <summary>
	''' Bounds are upper indices: Pages(15) has 16 slots, 0 to 15, each Nothing until assigned.
	''' </summary>
	Dim Pages(15) As RadioButton
	Dim Tab_Page(15) As TabControl
	Dim Outsidepanel(1) As Panel
	Dim Insidepanel(1) As Panel
	Dim outsidePic(1) As PictureBox
	Dim Ex_Elevated_Wall(3) As PictureBox
	Dim Ex_Flush_Wall(3) As PictureBox
	Dim Ex_Convertible_Wall(3) As PictureBox
	Dim Ex_AddOnWinDbl(5) As PictureBox
	Dim Ex_AddOnWinSgl(5) As PictureBox
	Dim Ex_FlushSglWindow(3) As PictureBox
	Dim Ex_FlushDblWindow(3) As PictureBox
	Dim Ex_ElevatedDblWindow(3) As PictureBox
	Dim Ex_ElevatedSglWindow(3) As PictureBox

	Dim lblPanelPartnumber(1) As Label
	Dim lblAddOnDGNumber(5) As Label
	Dim lblAddOnSGNumber(5) As Label

	Dim Text_Note(2) As String
	Dim boolFlattened As Boolean = True

	''' <summary>
	''' All seven-level arrays here span indices 0 to 6.
	''' </summary>
	Dim intTileInside(6) As Short
	Dim intTileOutside(6) As Short

	Dim boolFoundInside(6) As Boolean
	Dim boolFoundOutside(6) As Boolean

	Dim TileOn_InsideLevel(6) As Boolean
	Dim TileOn_OutsideLevel(6) As Boolean

	Dim InsideLevel_Height(6) As TileHeights
	Dim OutsideLevel_Height(6) As TileHeights

#End Region

#Region "PBCOMM"
	''' <summary>
	''' Created once per form instance.
	''' </summary>
	Dim cmm As New SelreBex.v8.cComm
	Dim cCursors As New SelreBex.v8.cCursor
	Dim cCopy As New SelreBex.v8.cCaptureScreen
#End Region

#Region "PBPRINT"
	Dim cPrint As New cPanelTypePreview
#End Region

End Class
