Imports System.Reflection
Imports DragButtonLib.v8

''' <summary>
''' Runs the builder through its launcher on a project folder of its own (the INI TALVELIO beside
''' the assembly points at it while a test runs): a 29" flush frame, a 22" fabric fascia dragged
''' onto the outside face at level 2, saved as T1.
''' </summary>
Public Class Part016_TALVELIOTests
    ''' <summary>
    ''' These flags reach non-public instance members: the protected On methods, the private event
    ''' and menu fields, and the builder's private import methods.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Raises a mouse or key event on c as Windows would, so every handler joined to it runs.
    ''' </summary>
    Private Shared Sub Raise(c As Control, name As String, e As EventArgs)
        If TypeOf c Is PBDragButton Then
            ' A PBDragButton's handlers are reached through the private field named after the
            ' event plus Event, where a VB event keeps its delegate. DynamicInvoke calls every
            ' handler with c and e.
            CType(GetType(PBDragButton).GetField(name & "Event", Flags).GetValue(c), [Delegate]).DynamicInvoke(c, e)
        Else
            ' Other controls get their protected On method called, which raises the event as the
            ' control itself would. For example, MouseMove calls OnMouseMove.
            GetType(Control).GetMethod("On" & name, Flags).Invoke(c, {e})
        End If
    End Sub

    ''' <summary>
    ''' Launches the builder and runs steps on it once its Shown handler has written PrintClosed=False.
    ''' </summary>
    Private Shared Sub Launch(builder As Action(Of Form), ParamArray more() As Func(Of Form, Action))
        Dim ini As String = SelreBex.v8.cComm.iniPath("TALVELIO")
        ' PrintClosed is cleared first, so a False left by an earlier launch can't satisfy the
        ' check below before this builder has shown.
        SelreBex.v8.cComm.INI_Write("Print", "PrintClosed", "", ini)
        ' The builder's own responder goes first, and any extra responders follow in the order
        ' given. It acts only on a form named frmPanelBuilder once the INI reads False.
        Answer(Sub() Call New TALVELIO.v8.cPBTDI().LaunchPanelBuilder(True, "8"),
               New Func(Of Form, Action)() {Function(f) Upon(f.Name = "frmPanelBuilder" AndAlso SelreBex.v8.cComm.INI_Read("Print", "PrintClosed", ini, "") = "False", Sub() builder(f))}.Concat(more).ToArray())
    End Sub

    Private Shared Function Declared(name As String) As Object
        ' Reads a public shared field of mDeclare by name, reached through cPBTDI's assembly.
        ' GetValue takes Nothing because the field belongs to no instance.
        Return GetType(TALVELIO.v8.cPBTDI).Assembly.GetType("TALVELIO.v8.mDeclare").GetField(name).GetValue(Nothing)
    End Function

    ''' <summary>
    ''' The drag follows the pointer and judges the spot where the previous move left the fascia, so
    ''' the pointer steps onto the spot where its top left must land.
    ''' </summary>
    Private Shared Sub BuildAndSave(f As Form)
        ' A press on this frame tile picks the flush frame before the fascia is dragged. The press
        ' carries position 0,0.
        Raise(Field(f, "Ex_Flush_Wall0"), "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Drag(f, "Ex_TackD3", "OutsidePanel_0")
        ' Saving under T1 writes the T1.pty type file and the SIF files the tests check.
        SaveAs(f, "T1")
        f.Close()
    End Sub

    ''' <summary>
    ''' Drags the palette tile named tile onto level 2 of the face panel (OutsidePanel_0 or InsidePanel_0).
    ''' </summary>
    Private Shared Sub Drag(f As Form, tile As String, panel As String)
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        ' This point is two pixels right of the panel's left edge, in the form's client
        ' coordinates.
        Dim left As Integer = f.PointToClient(Field(f, panel).PointToScreen(Point.Empty)).X + 2
        Dim source As Control = Field(f, tile)
        Raise(source, "MouseDown", press)
        ' Three moves step the pointer left by one pixel each. With the panel edge at x 100, they
        ' go to 102, 101 and 100, each 2 above Tile_Level2.
        For Each dx As Integer In {2, 1, 0}
            ' Tile_Level2 is used as a y in the form's client space and converted to screen
            ' coordinates together with x. The args of each move keep position 0,0, so only
            ' Cursor.Position changes.
            Cursor.Position = f.PointToScreen(New Point(left + dx - 2, CInt(Declared("Tile_Level2")) - 2))
            Raise(source, "MouseMove", press)
        Next
        Raise(source, "MouseUp", press)
    End Sub

    Private Shared Sub InProject(test As Action(Of String))
        ' A Sample.prj folder sits inside a unique temp folder, holding the 3DSYM and SIFFILES
        ' subfolders that the INI below points at.
        Dim prj As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "Sample.prj")
        Directory.CreateDirectory(Path.Combine(prj, "3DSYM"))
        Directory.CreateDirectory(Path.Combine(prj, "SIFFILES"))
        Dim ini As String = SelreBex.v8.cComm.iniPath("TALVELIO")
        ' The INI as shipped is kept and written back in Finally, so other tests and later runs
        ' see it unchanged even when a test fails.
        Dim shipped As String = File.ReadAllText(ini)
        Try
            ' Only the TALVELIO section with the project, 3DSym and SIF paths is written. The
            ' subfolders are joined with backslashes.
            File.WriteAllText(ini, "[TALVELIO]" & vbCrLf & "Project Path=" & prj & vbCrLf & "3DSym Path=" & prj & "\3DSYM" & vbCrLf & "SIF Path=" & prj & "\SIFFILES" & vbCrLf)
            ' Each test starts from a project holding type T1 from BuildAndSave. An options panel,
            ' if one comes up, is answered with OK.
            Launch(AddressOf BuildAndSave, Function(f) Upon(TypeOf f Is TALVELIO.v8.frmOptionsPanel, Sub() Press(f, "OK")))
            ' The test receives the project folder and does its own launches and checks.
            test(prj)
        Finally
            File.WriteAllText(ini, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub SavedType_OpensAgainOnTheNextStart()
        InProject(Sub(prj)
                      ' BuildAndSave left T1.pty in the project folder itself, not in 3DSYM.
                      Assert.True(File.Exists(Path.Combine(prj, "T1.pty")))
                      Dim name As String = Nothing, height As String = Nothing, tile As TALVELIO.v8.TDIPAD = Nothing
                      ' A second launch in the same project should open T1. Values are captured
                      ' inside and asserted after Launch returns, so f.Close runs even when a
                      ' check would fail.
                      Launch(Sub(f)
                                 name = Field(f, "cboTypes").Text
                                 height = Field(f, "lblTotalHeight").Text
                                 ' cTile is a shared array in mDeclare. Slot 0 is checked for the
                                 ' fascia that BuildAndSave placed.
                                 tile = CType(Declared("cTile"), TALVELIO.v8.TDIPAD())(0)
                                 f.Close()
                             End Sub)
                      Assert.Equal("T1", name)
                      ' 29 is the height of the flush frame T1 was built on.
                      Assert.Equal("29", height)
                      Assert.True(tile.Placed)
                      Assert.Equal(TALVELIO.v8.TDIPAD.TileTypes.Tackable_UNEUTR, tile.Type)
                      Assert.Equal(2, CInt(tile.Level))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Save_WritesASifPerWidthWithFrameAndFascia()
        InProject(Sub(prj)
                      Dim sifs As String() = Directory.GetFiles(Path.Combine(prj, "SIFFILES"), "*.sif")
                      ' Saving writes one SIF per width into SIFFILES, 13 in all for T1.
                      Assert.Equal(13, sifs.Length)
                      ' Each SIF name is the width followed by the type name. In 48T1.sif, the
                      ' frame and fascia part numbers end in 48, after their heights 29 and 22.
                      Dim lines As String() = File.ReadAllLines(Path.Combine(prj, "SIFFILES", "48T1.sif"))
                      Assert.Contains("PN=UNPFR2948", lines)
                      Assert.Contains("PN=UNEUTR2248", lines)
                      ' The frame's description sits three lines below its part number, and the
                      ' file ends with TL=0.
                      Assert.Equal("T5=Flush Panel Wall - UNPFR", lines(Array.IndexOf(lines, "PN=UNPFR2948") + 3))
                      Assert.Equal("TL=0", lines.Last())
                  End Sub)
    End Sub

    <Fact>
    Public Sub SaveAs_NamesTheTypeAfterTheFileChosen()
        InProject(Sub(prj)
                      Launch(Sub(f)
                                 ' Save As asks for a file, and the type takes the name of the
                                 ' file chosen, so T2.pty appears beside T1.pty.
                                 Answer(Sub() Click(f, "mnuSaveAs"),
                                        Function(d) Upon(IsFileDialog(d), Sub() ChooseFile(d, "T2.pty")))
                                 f.Close()
                             End Sub)
                      Assert.True(File.Exists(Path.Combine(prj, "T2.pty")))
                  End Sub)
    End Sub

    Private Shared Sub Click(f As Form, item As String)
        ' The menu item is read from the form's private field with a leading underscore, where VB
        ' keeps a WithEvents variable, and is then clicked.
        CType(f.GetType().GetField("_" & item, Flags).GetValue(f), ToolStripItem).PerformClick()
    End Sub

    Private Shared Sub SaveAs(f As Form, name As String)
        ' Typing a name into cboTypes and pressing Enter saves the open type under it, as the SIF
        ' files named after T1, T2 and T3 show.
        Field(f, "cboTypes").Text = name
        Raise(Field(f, "cboTypes"), "KeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Makes the one placed tile a special 30" wide, customer request SP1.
    ''' </summary>
    Private Shared Sub MakeSpecial(f As Form)
        ' IntcurrentTile is set, as a Short, to the index of the first placed tile, and the
        ' specials menu then acts on that tile.
        GetType(TALVELIO.v8.cPBTDI).Assembly.GetType("TALVELIO.v8.mTileInfo").GetField("IntcurrentTile").SetValue(Nothing, CShort(Array.FindIndex(CType(Declared("cTile"), TALVELIO.v8.TDIPAD()), Function(t) t.Placed)))
        Answer(Sub() Click(f, "mnuMakeSpecials"), AddressOf Special30)
    End Sub

    <Fact>
    Public Sub RemoveSpecial_GivesTheTileItsStandardPartNumberAgain()
        InProject(Sub(prj)
                      Launch(Sub(f)
                                 MakeSpecial(f)
                                 ' Removing the special right after making it should bring back
                                 ' the standard 22 fascia part number in the 48-wide SIF.
                                 Click(f, "munRemoveSpecials")
                                 SaveAs(f, "T2")
                                 f.Close()
                             End Sub)
                      Assert.Contains("PN=UNEUTR2248", File.ReadAllLines(Path.Combine(prj, "SIFFILES", "48T2.sif")))
                  End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedType_KeepsTheStretchSideAndTheSpecialPartNumber()
        InProject(Sub(prj)
                      Launch(Sub(f)
                                 MakeSpecial(f)
                                 ' Dragging the stretch fascia onto the inside face opens
                                 ' frmStrechedSolidFascia, where the right side is chosen before
                                 ' OK.
                                 Answer(Sub() Drag(f, "Ex_StretchSolid22", "InsidePanel_0"),
                                        Function(d) Upon(TypeOf d Is TALVELIO.v8.frmStrechedSolidFascia, Sub()
                                                                                                            CType(Field(d, "optRight"), RadioButton).Checked = True
                                                                                                            Press(d, "OK")
                                                                                                        End Sub))
                                 SaveAs(f, "T2")
                                 f.Close()
                             End Sub)
                      ' the next start opens T2 again, which is saved as T3
                      Launch(Sub(f)
                                 SaveAs(f, "T3")
                                 f.Close()
                             End Sub)
                      ' The 30-inch special gives a 30-wide SIF. Both the fascia and the stretch
                      ' part carry 30, and the stretch part ends in R for the right side chosen
                      ' before the reopen.
                      Dim sif As String() = File.ReadAllLines(Path.Combine(prj, "SIFFILES", "30T3.sif"))
                      Assert.Contains("PN=UNEUTR2230", sif)
                      Assert.Contains("PN=UNYSD2230R", sif)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ImportProject_TakesTheOnlyTypeChecked()
        InProject(Sub(prj)
                      Dim other As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
                      Directory.CreateDirectory(other)
                      ' The copy is renamed inside its content too, so the import finds a type T9
                      ' that the project lacks.
                      File.WriteAllText(Path.Combine(other, "T9.pty"), File.ReadAllText(Path.Combine(prj, "T1.pty")).Replace("Panel Type=T1", "Panel Type=T9"))
                      Launch(Sub(f)
                                 ' The file dialog gets the other folder. Then frmImporting is
                                 ' answered twice: once to check and select its first type, and
                                 ' again, once btnImport is enabled, to press Import.
                                 Answer(Sub() Click(f, "mnuImport_Project"),
                                        Function(d) Upon(IsFileDialog(d), Sub() ChooseFile(d, other)),
                                        Function(d) Upon(TypeOf d Is TALVELIO.v8.frmImporting, Sub()
                                                                                                  Dim list As CheckedListBox = CType(Field(d, "chklstPanelType"), CheckedListBox)
                                                                                                  list.SetItemChecked(0, True)
                                                                                                  list.SelectedIndex = 0
                                                                                              End Sub),
                                        Function(d) Upon(TypeOf d Is TALVELIO.v8.frmImporting AndAlso Field(d, "btnImport").Enabled, Sub() Press(d, "Import")))
                                 f.Close()
                             End Sub)
                      Assert.True(File.Exists(Path.Combine(prj, "T9.pty")))
                  End Sub)
    End Sub

    <Fact>
    Public Sub DeletingATile_UnderThePointerKeepsTheBuilderRunning()
        Dim failure As Exception = Nothing
        InProject(Sub(prj) Launch(Sub(f)
                                      ' The first placed tile is made current and then deleted
                                      ' through the menu.
                                      Dim tile As TALVELIO.v8.TDIPAD = CType(Declared("cTile"), TALVELIO.v8.TDIPAD()).First(Function(t) t.Placed)
                                      GetType(TALVELIO.v8.cPBTDI).Assembly.GetType("TALVELIO.v8.mTileInfo").GetField("IntcurrentTile").SetValue(Nothing, tile.Index)
                                      Click(f, "mnuDeleteTile")
                                      ' the pointer is still over the deleted tile, which gets the move queued for it
                                      Try
                                          ' Both ways Raise invokes handlers wrap a thrown
                                          ' exception in TargetInvocationException. The inner one
                                          ' is kept and checked after the builder has closed.
                                          Raise(tile, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                                      Catch ex As Reflection.TargetInvocationException
                                          failure = ex.InnerException
                                      End Try
                                      f.Close()
                                  End Sub, Function(d) Upon(d.Text = "Save Changes", Sub() Press(d, "No"))))
        Assert.Null(failure)
    End Sub

    <Fact>
    Public Sub PrintSelection_ChecksTheOpenType()
        Dim checkedTypes As String() = Nothing, open As String = Nothing
        InProject(Sub(prj) Launch(Sub(f)
                                      ' After saving T2, the project folder holds both T1.pty and
                                      ' T2.pty.
                                      SaveAs(f, "T2")
                                      open = OtherThanFirstListed(prj)
                                      ' When the helper names T1, it is opened by a double-click
                                      ' in lstTypesList. The print selection should then check
                                      ' that open type alone.
                                      If open = "T1.pty" Then
                                          CType(Field(f, "lstTypesList"), ListBox).SelectedItem = open
                                          Raise(Field(f, "lstTypesList"), "DoubleClick", EventArgs.Empty)
                                      End If
                                      ' The checked types of the print selection are recorded and
                                      ' the dialog cancelled, so nothing is printed.
                                      Answer(Sub() Click(f, "mnuPrint"), Function(d) Upon(IsPrintSelection(d), Sub() checkedTypes = CheckedTypesAndCancel(d)))
                                      f.Close()
                                  End Sub))
        Assert.Equal({open}, checkedTypes)
    End Sub

    <Fact>
    Public Sub Print_TakesTheOptionsOfTheTilesSaved()
        Dim rows As String() = Nothing
        InProject(Sub(prj) Launch(Sub(f)
                                      ' All types are checked and printed. The preview rows built
                                      ' for that are then read from mPanelBuilder.
                                      Answer(Sub() Click(f, "mnuPrint"), Function(d) Upon(IsPrintSelection(d), Sub() CheckAllAndOk(d)))
                                      rows = CType(GetType(TALVELIO.v8.cPBTDI).Assembly.GetType("TALVELIO.v8.mPanelBuilder").GetField("PanelOptionPreview").GetValue(Nothing), SelreBex.v8.cPanelBuilder.PanelOptionPreviewType())(0).PN
                                      ' Single requires exactly one print preview to be open, and
                                      ' it is closed before the builder.
                                      Application.OpenForms.OfType(Of PrintPreviewDialog)().Single().Close()
                                      f.Close()
                                  End Sub))
        Assert.Contains("UNEUTR22xx", rows)
    End Sub

    <Fact>
    Public Sub Drag_PlacesA27InchFascia()
        Dim placed As Boolean = False
        InProject(Sub(prj) Launch(Sub(f)
                                      Drag(f, "Ex_TackL27", "InsidePanel_0")
                                      ' The drop counts only if some placed tile has the 27
                                      ' height.
                                      placed = CType(Declared("cTile"), TALVELIO.v8.TDIPAD()).Any(Function(t) t.Placed AndAlso t.TileHeight = TALVELIO.v8.TDIPAD.TileHeights.TH_27)
                                      f.Close()
                                  End Sub, Function(d) Upon(d.Text = "Save Changes", Sub() Press(d, "No"))))
        Assert.True(placed)
    End Sub

    <Fact>
    Public Sub SaveWithTooLongAName_KeepsTheNameTyped()
        Dim name As String = Nothing
        InProject(Sub(prj) Launch(Sub(f)
                                      ' The 21-character name is refused with an Invalid Panel
                                      ' Type Name message, whose title is trimmed before
                                      ' comparing. The combo box must still show what was typed.
                                      Answer(Sub() SaveAs(f, "T12345678901234567890"), Function(d) Upon(d.Text.Trim() = "Invalid Panel Type Name", Sub() Press(d, "OK")))
                                      name = Field(f, "cboTypes").Text
                                      f.Close()
                                  End Sub))
        Assert.Equal("T12345678901234567890", name)
    End Sub

    <Fact>
    Public Sub ImportedSifElement_KeepsTheLevelsOfItsOptionGroups()
        Dim sif As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".sif")
        ' The file holds one type S1 with one UNEUTR22 item of height 22 and three options, each
        ' ION line preceded by an ISL line.
        File.WriteAllLines(sif, {"GR=TYPES", "TP=TYPE", "TPN=S1", "TMC=BELROLIO", "TFR=67", "THT=29", "TTH=29",
                                 "IT=ITEM", "ITP=UNEUTR22", "IOR=1", "ISD=0", "IHT=22",
                                 "ISL=0", "ION=FAB1", "ISL=1", "ION=FAB2", "ISL=0", "ION=TRIM1", "END=IT", "END=TP", "END=GR"})
        Dim levels As Integer() = Nothing
        InProject(Sub(prj) Launch(Sub(f)
                                      ' The builder's private methods run in this order: ClearAll
                                      ' with no arguments, then the frame and element imports,
                                      ' each given the SIF path and type S1.
                                      For Each job As String In {"ClearAll", "ImportBasePanelFrameFromTEKSif", "ImportElementFromTEKSif"}
                                          Dim m As MethodInfo = f.GetType().GetMethod(job, Flags)
                                          m.Invoke(f, If(m.GetParameters().Length = 0, Nothing, New Object() {sif, "S1"}))
                                      Next
                                      ' The first tile's TileON_Level is read after both imports.
                                      levels = CType(Declared("cTile"), TALVELIO.v8.TDIPAD())(0).TileON_Level
                                      f.Close()
                                  End Sub))
        Assert.Equal({0, 2, 1}, levels)
    End Sub
End Class
