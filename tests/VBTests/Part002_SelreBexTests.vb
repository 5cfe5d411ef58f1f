Imports SelreBex.v8

''' <summary>
''' Answers the dialogs a panel builder job opens: each step gets the open forms, newest first,
''' until it returns True for one of them.
''' </summary>
Friend Module PanelBuilderDialogs
    Public Sub Answer(ByVal job As Action, ParamArray steps() As Func(Of Form, Action))
        Dim done As Integer = 0, stuck As Boolean = False
        Using t As New Timer With {.Interval = 150}, watchdog As New Timer With {.Interval = 60000}
            ' A dialog no step answers would hold the test: each minute every form is hidden, which ends its modal loop, and the test fails.
            AddHandler watchdog.Tick, Sub()
                                          stuck = True
                                          For Each o As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                              o.Hide()
                                          Next
                                      End Sub
            AddHandler t.Tick, Sub()
                                   If done >= steps.Length Then t.Stop() : Return
                                   ' not from inside a form's own DoEvents (the builder's Shown draws the type's picture with one), only from a message loop
                                   If New StackTrace().GetFrames().Any(Function(fr) fr.GetMethod().Name = "DoEvents") Then Return
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                       Dim act As Action = If(f.Visible, steps(done)(f), Nothing)
                                       ' run after this tick, so the timer goes on ticking in any dialog the action opens
                                       If act IsNot Nothing Then done += 1 : f.BeginInvoke(act) : Exit For
                                   Next
                               End Sub
            t.Start()
            watchdog.Start()
            job()
        End Using
        Assert.False(stuck, "a dialog was left unanswered")
        Assert.Equal(steps.Length, done)
    End Sub

    Public Function Upon(ByVal match As Boolean, ByVal act As Action) As Action
        Return If(match, act, Nothing)
    End Function

    Public Function Field(ByVal f As Control, ByVal name As String) As Control
        Return f.Controls.Find(name, True).First()
    End Function

    ''' <summary>
    ''' Clicks the button captioned text (ignoring the &amp; mark) on f; False when f has none.
    ''' </summary>
    Public Function Press(ByVal f As Control, ByVal text As String) As Boolean
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Return True
            If Press(c, text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Types name into the file name box of WinForms' file dialog shown as f (Mono's) and presses its Open/Save button;
    ''' a folder dialog takes name as the chosen folder.
    ''' </summary>
    Public Sub ChooseFile(ByVal f As Form, ByVal name As String)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim dialog As Object = f.GetType().GetField("owner", flags).GetValue(f)
        If TypeOf dialog Is FolderBrowserDialog Then
            CType(dialog, FolderBrowserDialog).SelectedPath = name
            f.DialogResult = DialogResult.OK
            Return
        End If
        CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = name
        CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Checks every type in the print selection and presses OK.
    ''' </summary>
    Public Sub CheckAllAndOk(ByVal f As Form)
        Press(f, "Check All")
        Press(f, "OK")
    End Sub

    ''' <summary>
    ''' The print selection once its Load has checked a type.
    ''' </summary>
    Public Function IsPrintSelection(ByVal f As Form) As Boolean
        Return f.Text = "Printing..." AndAlso CType(Field(f, "chklstPanelType"), CheckedListBox).CheckedItems.Count > 0
    End Function

    Public Function CheckedTypesAndCancel(ByVal f As Form) As String()
        CheckedTypesAndCancel = CType(Field(f, "chklstPanelType"), CheckedListBox).CheckedItems.Cast(Of String)().ToArray()
        Press(f, "Cancel")
    End Function

    ''' <summary>
    ''' Of T1.pty and T2.pty in folder, the one Dir does not list first: the print selection checks the first listed
    ''' when it is not told the open type.
    ''' </summary>
    Public Function OtherThanFirstListed(ByVal folder As String) As String
        Return If(Dir(Path.Combine(folder, "*.pty")) = "T1.pty", "T2.pty", "T1.pty")
    End Function

    ''' <summary>
    ''' Answers the specials dialog: a special 30" wide, customer request SP1.
    ''' </summary>
    Public Function Special30(ByVal f As Form) As Action
        Return Upon(TypeOf f Is JalmeVo.v8.frmSpecials, Sub()
                                                            Field(f, "txtWidth").Text = "30"
                                                            Field(f, "txtcustomerRequest").Text = "SP1"
                                                            Press(f, "OK")
                                                        End Sub)
    End Function

    Public Function IsFileDialog(ByVal f As Form) As Boolean
        Return f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing
    End Function
End Module

Public Class Part002_SelreBexTests

    <Fact>
    Public Sub IniWriteThenRead_KeepsOtherKeysAndSections()
        Dim ini As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ini")
        Dim cmm As New cComm
        cmm.INI_Write("WELVOVO", "Project Path", "/jobs/A.prj", ini)
        cmm.INI_Write("Print", "PrintClosed", "False", ini)
        cmm.INI_Write("WELVOVO", "Project Name", "A.prj", ini)
        cmm.INI_Write("welvovo", "PROJECT PATH", "/jobs/B.prj", ini)

        Assert.Equal("/jobs/B.prj", cmm.INI_Read("WELVOVO", "Project Path", ini, ""))
        Assert.Equal("A.prj", cmm.INI_Read("WELVOVO", "Project Name", ini, ""))
        Assert.Equal("False", cmm.INI_Read("Print", "PrintClosed", ini, ""))
        Assert.Equal("none", cmm.INI_Read("Print", "Project Name", ini, "none"))
        Assert.Equal({"[WELVOVO]", "PROJECT PATH=/jobs/B.prj", "Project Name=A.prj", "[Print]", "PrintClosed=False"}, File.ReadAllLines(ini))
        Assert.Equal("x", cmm.INI_Read("WELVOVO", "Project Path", ini & ".missing", "x"))
    End Sub

    <Fact>
    Public Sub FindACAD_Color_GivesNearestPaletteIndex()
        Dim c As New cColorACAD
        Assert.Equal("001", c.FindACAD_Color(Color.FromArgb(250, 6, 3)))
        Assert.Equal("007", c.FindACAD_Color(Color.White))
        Assert.Equal("033", c.FindACAD_Color(c.tileColorWood))
        Assert.Equal("011", c.FindACAD_Color(Color.FromArgb(255, 127, 127)))
        Assert.Equal("178", c.FindACAD_Color(Color.FromArgb(0, 0, 80)))
    End Sub

    <Fact>
    Public Sub DeleteFiles_RemovesOnlyThatPanelTypesFiles()
        Dim root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim sym As String = Path.Combine(root, "3DSYM"), sif As String = Path.Combine(root, "SIFFILES")
        Directory.CreateDirectory(sym) : Directory.CreateDirectory(sif)
        For Each f In {Path.Combine(root, "P1.pty"), Path.Combine(root, "P10.pty"), Path.Combine(sym, "P1.msb"), Path.Combine(sif, "36P1.typ"),
                       Path.Combine(sif, "42.5P1.sif"), Path.Combine(sif, "P1.Jpeg"), Path.Combine(sif, "36P10.typ"), Path.Combine(sif, "36XP1.typ")}
            File.WriteAllText(f, "")
        Next
        cComm.DeleteFiles("P1", root, sym, sif)
        Assert.Equal({"P10.pty"}, Directory.GetFiles(root).Select(AddressOf Path.GetFileName))
        Assert.Empty(Directory.GetFiles(sym))
        Assert.Equal({"36P10.typ", "36XP1.typ"}, Directory.GetFiles(sif).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub ConfirmFileOverwrite_ReplaceChoiceOrCancel()
        Answer(Sub() Assert.True(cComm.ConfirmFileOverwrite("P1", "Save")),
               Function(f) Upon(f.Text = "Save", Sub() ReplaceAndOk(f)))
        Assert.True(cComm.ReplaceExistingFile)
        Answer(Sub() Assert.False(cComm.ConfirmFileOverwrite("P1", "Save")), Function(f) Upon(f.Text = "Save", Sub() Press(f, "Cancel")))
    End Sub

    Private Shared Sub ReplaceAndOk(f As Form)
        CType(Field(f, "optReplace"), RadioButton).Checked = True
        Press(f, "Ok")
    End Sub
End Class
