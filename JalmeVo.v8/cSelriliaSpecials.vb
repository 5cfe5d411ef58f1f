''' <summary>
''' Exchanges special-order values with the frmSpecials dialog through shared members instead of
''' return values. ShowSpecialDialog copies the caller's values into the shared properties and fills
''' the form's text boxes. It then shows the form modally and disposes it once the form closes.
''' Callers read the shared properties after the call returns. Because this state is shared,
''' overlapping calls would overwrite each other's values.
''' </summary>
Public Class cSelriliaSpecials
	Enum BeltaraSpecialItems
		None
		Element
		AddOn
		TopTrim
		AltosFramePackage
	End Enum
	Enum TekSpecialItems
		None
		tsi_Tile
		Panel
		Panel_TopTrim
		''' <summary>
		''' Both of these are aliases: tsi_PanelHeight has the same value as Panel, and tsi_TopTrim
		''' the same as Panel_TopTrim.
		''' </summary>
		tsi_PanelHeight = Panel
		tsi_TopTrim = Panel_TopTrim
	End Enum
	Structure BeltaraSpecials
		Dim special As Boolean
		Dim sWidth As String
		Dim sListPrice As String
		Dim sPartDescription As String
		Dim sSIFNote As String
		Dim sReportNote As String
		Dim sPartnumber As String
	End Structure
	Public Shared Cancel As Boolean
	Public Shared Catalog As String

	Public Shared Property specialPartnumber As String
	Public Shared Property specialListPrice As String
	Public Shared Property specialPartDescription As String
	Public Shared Property specialSIFNote As String
	Public Shared Property specialReportNote As String
	Public Shared Property specialSpecial As Boolean
	Public Shared Property specialWidth As String

	Public Shared Sub ShowSpecialDialog(sp As Boolean, sw As String, slist As String, sPD As String, sSif As String, sReport As String, sPn As String, Optional PBCat As String = "")
		' Catalog is left empty when PBCat is omitted.
		Catalog = PBCat
		' The dialog starts from the caller's values, so Cancel hands them back unchanged and the
		' width prompt compares against the width passed in.
		specialSpecial = sp : specialWidth = sw : specialListPrice = slist : specialPartDescription = sPD
		specialSIFNote = sSif : specialReportNote = sReport : specialPartnumber = sPn
		Dim beltaraSPForm = New frmSpecials
        ' A width that is not numeric, such as "" or "abc", is shown as "0".
        beltaraSPForm.txtWidth.Text = IIf(Not IsNumeric(sw), "0", sw)
		beltaraSPForm.txtcustomerRequest.Text = sPn
		beltaraSPForm.txtSIFNote.Text = sSif
        beltaraSPForm.txtReportNote.Text = sReport
        beltaraSPForm.txtPartDescription.Text = sPD
        ' An empty list price, or Nothing (which VB treats as equal to ""), is shown as "0.00".
        beltaraSPForm.txtListPrice.Text = IIf(slist = "", "0.00", slist)
        ' ShowDialog blocks until the form closes, so Dispose runs only after the user has
        ' finished.
        beltaraSPForm.ShowDialog()
        beltaraSPForm.Dispose()
	End Sub
	Public Sub New()

	End Sub
End Class
