Imports JalmeVo.v8

Public Class Part023_JalmeVoTests

    ''' <summary>
    ''' Reads back the seven shared values in the order the expected arrays use; the first value is
    ''' turned to text so that all seven compare as strings.
    ''' </summary>
    Private Shared Function Specials() As String()
        Return {cSelriliaSpecials.specialSpecial.ToString(), cSelriliaSpecials.specialWidth, cSelriliaSpecials.specialListPrice,
                cSelriliaSpecials.specialPartDescription, cSelriliaSpecials.specialSIFNote, cSelriliaSpecials.specialReportNote, cSelriliaSpecials.specialPartnumber}
    End Function

    <Fact>
    Public Sub SpecialsDialogCancel_HandsBackTheCallersValues()
        ' Cancel hands back exactly the values passed in, and the special flag stays False.
        Answer(Sub() cSelriliaSpecials.ShowSpecialDialog(False, "30", "12.50", "Desc", "Sif", "Report", "123"),
               Function(f) Upon(TypeOf f Is frmSpecials, Sub() Press(f, "Cancel")))
        Assert.True(cSelriliaSpecials.Cancel)
        Assert.Equal({"False", "30", "12.50", "Desc", "Sif", "Report", "123"}, Specials())
    End Sub

    <Fact>
    Public Sub SpecialsDialogOk_AsksBeforeReplacingThePreviousWidth()
        ' With the flag already True, typing a width of 90 brings up a second form; answering No
        ' keeps the old width of 30 and every other value, yet Cancel is still False.
        Answer(Sub() cSelriliaSpecials.ShowSpecialDialog(True, "30", "12.50", "Desc", "Sif", "Report", "123", "TDI"),
               Function(f) Upon(TypeOf f Is frmSpecials, Sub() WidthAndOk(f, "90")),
               Function(f) Upon(Not TypeOf f Is frmSpecials, Sub() Press(f, "No")))
        Assert.False(cSelriliaSpecials.Cancel)
        Assert.Equal({"True", "30", "12.50", "Desc", "Sif", "Report", "123"}, Specials())
    End Sub

    <Fact>
    Public Sub SpecialsDialog_RefusesWidthsOverTheCatalogLimit()
        ' A width of 61 is refused and the second form is confirmed with OK; 60 is then accepted,
        ' the flag becomes True and the empty list price comes back as 0.00.
        Answer(Sub() cSelriliaSpecials.ShowSpecialDialog(False, "", "", "", "", "", "7", "TLE"),
               Function(f) Upon(TypeOf f Is frmSpecials, Sub() WidthAndOk(f, "61")),
               Function(f) Upon(Not TypeOf f Is frmSpecials, Sub() Press(f, "OK")),
               Function(f) Upon(TypeOf f Is frmSpecials, Sub() WidthAndOk(f, "60")))
        Assert.False(cSelriliaSpecials.Cancel)
        Assert.Equal({"True", "60", "0.00", "", "", "", "7"}, Specials())
    End Sub

    <Fact>
    Public Sub SpecialsDialog_ClosedAfterARefusedOkStoresNothing()
        ' An empty width is also refused, and closing the dialog afterwards counts as Cancel, so
        ' every input comes back unchanged.
        Answer(Sub() cSelriliaSpecials.ShowSpecialDialog(False, "", "12.50", "Desc", "Sif", "Report", "123"),
               Function(f) Upon(TypeOf f Is frmSpecials, Sub() WidthAndOk(f, "")),
               Function(f) Upon(Not TypeOf f Is frmSpecials, Sub() Press(f, "OK")),
               Function(f) Upon(TypeOf f Is frmSpecials, Sub() f.Close()))
        Assert.True(cSelriliaSpecials.Cancel)
        Assert.Equal({"False", "", "12.50", "Desc", "Sif", "Report", "123"}, Specials())
    End Sub

    ''' <summary>
    ''' Both OK paths need the same two steps: type into txtWidth, then press OK.
    ''' </summary>
    Private Shared Sub WidthAndOk(f As Form, width As String)
        Field(f, "txtWidth").Text = width
        Press(f, "OK")
    End Sub
End Class
