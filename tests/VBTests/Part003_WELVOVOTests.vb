Imports System.Reflection
Imports WELVOVO.v8

''' <summary>
''' The tests drive the panel builder through reflection: controls and menu items are read from the
''' form's non-public fields, and their protected On... methods are called directly. Most tests run
''' inside BuildAndSave, so each gets a fresh project folder and a builder that already holds the
''' saved type T1. Shared module state such as mDeclare.cTile is read after the actions.
''' </summary>
Public Class Part003_WELVOVOTests

    ''' <summary>
    ''' Static is included because these flags also read a shared field (Session.Pending); NonPublic
    ''' reaches the form's private fields and the protected On... handlers.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>
    ''' Runs the builder as the WELVOVO command opens it, over a project folder of its own: a 30"
    ''' standard frame is picked (its options dialog answered), a 24" acoustic tile dropped on the
    ''' outside elevation and the type saved as T1 from the File menu; then (reopen) File, New
    ''' clears it and a double click in the type list opens T1 again.
    ''' </summary>
    Private Shared Function BuildAndSave(ByVal reopen As Action(Of Form)) As String
        ' A new folder is made on every call, so types saved by one test are never seen by
        ' another; it is returned to the caller and not removed.
        Dim project As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(project)
        Dim ini As String = SelreBex.v8.cComm.iniPath("WELVOVO")
        ' The machine's WELVOVO ini is changed below and written back from this copy; it must
        ' already exist, because ReadAllText throws here, before the Try.
        Dim saved As String = File.ReadAllText(ini)
        Try
            ' All three paths point at the one folder, so the .pty, .msb, .sif and .Jpeg files of
            ' a saved type all land where the tests look for them.
            For Each key As String In {"Project Path", "3DSym Path", "SIF Path"}
                SelreBex.v8.cComm.INI_Write("WELVOVO", key, project, ini)
            Next
            ' Emptied so that a type selected by an earlier run is not named to this builder.
            SelreBex.v8.cComm.INI_Write("WELVOVO", "Current Selected Type", "", ini)
            Dim builder As New cPBTLE
            ' the save lets the timer tick (DoEvents while it draws the type's picture): the builder is closed once it is done
            Dim typeSaved As Boolean = False
            ' The four steps are taken in order: pick the frame Ex_Standard4, accept its options
            ' dialog (matched by the form's type name), drop the tile and save, then run reopen
            ' and close. Answer counts a step as done before its action runs, so once the last
            ' step starts the outer timer has no steps left and stops; any Answer called inside
            ' reopen then answers its own dialogs alone.
            Answer(Sub() builder.LaunchPanelBuilder(False, "8"),
                   Function(f) Upon(TypeOf f Is frmPanelBuilder, Sub() Raise(Member(f, "Ex_Standard4"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))),
                   Function(f) Upon(f.GetType().Name = "frmOptionsPanel", Sub() Press(f, "OK")),
                   Function(f) Upon(TypeOf f Is frmPanelBuilder, Sub()
                                                                     DropTileAndSave(f)
                                                                     typeSaved = True
                                                                 End Sub),
                   Function(f) Upon(typeSaved AndAlso TypeOf f Is frmPanelBuilder, Sub()
                                                                     ' reopen sees the builder still open with T1 saved;
                                                                     ' when reopen is Nothing, the builder is simply
                                                                     ' closed.
                                                                     If reopen IsNot Nothing Then reopen(f)
                                                                     f.Close()
                                                                 End Sub))
            ' Checked after Answer has seen all four steps taken, which Answer asserts itself.
            Assert.True(builder.PanelClosed)
        Finally
            ' Restored in Finally, so a failed step does not leave the ini pointing at a temporary
            ' folder.
            File.WriteAllText(ini, saved)
        End Try
        Return project
    End Function

    ''' <summary>
    ''' Every BuildAndSave type is the same: this tile dropped 0 px below the top of the first
    ''' outside panel, then saved as T1.
    ''' </summary>
    Private Shared Sub DropTileAndSave(ByVal f As Form)
        Drop(f, "Ex_Acoustic6", "Outsidepanel", 0)
        Save(f, "T1")
    End Sub

    ''' <summary>
    ''' Saves the builder's type under name through the File menu's Save.
    ''' </summary>
    Private Shared Sub Save(ByVal f As Form, ByVal name As String)
        ' Save takes the name from the cboTypes box, so setting its text is how the name is
        ' chosen.
        Field(f, "cboTypes").Text = name
        CType(Member(f, "mnuSave"), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Drags the palette tile named tile onto the first panel of face (Outsidepanel or Insidepanel), dy pixels below its top.
    ''' </summary>
    Private Shared Sub Drop(ByVal f As Form, ByVal tile As String, ByVal face As String, ByVal dy As Integer)
        ' The mouse down on the palette control starts the drag; CurrentTile then gives the tile
        ' it started.
        Dim source As Control = Member(f, tile)
        Raise(source, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim dragged As Control = CurrentTile()
        ' face names a control array field; the tile goes on its first panel.
        Dim panel As Control = CType(Member(f, face), Control())(0)
        ' The tile is placed 2 px inside the panel's top left corner, counted with the form's
        ' panelLeft and panelTop offsets. For example, a panel at Left 10, Top 40 with panelLeft
        ' 100, panelTop 20 and dy 0 puts it at (112, 62). All three mouse events carry the same
        ' point (5, 5), so only this Location differs from one drop to another.
        dragged.Location = New Point(panel.Left + CInt(Member(f, "panelLeft")) + 2, panel.Top + CInt(Member(f, "panelTop")) + 2 + dy)
        ' A move with the left button still down, then the button up on the source, complete the
        ' drop.
        Raise(source, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, 5, 0))
        Raise(source, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Private Shared Function CurrentTile() As Control
        ' IntcurrentTile in module mTileInfo is the Short index into mDeclare.cTile of the tile
        ' being worked on. Both are shared fields, so they are read with a Nothing target.
        Dim index As Short = CShort(Modul("mTileInfo").GetField("IntcurrentTile").GetValue(Nothing))
        Return CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), Control())(index)
    End Function

    Private Shared Function Modul(ByVal name As String) As Type
        ' The builder's modules are types of the WELVOVO.v8 namespace in the cPBTLE assembly. An
        ' unknown name gives Nothing, and the caller's GetField then throws.
        Return GetType(cPBTLE).Assembly.GetType("WELVOVO.v8." & name)
    End Function

    Private Shared Function Member(ByVal f As Object, ByVal name As String) As Object
        ' A field named with a leading underscore is tried first, then the plain name; if neither
        ' exists, GetValue throws on Nothing.
        Dim fi As FieldInfo = f.GetType().GetField("_" & name, Flags)
        If fi Is Nothing Then fi = f.GetType().GetField(name, Flags)
        Return fi.GetValue(f)
    End Function

    Private Shared Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        ' Calling the protected On... method raises the event as the control itself would, so the
        ' builder's handlers run without real input.
        c.GetType().GetMethod(method, Flags).Invoke(c, {e})
    End Sub

    <Fact>
    Public Sub SavedPanelType_OpensAgainFromTheTypeList()
        ' reopened collects in one string whether New cleared the height label to 000, the height
        ' after reopening, and the part number of the first tile.
        Dim reopened As String = ""
        Dim project As String = BuildAndSave(
            Sub(f)
                CType(Member(f, "mnuNew"), ToolStripItem).PerformClick()
                Dim cleared As Boolean = Field(f, "lblTotalHeight").Text = "000"
                Dim list As ListBox = CType(Field(f, "lstTypesList"), ListBox)
                ' Selecting T1.pty and raising the double click opens the saved type from the
                ' list.
                list.SelectedItem = "T1.pty"
                Raise(list, "OnDoubleClick", EventArgs.Empty)
                reopened = cleared & " " & Field(f, "lblTotalHeight").Text & " " & CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), Object())(0).PartNumber
            End Sub)
        Assert.True(File.Exists(Path.Combine(project, "T1.pty")))
        ' True comes from the cleared label, 30 from the 30" frame, and KESS24xx is the first
        ' tile's part number.
        Assert.Equal("True 30 KESS24xx", reopened)
    End Sub

    <Fact>
    Public Sub SavedPanelType_WritesASifFilePerWidth()
        Dim project As String = BuildAndSave(Nothing)
        ' 24T1.sif is the file for width 24; seven files match *T1.sif in all.
        Dim sif As String() = File.ReadAllLines(Path.Combine(project, "24T1.sif"))
        Assert.Equal(7, Directory.GetFiles(project, "*T1.sif").Length)
        ' Exactly these three PN= lines are expected, in this order.
        Assert.Equal({"PN=KPWT3024", "PN=KESS2424", "PN=KTR24"}, sif.Where(Function(l) l.StartsWith("PN=")).ToArray())
        Assert.Contains("T5=Standard Panel", sif)
    End Sub

    ''' <summary>
    ''' View, Elevations on a saved type hands "PPN T1_ELE N" to the AutoCAD that runs the builder
    ''' (here the AutoCAD stand-in, reached as "AutoCAD.Application"): its words wait to run next.
    ''' </summary>
    <Fact>
    Public Sub Elevations_SendsPpnToTheRunningAutoCAD()
        ' Pending is a shared List(Of String) on the Session type of the assembly that holds
        ' AcadApplication. It collects the words sent, and it is cleared before and after so no
        ' other test sees them.
        Dim pending = CType(GetType(Autodesk.AutoCAD.Interop.AcadApplication).Assembly.GetType("Autodesk.AutoCAD.ApplicationServices.Session").GetField("Pending", Flags).GetValue(Nothing), List(Of String))
        pending.Clear()
        ' A document is added, under an empty name, only when none is active.
        If Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument Is Nothing Then Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.Add("")
        ' the type is saved again first: its replace prompt is answered Ok
        BuildAndSave(Sub(f) Answer(Sub() f.GetType().GetMethod("PlaceElevationSymbol", Flags).Invoke(f, Nothing),
                                   Function(d) Upon(d IsNot f, Sub() Press(d, "Ok"))))
        ' These three words, in this order, must be all that was sent.
        Assert.Equal({"PPN", "T1_ELE", "N"}, pending.ToArray())
        pending.Clear()
    End Sub

    <Fact>
    Public Sub Builder_OpensAtLeastAtItsMinimumSize()
        Dim size, minimum As Size
        ' Both sizes are taken while the builder is open and compared only after it has closed.
        BuildAndSave(Sub(f)
                         size = f.Size
                         minimum = f.MinimumSize
                     End Sub)
        Assert.True(size.Width >= minimum.Width AndAlso size.Height >= minimum.Height, size.ToString() & " < " & minimum.ToString())
    End Sub

    <Fact>
    Public Sub SaveAs_NamesTheTypeAfterTheFileChosen()
        ' ChooseFile gets a bare file name, and the files asserted below land in the project
        ' folder.
        Dim project As String = BuildAndSave(Sub(f) Answer(Sub() CType(Member(f, "mnuSaveAs"), ToolStripItem).PerformClick(),
                                                           Function(d) Upon(IsFileDialog(d), Sub() ChooseFile(d, "T2.pty"))))
        Assert.True(File.Exists(Path.Combine(project, "T2.pty")))
        ' Saving as T2.pty also gives the type name T2 to the per-width SIF file.
        Assert.True(File.Exists(Path.Combine(project, "24T2.sif")))
    End Sub

    <Fact>
    Public Sub Save_WritesThePanelPictureIntoTheSifFolder()
        Dim project As String = BuildAndSave(Nothing)
        ' The picture lands in the project folder because SIF Path points there.
        Assert.True(File.Exists(Path.Combine(project, "T1.Jpeg")))
    End Sub

    <Fact>
    Public Sub Save_RefusesATypeNameWithASpace()
        Dim project As String = BuildAndSave(Sub(f)
                                                 Field(f, "cboTypes").Text = "BAD NAME"
                                                 ' Any dialog other than the builder itself is
                                                 ' answered OK.
                                                 Answer(Sub() CType(Member(f, "mnuSave"), ToolStripItem).PerformClick(),
                                                        Function(d) Upon(d IsNot f, Sub() Press(d, "OK")))
                                             End Sub)
        ' No file may carry the name, whatever its extension.
        Assert.Empty(Directory.GetFiles(project, "*BAD NAME*"))
    End Sub

    ''' <summary>
    ''' Makes a special 30" wide, customer request SP1, through the menu item named menu.
    ''' </summary>
    Private Shared Sub MakeSpecial(ByVal f As Form, ByVal menu As String)
        ' Special30 answers only frmSpecials, with width 30 and customer request SP1; Answer fails
        ' the test if that dialog never appears.
        Answer(Sub() CType(Member(f, menu), ToolStripItem).PerformClick(), AddressOf Special30)
    End Sub

    <Fact>
    Public Sub RemoveSpecial_GivesTheTileItsStandardPartNumberAgain()
        Dim project As String = BuildAndSave(Sub(f)
                                                 Dim tiles As Object() = CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), Object())
                                                 ' The first placed tile, the one BuildAndSave
                                                 ' dropped, is made the current tile before the
                                                 ' specials menu is used; FindIndex gives -1 if no
                                                 ' tile is placed.
                                                 Modul("mTileInfo").GetField("IntcurrentTile").SetValue(Nothing, CShort(Array.FindIndex(tiles, Function(t) t.Placed)))
                                                 MakeSpecial(f, "mnuMakeSpecials")
                                                 CType(Member(f, "munRemoveSpecials"), ToolStripItem).PerformClick()
                                                 Save(f, "T2")
                                             End Sub)
        ' KESS2424 is the part number the tile had in T1 (see
        ' SavedPanelType_WritesASifFilePerWidth), so it must be back once the special is removed.
        Assert.Contains("PN=KESS2424", File.ReadAllLines(Path.Combine(project, "24T2.sif")))
    End Sub

    <Fact>
    Public Sub RemoveSpecial_GivesTheAddOnFrameAndTheTopTrimTheirStandardPartNumbersAgain()
        Dim project As String = BuildAndSave(Sub(f)
                                                 ' A move, then a left button down on Ex_AddFrame_6,
                                                 ' place the add-on.
                                                 For Each e As String In {"OnMouseMove", "OnMouseDown"}
                                                     Raise(Member(f, "Ex_AddFrame_6"), e, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                 Next
                                                 ' the 12" add-on placed, then the top trim, is right clicked, made special and the special removed
                                                 For Each item As String In {"outsidePic_1", "lblTopTrim"}
                                                     ' Each right click comes after a move with no
                                                     ' button, in the order a real pointer gives, before
                                                     ' the context menu items mnuCSpecial and
                                                     ' mnuCRemoveSpecial are used.
                                                     Raise(Member(f, item), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                                                     Raise(Member(f, item), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                                                     MakeSpecial(f, "mnuCSpecial")
                                                     CType(Member(f, "mnuCRemoveSpecial"), ToolStripItem).PerformClick()
                                                 Next
                                                 Save(f, "T2")
                                             End Sub)
        ' KPOBW1224 is expected for the add-on frame in the SIF file, and AV=KTRxx for the top
        ' trim in the .msb file.
        Assert.Contains("PN=KPOBW1224", File.ReadAllLines(Path.Combine(project, "24T2.sif")))
        Assert.Contains("AV=KTRxx", File.ReadAllLines(Path.Combine(project, "T2.msb")))
    End Sub

    <Fact>
    Public Sub MatchOutsideToInside_CopiesTheInsideTilesButNotTheGlazedBack()
        Dim outside As New List(Of String)
        BuildAndSave(Sub(f)
                         ' There are two passes on a cleared panel: the acoustic power tile
                         ' dropped inside, then the glazed tile dropped outside. After each drop,
                         ' Match Outside to Inside runs and the outside tiles are recorded.
                         For Each spot As String() In {({"Ex_Acoustic_Power24", "Insidepanel"}), ({"Ex_Glazed24", "Outsidepanel"})}
                             CType(Member(f, "mnuCClearAllElements"), ToolStripItem).PerformClick()
                             ' The tile options dialog must appear for each drop, because Answer
                             ' counts its step.
                             Answer(Sub() Drop(f, spot(0), spot(1), 0), Function(d) Upon(TypeOf d Is frmTileOptions, Sub() Press(d, "OK")))
                             CType(Member(f, "mnuMatchOutToIn"), ToolStripItem).PerformClick()
                             ' Each record lists the placed outside tiles as type and power
                             ' location, joined by commas.
                             outside.Add(String.Join(", ", CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), TLEPAD()).
                                 Where(Function(t) t.Placed AndAlso t.PanelLocation = TLEPAD.PanelLocations.PanelOutside).Select(Function(t) t.Type.ToString() & " " & t.PowerLocation.ToString())))
                         Next
                         Save(f, "T2")
                     End Sub)
        ' The first pass copies the inside tile to the outside; the second leaves only the dropped
        ' glazed tile outside.
        Assert.Equal({"Acoustic_PowerComm T", "Glazed N"}, outside)
    End Sub

    <Fact>
    Public Sub Print_PreparesEveryTypeChosen()
        Dim prepared As Integer
        BuildAndSave(Sub(f)
                         ' A second type, T2, is saved beside T1, so the selection has two types
                         ' to check.
                         Save(f, "T2")
                         Answer(Sub() CType(Member(f, "mnuPrint"), ToolStripItem).PerformClick(),
                                Function(d) Upon(IsPrintSelection(d), Sub() CheckAllAndOk(d)))
                         ' Its length is the count asserted below: 2, one for each of T1 and T2.
                         prepared = CType(Modul("mPanelBuilder").GetField("PanelOptionPreview").GetValue(Nothing), Array).Length
                         ' The preview is still open after the job has returned; Single also fails
                         ' the test if there is not exactly one.
                         Application.OpenForms.OfType(Of PrintPreviewDialog)().Single().Close()
                     End Sub)
        Assert.Equal(2, prepared)
    End Sub

    <Fact>
    Public Sub PrintSelection_ChecksTheOpenType()
        Dim checkedTypes As String() = Nothing, open As String = Nothing
        BuildAndSave(Sub(f)
                         Save(f, "T2")
                         ' open is whichever of T1 and T2 Dir does not list first, so a selection
                         ' that checks the first listed type cannot pass by chance. T2 is already
                         ' open from the save; if open is T1, it is opened from the list.
                         open = OtherThanFirstListed(CStr(Modul("mDeclare").GetField("strTheProjectPath").GetValue(Nothing)))
                         If open = "T1.pty" Then
                             CType(Field(f, "lstTypesList"), ListBox).SelectedItem = open
                             Raise(Field(f, "lstTypesList"), "OnDoubleClick", EventArgs.Empty)
                         End If
                         ' The checked items are read, then the selection is cancelled.
                         Answer(Sub() CType(Member(f, "mnuPrint"), ToolStripItem).PerformClick(), Function(d) Upon(IsPrintSelection(d), Sub() checkedTypes = CheckedTypesAndCancel(d)))
                     End Sub)
        Assert.Equal({open}, checkedTypes)
    End Sub

    <Fact>
    Public Sub AddOn_ASecondClickOnTheFrameIsCheckedAgain()
        Dim stacked As Integer
        BuildAndSave(Sub(f)
                         ' the 12" frame goes once on the 30" base; a second click without moving may not stack another
                         Raise(Member(f, "Ex_AddFrame_6"), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                         For n As Integer = 1 To 2
                             Raise(Member(f, "Ex_AddFrame_6"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                         Next
                         ' The second press must leave StackOnCount of the first panel at 1.
                         stacked = CType(Modul("mDeclare").GetField("cPanel").GetValue(Nothing), Object())(0).StackOnCount
                         Save(f, "T2")
                     End Sub)
        Assert.Equal(1, stacked)
    End Sub

    <Fact>
    Public Sub OpenType_LoadsAFileSavedWithoutTheWhiteboardOption()
        Dim reopened As String = ""
        BuildAndSave(Sub(f)
                         Dim pty As String = Path.Combine(CStr(Modul("mDeclare").GetField("strTheProjectPath").GetValue(Nothing)), "T1.pty")
                         ' Every line holding _tWhiteBoardOptions= is dropped from T1.pty before
                         ' the type is opened again.
                         File.WriteAllLines(pty, File.ReadAllLines(pty).Where(Function(l) Not l.Contains("_tWhiteBoardOptions=")).ToArray())
                         CType(Member(f, "mnuNew"), ToolStripItem).PerformClick()
                         Dim list As ListBox = CType(Field(f, "lstTypesList"), ListBox)
                         list.SelectedItem = "T1.pty"
                         Raise(list, "OnDoubleClick", EventArgs.Empty)
                         reopened = Field(f, "lblTotalHeight").Text & " " & CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), Object())(0).PartNumber
                     End Sub)
        ' The expected height and first part number are the same as for a reopen of the untouched
        ' file.
        Assert.Equal("30 KESS24xx", reopened)
    End Sub

    <Fact>
    Public Sub ImportProject_ListsTheTypesBesideAShortFileName()
        Dim listed As String() = Nothing
        Dim project As String = BuildAndSave(Sub(f)
                                                 Dim folder As String = CStr(Modul("mDeclare").GetField("strTheProjectPath").GetValue(Nothing))
                                                 ' A file named just log, with no extension, sits
                                                 ' beside the types in the folder chosen for import.
                                                 File.WriteAllText(Path.Combine(folder, "log"), "")
                                                 Answer(Sub() CType(Member(f, "mnuImport_Project"), ToolStripItem).PerformClick(),
                                                        Function(d) Upon(IsFileDialog(d), Sub() ChooseFile(d, folder)),
                                                        Function(d) Upon(TypeOf d Is frmImporting, Sub()
                                                                                                        ' Every listed item is taken as text; only T1 may
                                                                                                        ' appear.
                                                                                                        listed = CType(Field(d, "chklstPanelType"), CheckedListBox).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
                                                                                                        Press(d, "Cancel")
                                                                                                    End Sub))
                                                 ' mDeclare.Cancel is shared by the builder; it is
                                                 ' set back to False after the importer was cancelled
                                                 ' here.
                                                 Modul("mDeclare").GetField("Cancel").SetValue(Nothing, False)
                                             End Sub)
        Assert.Equal({"T1"}, listed)
    End Sub

    ''' <summary>
    ''' A TEKSIF type T1 with two add-ons, then a last type T2 without items.
    ''' </summary>
    Private Shared Function TwoAddOnsTekSif() As String
        ' The sections are T1 with two ITEM blocks (KPOW24 with option A, KPOF15 with options B
        ' and C), then T2 with none. END=GR never comes, so readers reach the end of the file.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".sif")
        IO.File.WriteAllLines(file, {"GR=TYPES", "TPN=T1", "IT=ITEM", "ITP=KPOW24", "ISL=0", "ION=A", "END=IT",
                                     "IT=ITEM", "ITP=KPOF15", "ISL=0", "ION=B", "ION=C", "END=IT", "END=TP", "TPN=T2", "END=TP"})
        Return file
    End Function

    <Fact>
    Public Sub TekSif_CountsTheSecondAddOnAndStopsAtTheEndOfTheFile()
        Dim file As String = TwoAddOnsTekSif()
        ' Runs the named public shared method of mImportTEKSIF with args and gives its result as
        ' an Integer.
        Dim count = Function(name As String, args As Object()) CInt(Modul("mImportTEKSIF").GetMethod(name).Invoke(Nothing, args))
        ' The second ITEM of T1 holds two ION lines and one ISL line, and the counts expected are
        ' 2 and 1.
        Assert.Equal({2, 1}, {count("GetAddOnOptionCountFromTekSif", {file, 2, "T1"}), count("GetAddOnOptionGTableCountFromTekSif", {file, 2, "T1"})})
        ' T2 holds no ITEM at all, so its element counts must be 0 even though the file ends
        ' without END=GR.
        Assert.Equal({0, 0}, {count("GetElementOptionCountFromTekSif", {file, 0, "T2"}), count("GetElementOptionGTableCountFromTekSif", {file, 0, "T2"})})
    End Sub

    <Fact>
    Public Sub ImportedDoubleArchitecturalGlazedDotTile_GetsItsType()
        Dim tiles As FieldInfo = Modul("mDeclare").GetField("cTile")
        Dim saved As Object = tiles.GetValue(Nothing)
        Try
            ' cTile is replaced by an array of one new TLEPAD, so element 0 is set up from
            ' nothing; the real tiles are put back in Finally.
            tiles.SetValue(Nothing, New TLEPAD() {New TLEPAD})
            Modul("mXpressPanelTypeData").GetMethod("SetupElementFromImport").Invoke(Nothing, {"KEGDS401", 0})
            Dim tile As TLEPAD = CType(tiles.GetValue(Nothing), TLEPAD())(0)
            ' Both sides join type and pattern the same way, so one comparison checks the two.
            Assert.Equal(TLEPAD.TileTypes.Double_Architectural_Glazed & " " & TLEPAD.TilePatterns.DotSolo, tile.Type & " " & tile.Patterns)
        Finally
            tiles.SetValue(Nothing, saved)
        End Try
    End Sub

    ''' <summary>
    ''' Import, Project on a folder holding T9.pty: the type is selected in the list, then checked with the space key.
    ''' </summary>
    <Fact>
    Public Sub ImportProject_TakesATypeCheckedWithTheSpaceKey()
        Dim other As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(other)
        Dim project As String = BuildAndSave(Sub(f)
                                                 ' T9.pty is T1.pty with its Panel Type line renamed,
                                                 ' written into a second folder that the import reads
                                                 ' from.
                                                 File.WriteAllText(Path.Combine(other, "T9.pty"), File.ReadAllText(Path.Combine(CStr(Modul("mDeclare").GetField("strTheProjectPath").GetValue(Nothing)), "T1.pty")).Replace("Panel Type=T1", "Panel Type=T9"))
                                                 ' There are three steps: the folder dialog gets the
                                                 ' other folder, the importer has its first item
                                                 ' checked by the space key, and Import is pressed in
                                                 ' a later step only when btnImport is enabled. If
                                                 ' the button never becomes enabled, that step is
                                                 ' never taken and Answer fails the test.
                                                 Answer(Sub() CType(Member(f, "mnuImport_Project"), ToolStripItem).PerformClick(),
                                                        Function(d) Upon(IsFileDialog(d), Sub() ChooseFile(d, other)),
                                                        Function(d) Upon(TypeOf d Is frmImporting, Sub()
                                                                                                        Dim list As Control = Field(d, "chklstPanelType")
                                                                                                        ' The first item is selected, then a space key press
                                                                                                        ' is raised on the list to check it.
                                                                                                        CType(list, CheckedListBox).SelectedIndex = 0
                                                                                                        Raise(list, "OnKeyPress", New KeyPressEventArgs(" "c))
                                                                                                    End Sub),
                                                        Function(d) Upon(TypeOf d Is frmImporting AndAlso Field(d, "btnImport").Enabled, Sub() Press(d, "Import")))
                                             End Sub)
        ' The imported type is written into the project folder under its new name.
        Assert.True(File.Exists(Path.Combine(project, "T9.pty")))
    End Sub

    ''' <summary>
    ''' Clears the panel and picks the frame named frame, its options dialog answered OK.
    ''' </summary>
    Private Shared Sub Reframe(ByVal f As Form, ByVal frame As String)
        ' Clearing first removes the elements placed so far, the BuildAndSave tile included.
        CType(Member(f, "mnuCClearAllElements"), ToolStripItem).PerformClick()
        Answer(Sub() Raise(Member(f, frame), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)),
               Function(d) Upon(d.GetType().Name = "frmOptionsPanel", Sub() Press(d, "OK")))
    End Sub

    ''' <summary>
    ''' Drop, with OK pressed in the tile options dialog if a placed tile asks for one.
    ''' </summary>
    Private Shared Sub DropAnsweringOptions(ByVal f As Form, ByVal tile As String, ByVal face As String)
        ' Answer cannot serve here, because it fails when a step is never taken and the options
        ' dialog may or may not appear. Instead, this timer presses OK on every visible
        ' frmTileOptions each 150 ms until the drop returns.
        Using t As New Timer With {.Interval = 150}
            AddHandler t.Tick, Sub()
                                   For Each d As Form In Application.OpenForms.OfType(Of frmTileOptions)().Where(Function(o) o.Visible).ToList()
                                       Press(d, "OK")
                                   Next
                               End Sub
            t.Start()
            Drop(f, tile, face, 0)
        End Using
    End Sub

    Private Shared Function PlacedTiles() As String
        ' Lists each placed tile as type and panel location, joined by commas; gives an empty
        ' string when none is placed.
        Return String.Join(", ", CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), TLEPAD()).Where(Function(t) t.Placed).Select(Function(t) t.Type.ToString() & " " & t.PanelLocation.ToString()))
    End Function

    <Fact>
    Public Sub DoubleGlazedCorridorTile_IsRefusedOnTheInsideFrame()
        Dim placed As String = Nothing
        BuildAndSave(Sub(f)
                         ' Reframe also clears the tile BuildAndSave dropped, so any tile listed
                         ' below came from this drop.
                         Reframe(f, "Ex_Standard0")
                         DropAnsweringOptions(f, "Ex_DoubleGlazedCorridor30", "Insidepanel")
                         placed = PlacedTiles()
                         Save(f, "T2")
                     End Sub)
        ' An empty list means the corridor tile was not placed on the inside.
        Assert.Equal("", placed)
    End Sub

    <Fact>
    Public Sub MonolithicWoodCorridorPicture_StartsOneCorridorTile()
        Dim started As String = Nothing
        BuildAndSave(Sub(f)
                         ' Only the mouse down is raised before the tiles are read, so the drag
                         ' has started but nothing is placed yet.
                         Raise(Member(f, "EX_Monolithic_W_CW10"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                         ' Tiles that are visible but not placed are listed as type and power
                         ' configuration; exactly one is expected.
                         started = String.Join(", ", CType(Modul("mDeclare").GetField("cTile").GetValue(Nothing), TLEPAD()).
                             Where(Function(t) t.Visible AndAlso Not t.Placed).Select(Function(t) t.Type.ToString() & " " & t.PowerConfiguration.ToString()))
                         Raise(Member(f, "EX_Monolithic_W_CW10"), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                         Save(f, "T2")
                     End Sub)
        Assert.Equal("Monolithic_Wood_Power_CW Power", started)
    End Sub

    <Fact>
    Public Sub DoubleGlazedCorridorTile_MovedKeepsOneBackTile()
        Dim placed As String = Nothing
        BuildAndSave(Sub(f)
                         Reframe(f, "Ex_Standard0")
                         DropAnsweringOptions(f, "Ex_DoubleGlazedCorridor30", "Outsidepanel")
                         ' picked up and dropped again where it lies
                         Dim tile As Control = CurrentTile()
                         ' The tile's own location is kept and set again before the move, so it is
                         ' dropped exactly where it lay.
                         Dim at As Point = tile.Location
                         Raise(tile, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                         tile.Location = at
                         Raise(tile, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, 5, 0))
                         Raise(tile, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                         placed = PlacedTiles()
                         Save(f, "T2")
                     End Sub)
        ' Expected are the outside tile and a single back tile inside, with no second back tile
        ' added by the move.
        Assert.Equal("Double_Glazed_Corridor PanelOutside, Double_Glaze_Corridor_Back PanelInside", placed)
    End Sub

    ''' <summary>
    ''' Import, SIF on a TEKSIF file holding lines: its first type is checked and imported.
    ''' </summary>
    Private Shared Sub ImportTekSif(ByVal f As Form, ByVal lines As String())
        Dim sif As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".sif")
        File.WriteAllLines(sif, lines)
        ' The file dialog gets the full path of the SIF file; the first frmImporting step checks
        ' item 0, and the second waits until btnImport is enabled before pressing Import.
        Answer(Sub() CType(Member(f, "mnuImport_SIF"), ToolStripItem).PerformClick(),
               Function(d) Upon(IsFileDialog(d), Sub() ChooseFile(d, sif)),
               Function(d) Upon(TypeOf d Is frmImporting, Sub() CType(Field(d, "chklstPanelType"), CheckedListBox).SetItemChecked(0, True)),
               Function(d) Upon(TypeOf d Is frmImporting AndAlso Field(d, "btnImport").Enabled, Sub() Press(d, "Import")))
    End Sub

    <Fact>
    Public Sub ImportSif_KeepsTheOptionLevelsOfTheFrameAndTheTiles()
        ' T3's frame KPUT3024 has options A and B in group G1 and C in G2; its tile KES24 has A
        ' and B in G1.
        Dim project As String = BuildAndSave(Sub(f) ImportTekSif(f, {"GR=TYPES", "TP=TYPE", "TPN=T3", "TMC=TLE", "TFR=2", "THT=30", "TTH=30",
                                                                     "IT=ITEM", "ITP=KES24", "IOR=0", "ISD=0", "IHT=24", "ISL=0", "IOG=G1", "ION=A", "ISL=1", "IOG=G1", "ION=B", "END=IT", "END=TP", "END=GR",
                                                                     "PN=KPUT3024", "OSL=0", "OG=G1", "ON=A", "OSL=1", "OG=G1", "ON=B", "OSL=0", "OG=G2", "ON=C", "TK=1"}))
        Dim pty As String() = File.ReadAllLines(Path.Combine(project, "T3.pty"))
        ' The counters match those groups: 2 and 1 for the frame's G1 and G2, and 2 for the tile's
        ' G1, in file order.
        Assert.Equal({"0_1_pONGtableCounter=2", "0_2_pONGtableCounter=1", "Tile_0_1_tONGtableCounter=2"}, pty.Where(Function(l) l.Contains("ONGtableCounter=")).ToArray())
    End Sub

    ''' <summary>
    ''' A type whose section runs to the end of the file: its top trim is read to there.
    ''' </summary>
    <Fact>
    Public Sub ImportSif_ReadsTheTopTrimOfATypeWithoutEndToTheEndOfTheFile()
        ' The type has no END=TP or END=GR, so its only item, the trim KTRXX with option A, runs
        ' to the end of the file.
        Dim project As String = BuildAndSave(Sub(f) ImportTekSif(f, {"GR=TYPES", "TP=TYPE", "TPN=T3", "TMC=TLE", "TFR=2", "THT=30", "TTH=30",
                                                                     "IT=ITEM", "ITP=KTRXX", "ISL=0", "IOG=G1", "ION=A", "ISD=2", "END=IT"}))
        ' One option must be counted for the top trim.
        Assert.Contains("0_1_trON_G_Counter=1", File.ReadAllLines(Path.Combine(project, "T3.pty")))
    End Sub

    <Fact>
    Public Sub CancelledPanelOptions_LeaveTheFrameIncompleteBesideASpecialTopTrim()
        Dim complete As Boolean = True
        BuildAndSave(Sub(f)
                         ' The top trim is right clicked and made special before the panel options
                         ' are opened.
                         Raise(Member(f, "lblTopTrim"), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                         Raise(Member(f, "lblTopTrim"), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                         MakeSpecial(f, "mnuCSpecial")
                         ' Clicking Paneloptions0 opens the panel options dialog, which is then
                         ' cancelled.
                         Answer(Sub() Raise(Member(f, "Paneloptions0"), "OnClick", EventArgs.Empty),
                                Function(d) Upon(d.GetType().Name = "frmOptionsPanel", Sub() Press(d, "Cancel")))
                         complete = CType(Modul("mDeclare").GetField("cPanel").GetValue(Nothing), Object())(0).Complete
                         Save(f, "T2")
                     End Sub)
        ' Cancelling must leave the first panel marked incomplete.
        Assert.False(complete)
    End Sub
End Class
