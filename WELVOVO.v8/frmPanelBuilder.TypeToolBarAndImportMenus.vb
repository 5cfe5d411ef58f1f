' Runs the panel-type toolbar and menu commands and imports panel types either from a folder of
' .pty files or from an mdb database. The toolbar and menu handlers choose an action from a text
' key. Both imports follow the same order: fill shared lists, show frmImporting, then for each
' name read back from ImportPanelTypeName up to ImportPanelTypeIndex, clear the editor, rebuild
' the type and save it with SaveFiles(True). During an import the Wait flag and the wait cursor
' are set, and afterwards the status bar, cursor, Wait and ImportPanelTypeIndex are reset so the
' next import starts clean.
Imports Microsoft.Win32
Imports System.IO

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
#End Region
#Region "Private functions and subroutines"
    ''' <summary>
    ''' Each toolbar item is recognised by its Tag text, so every item needs a Tag: a Tag of Nothing
    ''' throws on ToString, and a Tag that matches no case does nothing.
    ''' </summary>
    Private Sub PanelTypeTooBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles PanelTypeTooBar.ItemClicked
        Dim item As String = e.ClickedItem.Tag.ToString
        Select Case item
            Case "Save"
                SaveFiles(False)
            Case "Open"
                ' Open uses SelectedListIndex as the list last left it; a negative value means
                ' there is nothing to open, and only the message is shown.
                If SelectedListIndex >= 0 Then
                    OpenPanelTypeSelected()
                Else
                    MsgBox("Please select one type to open.", MsgBoxStyle.Information, STITLE)
                End If
            Case "Preview"
                ' Preview stores MultiselectedIndex() in SelectedListIndex and goes on only when
                ' that value is above zero, so a result of 0 shows the message. The last list
                ' index is passed as the bound for SelectedTypes.
                SelectedListIndex = MultiselectedIndex()
                If SelectedListIndex > 0 Then
                    SetPrintVariables(lstTypesList.Items.Count - 1, SelectedTypes)
                Else
                    MsgBox("Please select panel type(s) to preview.", MsgBoxStyle.Information, STITLE)
                End If
            Case "Delete"
                Dim DeletedFile As String = Nothing
                SelectedListIndex = MultiselectedIndex()
                If SelectedListIndex > 0 Then
                    ' Looks through the selection for the file name of the type now open, for
                    ' example "W12.pty" when strPanelTypeName is "W12", so the editor can be
                    ' cleared if that file is deleted.
                    For i = 0 To lstTypesList.Items.Count - 1
                        If SelectedTypes(i) = strPanelTypeName & ".pty" Then
                            DeletedFile = SelectedTypes(i)
                        End If
                    Next
                End If
                ' The delete call runs whatever MultiselectedIndex returned. ClearAll follows only
                ' when the call returns True and the open type's file was among the selection;
                ' otherwise DeletedFile stays Nothing and the editor keeps its data.
                If cmm.DeletPanelTypeSelected(lstTypesList, strTheProjectPath, strThe3DSym_Dir, strTheSIFFiles_Dir, ".pty") Then
                    If DeletedFile = strPanelTypeName & ".pty" Then
                        ClearAll()
                    End If
                End If
            Case "Refresh"
                ' Only repaints the list control; the folder is not read again.
                lstTypesList.Refresh()
            Case "Select"
                Dim ln As Integer
                ' Selects every item so that Preview and Delete then act on the whole list.
                For ln = 0 To (lstTypesList.Items.Count - 1)
                    lstTypesList.SetSelected(ln, True)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Marks a frame (isFrame True, on cPanel(Index)) or the top trim (isFrame False) as visited by
    ''' setting its ON counter to 1, then sets its complete state and image from the Special flag.
    ''' In the top-trim branch a special trim only changes the image and leaves
    ''' TopTrimOptionComplete unchanged. The import calls this when the counter is still 0, because
    ''' the final image checks need a counter above 0.
    ''' </summary>
    Private Sub IncompleteOptions(ByVal isFrame As Boolean, ByVal Index As Integer)
        With cPanel(Index)
            If Not isFrame Then
                .TopTrimON_Counter = 1
                If Not .SpecialTopTrim.special Then
                    .TopTrimOptionComplete = False
                    picTopTrimOption.Image = My.Resources.Incomplete
                Else
                    picTopTrimOption.Image = My.Resources.Complete
                End If
            Else
                .FrameON_Counter = 1
                If Not .Special.special Then
                    .Complete = False
                    outsidePic(Index).Image = My.Resources.Incomplete
                Else
                    .Complete = True
                    outsidePic(Index).Image = My.Resources.Complete
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs a menu command named by mnuName; a name that matches no case does nothing.
    ''' </summary>
    Private Sub Menu_Click(ByVal mnuName As String)
        Select Case mnuName
            Case "New" : ClearAll()
            Case "Open"
                Dim oFilename As String = FileOpenDialog("pty", "Open Panel Type", "pty files (*. pty) |*.pty|All files (*.*)|*.*", strTheProjectPath, False)
                If (Not oFilename = "") Then
                    ' InStrRev gives a 1-based position, or 0 when the text is absent, so any name
                    ' that contains ".pty" passes. The type is drawn and highlighted in the list
                    ' only when Load_PTY returns True.
                    If InStrRev(oFilename, ".pty") > 0 Then
                        If Load_PTY(oFilename) Then
                            Application.DoEvents()
                            PicturePanelType()
                            cmm.HightlightPanelTypeList(lstTypesList, ".pty", strPanelTypeName)
                        End If
                    End If
                End If
            Case "PanelView"
                ' Each view toggle flips its flag first and then calls its routine, so a second
                ' click brings back the earlier state.
                boolPanelView = Not boolPanelView
                devDepotPanelView()
            Case "PN"
                boolViewPartNumber = Not boolViewPartNumber
                ViewPN()
            Case "Graph"
                boolViewImgOnTile = Not boolViewImgOnTile
                ViewImg()
            Case "OnTop"
                boolAlwaysOnTop = Not boolAlwaysOnTop
                AllWaysOnTop()
            Case "StatusBar"
                boolViewStatusBar = Not boolViewStatusBar
                ViewStatusbar()
            Case "Help"
                cmm.ShowSplash(True, My.Resources.Splash, "Version: " & pbCADVersion, "Mitavan")
            Case "Elevations"
                PlaceElevationSymbol()
        End Select
    End Sub

    ''' <summary>
    ''' Asks the running AutoCAD to place the elevation symbol of the current type. The type must
    ''' have a name and must save first; when SaveFiles returns False nothing is sent.
    ''' </summary>
    Private Sub PlaceElevationSymbol()
        Try

            If strPanelTypeName = "" Then
                Status_Text_Icon(StatusBar, "Please select or save a panel type first.", My.Resources.Button_Red, 0)
                Exit Sub
            End If

            If Not SaveFiles(False) Then
                Exit Sub
            End If

            Dim elev As String = strPanelTypeName & "_ELE"
            ' GetObject with no path attaches to a running AutoCAD and throws when none is
            ' running, which the Catch reports. The trailing carriage return submits the command;
            ' for type "W12" it sends "PPN W12_ELE N".
            GetObject(, "AutoCAD.Application").ActiveDocument.SendCommand("PPN " & elev & " N" & vbCr)
            Status_Text_Icon(StatusBar, "Placing elevation symbol: " & elev, My.Resources.Button_Green, 0)
        Catch ex As Exception
            MsgBox("Unable to place elevation symbol." & vbCr & ex.Message, MsgBoxStyle.Information, STITLE)
        End Try
    End Sub

    'Imports the pty files of a whole project folder.
    Private Sub mnuImport_Project_Click(sender As Object, e As EventArgs) Handles mnuImport_Project.Click
        ' The folder browser starts at strTheProjectPath when f is empty and otherwise at f, and
        ' the folder chosen is stored back in f.
        If f = "" Then
            f = cmm.BrowseForProjectFolder("Importing Panel Type...", strTheProjectPath)
        Else
            f = cmm.BrowseForProjectFolder("Importing Panel Type...", f)
        End If

        If Not f = "" Then
            ' GetFiles returns only the files at the top level of the folder.
            Dim files() As String = Directory.GetFiles(f)
            Dim i As Integer, c As Integer = -1
            Dim file As String
            For i = 0 To files.Length - 1
                file = Path.GetFileName(files(i))
                ' Suffix test is exact and case-sensitive, so "W12.pty" adds "W12" while "W12.PTY"
                ' is skipped; the length check keeps Substring in range for names shorter than
                ' four characters.
                If file.Length >= 4 AndAlso file.Substring(file.Length - 4, 4) = ".pty" Then
                    c = c + 1
                    ' The array grows by one element per match, so c ends as the last index, or -1
                    ' when nothing matched.
                    ReDim Preserve PanelTypeName(c)
                    PanelTypeName(c) = file.Substring(0, file.Length - 4)
                End If
            Next
            If c = -1 Then
                MsgBox("There are no panel type files in the selected folder." & vbCr & vbCr &
                       "Please select a project folder.", MsgBoxStyle.Exclamation, "Importing panel type")
            Else
                ' ImportPanelType is set before the dialog opens, and ImportPanelTypeIndex and
                ' ImportPanelTypeName are read after it closes.
                ImportPanelType = ImportInfo.ProjectPty

                Dim dialog As New frmImporting
                dialog.ShowDialog()

                Status_Text_Icon(StatusBar, "Importing panel type from " & f, My.Resources.Button_Green, 0)
                Me.Cursor = Cursors.WaitCursor
                Wait = True

                Dim j As Integer
                ' An ImportPanelTypeIndex of -1 skips the loop, and empty names are skipped.
                ' SaveFiles(True) runs even when Load_PTY returns False.
                For j = 0 To ImportPanelTypeIndex
                    If Not ImportPanelTypeName(j) = "" Then
                        ClearAll()
                        If Load_PTY(f & "\" & ImportPanelTypeName(j) & ".pty") Then
                            PicturePanelType()
                        End If
                        SaveFiles(True)
                    End If
                Next
                ' Clears the shared import lists so the next import begins empty.
                ImportPanelTypeIndex = -1
                ImportPanelTypeName = Nothing
                PanelTypeName = Nothing
                Status_Text_Icon(StatusBar, "", Nothing, 0)
                Me.Cursor = Cursors.Default
                Wait = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imports panel types from an mdb file: loads its tables, lets the user choose types in
    ''' frmImporting, then rebuilds the frame, add-ons, elements and tiles of each chosen type from
    ''' the loaded data arrays and saves it.
    ''' </summary>
    Private Sub mnuImport_xpress_Click(sender As Object, e As EventArgs) Handles mnuImport_Express.Click
        Try
            Dim filename As String = FileOpenDialog("mdb", "Open mdb file for importing panel types", "mdb files (*. mdb) |*.mdb|All files (*.*)|*.*", strTheMDBPath, False)
            Dim index As Integer

            If Not filename = "" Then
                ImportPanelType = ImportInfo.Xpress

                If InStrRev(filename, ".mdb") > 0 Then
                    importFileName = filename
                    index = InStrRev(importFileName, "\")
                    ' Keeps the folder for the next dialog: for "D:\jobs\a.mdb", InStrRev finds
                    ' the last "\" at 8, and Substring(0, 7) gives "D:\jobs".
                    strTheMDBPath = importFileName.Substring(0, index - 1)

                    cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
                    dsPanelTypes = cXpressPanelTypeData.DataModule.GetPanelTypes()

                    ' The chooser opens only when the panelTypes table has rows; an empty file
                    ' ends the import here.
                    If tableRows("panelTypes") > 0 Then
                        Dim dialog As New frmImporting
                        dialog.ShowDialog()
                    Else
                        MsgBox("No panel type found in file - '" & importFileName & "'", MsgBoxStyle.Critical, "Importing panel types")
                        Exit Sub
                    End If

                    ' Stops when no type was chosen or Cancel is set. Cancel is reset so a later
                    ' import is not stopped by it.
                    If ImportPanelTypeIndex < 0 Or Cancel Then
                        Cancel = False
                        Exit Sub
                    End If

                    Status_Text_Icon(StatusBar, "Importing panel type from " & filename, My.Resources.Button_Green, 0)
                    Me.Cursor = Cursors.WaitCursor
                    Wait = True

                    ' Row counts of the element and add-on tables, used as loop bounds over
                    ' PanelElementData and PanelAddOnData.
                    Dim c As Integer = tableRows("TypeElements")
                    Dim d As Integer = tableRows("AddOnPanels")

                    Dim i As Integer, j As Integer
                    For i = 0 To ImportPanelTypeIndex
                        ' Chosen name i is compared with column 0 of frame row i, so the two lists
                        ' must be in the same order; a mismatch skips that entry.
                        If ImportPanelTypeName(i) = PanelFrameData(0, i) Then
                            ClearAll()
                            Call ImportingPanelFrame(i)
                            ' A cancel inside the frame import ends the whole run; types already
                            ' saved stay saved.
                            If Cancel Then
                                Cancel = False
                                Me.Cursor = Cursors.Default
                                Wait = False
                                Exit Sub
                            End If

                            Call ImportingPanelFrameOptions(i)

                            ' For an add-on type the height comes from column 3 of this type's
                            ' frame row.
                            If cPanel(0).Type = cTLEPanel.PanelTypes.AddOn Then
                                ' An add-on type takes its add-on part number from cPanel(1) and
                                ' checks the frame state of cPanel(1) rather than cPanel(0).
                                ImportingAddOnFrame(0, cPanel(1).PartNumber, PanelFrameData(3, i).Trim())
                                If cPanel(1).FrameON_Counter = 0 Then
                                    IncompleteOptions(True, 1)
                                End If
                            Else
                                If cPanel(0).FrameON_Counter = 0 Then
                                    IncompleteOptions(True, 0)
                                End If

                                Call ImportingToptrimOptions(i)
                                If cPanel(0).TopTrimON_Counter = 0 Then
                                    ' A top trim of N has no options to visit, so it is never
                                    ' flagged incomplete.
                                    If Not cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.N Then
                                        IncompleteOptions(False, 0)
                                    End If
                                End If

                                SetBaseFrameInfo(cPanel(0).Type, True)
                                AssignPanelPartnumber(0)
                                SetPanelOptionLabel()
                            End If
                            ' k counts the add-on rows that belong to this type, starting at 1, so
                            ' two matching rows fill cPanel(1) and cPanel(2) in table order.
                            If d > 0 Then
                                Dim k As Integer = 0
                                For j = 0 To d - 1
                                    If ImportPanelTypeName(i) = PanelAddOnData(0, j) Then
                                        k = k + 1
                                        ImportingAddOnFrame(k, PanelAddOnData(1, j), PanelAddOnData(2, j))
                                        Call ImportingAddOnPanelOptions(i, j)

                                        If cPanel(k).FrameON_Counter = 0 Then
                                            IncompleteOptions(True, k)
                                        End If
                                    End If
                                Next
                            End If

                            ' Each element row whose column 0 names this type is imported in table
                            ' order.
                            For j = 0 To c - 1
                                If ImportPanelTypeName(i) = PanelElementData(0, j) Then
                                    Call ImportingElementType(j)
                                End If
                            Next

                            ' Goes through tiles 0 to 14. Each imported tile is flagged when it
                            ' has no visited options and is snapped to its panel location, and any
                            ' of the eight glazed tile types also gets its open back placed.
                            For j = 0 To 14
                                With cTile(j)
                                    If .Imported Then
                                        If .TileON_Counter = 0 Then
                                            IncompleteOptions_Tile(j)
                                        End If

                                        SnapTileIntoPlace(j, .PanelLocation)
                                        If .Type = TLEPAD.TileTypes.Glazed Or
                                            .Type = TLEPAD.TileTypes.Glazed_Corridor Or
                                            .Type = TLEPAD.TileTypes.Architectural_Glazed Or
                                            .Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or
                                            .Type = TLEPAD.TileTypes.Double_Glazed Or
                                            .Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or
                                            .Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or
                                            .Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Then
                                            PlaceGlazeOpenBack(j)
                                        End If
                                    End If
                                    ' Imported is cleared on every tile so the next type does not
                                    ' redo this type's tiles.
                                    .Imported = False
                                End With
                            Next
                            ' Each type is saved before the next ClearAll, and the description and
                            ' combo box then show that type.
                            SaveFiles(True)
                            txtPanelTypeDescription.Text = cPanel(0).TypeDescription
                            cboTypes.Text = strPanelTypeName
                        End If
                    Next

                    ' After the loop, cPanel(0) holds the last imported type, and the page for its
                    ' type is brought forward; other types leave the page unchanged.
                    TabG_5.Checked = True
                    If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        Segmented.Focus()
                        Segmented.BringToFront()
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        Tab_Page5.Focus()
                        Tab_Page5.BringToFront()
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                        Semi_Segmented.BringToFront()
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        Standard.BringToFront()
                    End If

                    ' An image shows complete only when its complete flag is set and its ON
                    ' counter is above 0.
                    If cPanel(0).TopTrimOptionComplete And cPanel(0).TopTrimON_Counter > 0 Then
                        picTopTrimOption.Image = My.Resources.Complete
                    Else
                        picTopTrimOption.Image = My.Resources.Incomplete
                    End If

                    For i = 0 To 3
                        If cPanel(i).Complete And cPanel(i).FrameON_Counter > 0 Then
                            outsidePic(i).Image = My.Resources.Complete
                        Else
                            outsidePic(i).Image = My.Resources.Incomplete
                        End If
                    Next

                End If
            End If

            importFileName = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, STITLE)
        Finally
            ' Finally also runs on the early Exit Sub paths, so the status bar, cursor, Wait and
            ' ImportPanelTypeIndex are reset on every exit.
            Status_Text_Icon(StatusBar, "", Nothing, 0)
            Me.Cursor = Cursors.Default
            Wait = False
            ImportPanelTypeIndex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Turns an add-on part number and a height string into an AddOn_Add call on cPanel(0) and then
    ''' calls Addon_Added(r). A part number of Nothing skips both calls.
    ''' </summary>
    Private Sub ImportingAddOnFrame(ByVal r As Integer, ByVal addonPN As String, ByVal H As String)
        If Not addonPN Is Nothing Then
            ' Tests run in order and are case-sensitive. In the "KPOW" and "KPOF" families, "15"
            ' and "24" pick those heights and any other text picks PHA_30; for example "KPOW…"
            ' with "24" adds PHA_24 Symmetric.
            If addonPN.IndexOf("KPOW") >= 0 Then
                If H = "15" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_15, cTLEPanel.PanelTypes.Symmetric)
                ElseIf H = "24" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_24, cTLEPanel.PanelTypes.Symmetric)
                Else
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_30, cTLEPanel.PanelTypes.Symmetric)
                End If
            ElseIf addonPN.IndexOf("KPOF") >= 0 Then
                If H = "15" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_15, cTLEPanel.PanelTypes.Non_Symmetric)
                ElseIf H = "24" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_24, cTLEPanel.PanelTypes.Non_Symmetric)
                Else
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_30, cTLEPanel.PanelTypes.Non_Symmetric)
                End If
            ElseIf addonPN.IndexOf("KPOBF") >= 0 Then
                ' The "KPOBF" and "KPOBW" families accept only "12" and "21"; any other height
                ' adds nothing, but Addon_Added(r) still runs.
                If H = "12" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_12, cTLEPanel.PanelTypes.Non_Symmetric)
                ElseIf H = "21" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_21, cTLEPanel.PanelTypes.Non_Symmetric)
                End If
            ElseIf addonPN.IndexOf("KPOBW") >= 0 Then
                If H = "12" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_12, cTLEPanel.PanelTypes.Symmetric)
                ElseIf H = "21" Then
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_21, cTLEPanel.PanelTypes.Symmetric)
                End If
            End If
            Addon_Added(r)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when some line with the key "TPN" has a non-empty value equal to typeName, and
    ''' False when the file ends without one.
    ''' </summary>
    Private Function MatchImportType(ByVal filename As String, ByVal typeName As String) As Boolean
        Dim strLine As String
        Dim FieldName As String
        Dim FieldValue As String
        Dim index As Integer
        Dim rd As New StreamReader(filename)

        Do While rd.Peek <> -1
            strLine = rd.ReadLine
            ' InStr is 1-based, so FieldName keeps the "=". For "TPN=W12", index is 4, FieldName
            ' is "TPN=" and FieldValue is "W12"; a line without "=" gives an empty FieldName.
            index = InStr(strLine, "=")
            FieldName = strLine.Substring(0, index)
            FieldValue = strLine.Substring(index, strLine.Length - index)
            If FieldName = "TPN=" Then
                If FieldValue <> "" Then
                    If FieldValue = typeName Then
                        MatchImportType = True
                        Exit Do
                    End If
                End If
            End If
        Loop
        rd.Close()

    End Function
#End Region

End Class
