Imports PBPrint.v8
Imports System.Drawing.Printing

Public Class PartPBPrint_PanelTypePreviewTests

    <Fact>
    Public Sub LoadPrintPreview_OnePagePerTypeAndTellsTheBuilderWhenClosed()
        ' A new temp INI file is used on every run, so PrintClosed starts unset.
        Dim ini As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ini")
        ' The array has two elements, but only the first is filled.
        Dim options(1) As SelreBex.v8.cPanelBuilder.PanelOptionPreviewType
        options(0).PN = {"TT36"} : options(0).Side = {" "} : options(0).OC = {"A1"} : options(0).OD = {"Finish"} : options(0).UL = {"10"}
        Dim preview As New cPanelTypePreview
        ' Two page images and two type names go in, and the call returns True with the preview
        ' dialog left open.
        Assert.True(preview.LoadPrintPreview({New Bitmap(300, 200), New Bitmap(200, 300)}, "FB1;FB2", "Fabric;Steel", {"/p/A.pty", "/p/B.pty"}, New String(1, 1) {},
                                             801, New Bitmap(40, 20), New String(1, 2) {}, 9, 2, {"Type A", "Type B"}, options, Nothing, ini, False, 984, False))
        Dim dialog As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().Single()
        ' the page events are raised here, as the preview raises them, so no printer is needed
        Dim doc As PrintDocument = dialog.Document, pages As Integer = 0, more As Boolean = True
        ' The On methods of PrintDocument are not public, so reflection is used to call them on
        ' the dialog's document.
        Dim raise = Function(name As String, args As EventArgs) GetType(PrintDocument).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(doc, {args})
        raise("OnBeginPrint", New PrintEventArgs())
        While more
            ' Each pass draws on a fresh letter-sized bitmap, and HasMorePages decides whether the
            ' loop runs again.
            Using page As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(page)
                Dim e As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), New PageSettings())
                raise("OnPrintPage", e)
                more = e.HasMorePages
                pages += 1
            End Using
        End While
        ' One page per type: two types give exactly two passes.
        Assert.Equal(2, pages)
        ' PrintClosed is still unset while pages print; closing the dialog is what writes True.
        Assert.Equal("", New SelreBex.v8.cComm().INI_Read("Print", "PrintClosed", ini, ""))
        dialog.Close()
        Assert.Equal("True", New SelreBex.v8.cComm().INI_Read("Print", "PrintClosed", ini, ""))
        ' With no images or types, LoadPrintPreview returns False.
        Assert.False(preview.LoadPrintPreview({}, "", "", {}, Nothing, 801, Nothing, Nothing, 9, 0, {}, Nothing, Nothing, ini, False, 984, False))
    End Sub

    <Fact>
    Public Sub DoPrint_ReturnsTheChosenTypesOfTheProject()
        ' Three empty .pty files in a new folder are enough for the dialog to list them.
        Dim root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(root)
        For Each n In {"A.pty", "B.pty", "C.pty"}
            File.WriteAllText(Path.Combine(root, n), "")
        Next
        Dim preview As New cPanelTypePreview
        Dim chosen As Integer
        ' no open type is named (a builder's print names its own), so the selection checks the first file
        SelreBex.v8.cPrint.PanelTypeName = ""
        ' the dialog's Load lets events run while it lists the files: answer once it has checked the first
        Answer(Sub() chosen = preview.DoPrint(root, Nothing),
               Function(f) Upon(f.Text = "Printing..." AndAlso CType(Field(f, "chklstPanelType"), CheckedListBox).CheckedItems.Count > 0, Sub() CheckAllAndOk(f)))
        ' Every checked file comes back in any order, while TotalPanelTypeToPrint is 2 and DoPrint
        ' returns 3 for the same three files.
        Assert.Equal({"A.pty", "B.pty", "C.pty"}, preview.SelectedTypesToPrint.OrderBy(Function(n) n))
        Assert.Equal(2, preview.TotalPanelTypeToPrint)
        Assert.Equal(3, chosen)
        ' Cancelling the dialog makes DoPrint return -1.
        Answer(Sub() chosen = preview.DoPrint(root, Nothing), Function(f) Upon(f.Text = "Printing...", Sub() Press(f, "Cancel")))
        Assert.Equal(-1, chosen)
    End Sub
End Class
