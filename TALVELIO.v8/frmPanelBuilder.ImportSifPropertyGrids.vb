' Imports panel types from a text SIF file and runs the panel builder's property grids, panel-type
' toolbar, option menus and type-name combo box. The SIF import reads the file twice. The first
' pass confirms that a TMC= line matches the current catalog code. The second pass collects the
' panel type names. Each type chosen in the import dialog is then rebuilt into the editor and
' saved. The three property grids share the newProperty flag, so their selection handlers ignore
' changes made while a grid is being reloaded. Edits made in any grid recompute part numbers and
' set mDeclare.typeChanged.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Printing
Imports SelreBex.v8
Imports PBPrint.v8
Imports DragButtonLib.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Private Sub mnuImport_SIF_Click(sender As System.Object, e As System.EventArgs) Handles mnuImport_SIF.Click

        Dim strName As String
        ' An empty string from ImportFile means the user picked no file, and the whole handler
        ' then does nothing.
        strName = mImport.ImportFile("sif", "Select sif file for importing", "sif files (*. sif) |*.sif|All files (*.*)|*.*", False)

        If Not strName = "" Then

            ' The file is parsed only when TypeExist accepts the chosen path; otherwise the user
            ' gets the "Panel Type Not Found" message.
            If TypeExist(strName) Then

                mImport.ImportPanelType = mImport.ImportInfo.TEKSif


                Dim PTY As New StreamReader(strName)
                Dim line As String
                Dim Index As Integer
                Dim Value As String
                Dim Topic As String
                Dim Done As Boolean
                Dim Found As Boolean
                ' -1 means no panel type has been seen yet; each "TP=TYPE" line raises it by one,
                ' so it ends as the last index into mImport.PanelTypeName.
                Dim iCount As Integer = -1

                ' The first pass reads the whole file only to check that some TMC= line, once
                ' trimmed, equals mDeclare.CatalogCode; without such a line the file is rejected
                ' as invalid.
                While PTY.EndOfStream = False
                    line = PTY.ReadLine()
                    Index = InStr(line, "=")
                    ' InStr is 1-based, so Substring(0, Index) keeps the "=" in Topic. For
                    ' "TMC=ABC", Index is 4, Topic is "TMC=" and Value is "ABC". A line without
                    ' "=" gives Index 0, an empty Topic and the whole line as Value.
                    Topic = line.Substring(0, Index)
                    Value = line.Substring(Index, line.Length - Index)

                    If Topic = "TMC=" Then
                        If Value.Trim() = mDeclare.CatalogCode Then
                            Found = True
                        End If
                    End If

                End While

                PTY.Close()


                If Found Then
                    ' The file is reopened because the first reader has already reached the end of
                    ' the stream.
                    PTY = New StreamReader(strName)
                    Try
                    ' The second pass stops at the END=GR line, or at end of file if that line is missing.
                    While Done = False AndAlso PTY.EndOfStream = False

                        line = PTY.ReadLine()
                        Index = InStr(line, "=")
                        Topic = line.Substring(0, Index)
                        Value = line.Substring(Index, line.Length - Index)

                        If Topic = "TP=" Then

                            ' Each "TP=TYPE" line opens a new slot. For example, two such lines
                            ' grow the array to two entries and leave iCount at 1.
                            If Value = "TYPE" Then
                                iCount = iCount + 1
                                ReDim Preserve mImport.PanelTypeName(iCount)
                            End If

                        ElseIf Topic = "TPN=" Then
                            ' A TPN= line names the type whose slot was opened most recently.
                            mImport.PanelTypeName(iCount) = Value


                        ElseIf Topic = "END=" Then
                            If Value = "GR" Then
                                Done = True
                            End If

                        End If

                    End While

                    Finally
                        PTY.Close()
                    End Try
                    ' The file name is stored in shared state so the import dialog and the error
                    ' message below can use it.
                    mDeclare.importFileName = strName


                    ' The selection dialog is shown only when at least one TP=TYPE line was found.
                    If iCount >= 0 Then
                        Dim Importing As New frmImporting
                        Importing.ShowDialog()
                    Else
                        MsgBox("No panel type found in file - '" & mDeclare.importFileName & "'", vbCritical, "Importing panel types")
                        Exit Sub

                    End If

                    ' The dialog reports its result through mDeclare. A negative
                    ' ImportPanelTypeIndex or a set Cancel flag aborts the import, and Cancel is
                    ' reset so it does not carry over to the next import.
                    If mDeclare.ImportPanelTypeIndex < 0 Or mDeclare.Cancel Then
                        mDeclare.Cancel = False
                        Exit Sub
                    End If

                    Status_Text_Icon("Importing panel type from " & strName, My.Resources.Button_Green)
                    Me.Cursor = Cursors.WaitCursor
                    mDeclare.Wait = True


                    ' A type is imported only where the dialog's chosen name matches the file's
                    ' name at the same position. Each import clears the editor, builds the frame,
                    ' adds a toptrim when the file has one, adds the elements, assigns part
                    ' numbers, renames the type and saves it.
                    For i As Integer = 0 To mDeclare.ImportPanelTypeIndex
                        If mDeclare.ImportPanelTypeName(i) = mImport.PanelTypeName(i) Then

                            ClearAll()

                            ImportBasePanelFrameFromTEKSif(strName, mImport.PanelTypeName(i))

                            If mImportTEKSIF.ToptrimExist(strName, mImport.PanelTypeName(i)) Then
                                ImportToptrimFromTEKSif(strName, mImport.PanelTypeName(i))
                            End If

                            ImportElementFromTEKSif(strName, mImport.PanelTypeName(i))
                            AssignAllPartNumber()

                            ' The saved name is the SIF type name as transformed by
                            ' ReplacePanelTypeName with the application title.
                            mDeclare.strPanelTypeName = cmm.ReplacePanelTypeName(mImport.PanelTypeName(i), mDeclare.STITLE)

                            SaveFiles(True)

                            cboTypes.Text = mDeclare.strPanelTypeName
                        End If
                    Next

                    ' This resets the shared import state and UI busy indicators, so the next
                    ' import starts with no leftover names or indices.
                    mDeclare.importFileName = Nothing
                    mDeclare.ImportPanelTypeIndex = -1
                    mDeclare.ImportPanelTypeName = Nothing
                    mImport.PanelTypeName = Nothing
                    Status_Text_Icon("", Nothing)
                    Me.Cursor = Cursors.Default
                    mDeclare.Wait = False

                Else
                    MsgBox("Invalid Sif file.", vbInformation, "importing")

                End If

            Else
                MsgBox("Panel Type Not Found.", vbInformation, "Importing panel type")

            End If
        End If

    End Sub


    Private Sub PanelTypeTooBar_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlbPanelType.ItemClicked
        Dim n As Integer = 0
        ' The action is chosen by the clicked item's Tag string; tags not listed here do nothing.
        Select Case e.ClickedItem.Tag.ToString()
            Case "Save"
                SaveFiles(False)
            Case "Open"
                If mDeclare.SelectedListIndex >= 0 Then
                    OpenPanelTypeSelected()
                Else
                    MsgBox("Please select one type to open.", vbInformation, mDeclare.STITLE)

                End If
            Case "Preview"
                mDeclare.SelectedListIndex = MultiselectedIndex()
                ' The preview is shown only when MultiselectedIndex returns a value greater than
                ' zero; otherwise the user is asked to pick types.
                If mDeclare.SelectedListIndex > 0 Then
                    SetPrintVariables(lstTypesList.Items.Count - 1, mDeclare.SelectedTypes)
                Else
                    MsgBox("Please select panel type(s) to preview.", vbInformation, mDeclare.STITLE)
                    Exit Sub
                End If
            Case "Delete"

                Dim strTheSelected As String = Nothing
                mDeclare.SelectedListIndex = MultiselectedIndex()

                If mDeclare.SelectedListIndex > 0 Then

                    ' This remembers which selected file, if any, is the type currently open in
                    ' the editor, named as strPanelTypeName plus ".pty".
                    For index = 0 To lstTypesList.Items.Count - 1
                        If mDeclare.SelectedTypes(index) = mDeclare.strPanelTypeName & ".pty" Then
                            strTheSelected = mDeclare.SelectedTypes(index)
                        End If
                    Next

                End If

                If cmm.DeletPanelTypeSelected(lstTypesList, mDeclare.strTheProjectPath, mDeclare.strThe3DSym_Dir, mDeclare.strTheSIFFiles_Dir, ".pty") Then
                    ' After a successful delete, the editor is cleared only if the open type was
                    ' among those deleted, so it no longer shows a type whose files are gone.
                    If strTheSelected = mDeclare.strPanelTypeName & ".pty" Then
                        ClearAll()
                    End If
                End If

            Case "Refresh"
                lstTypesList.Refresh()
            Case "Select"
                ' Selects every entry in the type list.
                For n = 0 To lstTypesList.Items.Count - 1
                    lstTypesList.SetSelected(n, True)
                Next
        End Select
    End Sub

    Private Sub mnuProperties_Click(sender As Object, e As EventArgs) Handles mnuProperties.Click, mnuCProperties.Click
        UpdateFrameProperty(mDeclare.selectedPanelIndex)
    End Sub

    Private Sub mnuTileProperties_Click(sender As Object, e As EventArgs) Handles mnuTileProperties.Click
        UpdateElementProperty(mTileInfo.IntcurrentTile)
    End Sub
    ''' <summary>
    ''' Loads the frame grid for panel I, or the toptrim grid when TopTrimOption is set. newProperty
    ''' is true for the whole reload, so the grid's SelectedGridItemChanged handler ignores the
    ''' selection changes it causes.
    ''' </summary>
    Private Sub UpdateFrameProperty(I As Integer)

        PanelPropertyGrid.SelectedObject = Nothing
        newProperty = True
        If Not TopTrimOption Then
            With mDeclare.cPanel(I)

                If .Visible Then
                    ' A property object is built only for a visible panel; for a hidden panel the
                    ' grid is left empty.
                    PanelPropertyGrid.SelectedObject = New cPanelFrameProperty(I, .PartNumber, .pHeightSTR, "xx", .FrameOptions)
                    PanelPropertyGrid.Refresh()
                End If
            End With

            ShowPropertyWindow(False, False)
        Else
            UpdateToptrimProperty()
            ShowPropertyWindow(True, False)

        End If
        newProperty = False

    End Sub

    Private Sub UpdateElementProperty(I As Integer)
        ElementPropertyGrid.SelectedObject = Nothing
        newProperty = True
        'Changing the tile select object will fire selection index changed event so the class id will be setted within that event
        If mDeclare.cTile(I).Placed Then
            ElementPropertyGrid.SelectedObject = cElementProperty.Create(I)

            ElementPropertyGrid.Refresh()
            ShowPropertyWindow(False, True)
        End If
        newProperty = False

    End Sub


    Private Sub TabPage11_Click(sender As Object, e As EventArgs) Handles TabPage11.Click

    End Sub

    Private Sub UpdateToptrimProperty()

        ToptrimPropertyGrid.SelectedObject = Nothing
        ' Toptrim options and part number are always read from panel 0, together with the shared
        ' toptrim description.
        With mDeclare.cPanel(0)

            Dim description As String = mDeclare.strPanelToptrimDesc

            ToptrimPropertyGrid.SelectedObject = New cTopTrimProperty(.TopTrimOptions, .TopTrimPartNumber, description)
        End With

        ShowPropertyWindow(True, False)

    End Sub

    ''' <summary>
    ''' isFascia takes priority over isToptrim. (False, False) shows the frame grid, (True, False)
    ''' the toptrim grid, and any call with isFascia True shows the element grid. Each case also
    ''' switches the docking tab to the properties page.
    ''' </summary>
    Private Sub ShowPropertyWindow(isToptrim As Boolean, isFascia As Boolean)
        If Not isFascia Then
            If isToptrim Then
                lblProperties.Text = "Toptrim Properties"

                ToptrimPropertyGrid.BringToFront()
            Else
                lblProperties.Text = "Panel Frame Properties"

                PanelPropertyGrid.BringToFront()
            End If
        Else
            ElementPropertyGrid.BringToFront()
            lblProperties.Text = "Element Properties"
        End If

        C1DockingTab.SelectedTab = c1dtpProperties
    End Sub

    ''' <summary>
    ''' Uses the same choice of grid as ShowPropertyWindow, but only redraws that grid so it shows
    ''' changed values, without moving it forward.
    ''' </summary>
    Private Sub PropertyWindowUpdtated(isToptrim As Boolean, isFascia As Boolean)

        If Not isFascia Then

            If isToptrim Then
                ToptrimPropertyGrid.Update()
                ToptrimPropertyGrid.Refresh()
            Else
                PanelPropertyGrid.Update()
                PanelPropertyGrid.Refresh()
            End If

        Else
            ElementPropertyGrid.Update()
            ElementPropertyGrid.Refresh()
        End If

    End Sub

    Private Sub ToptrimPropertyGrid_SelectedGridItemChanged(sender As Object, e As SelectedGridItemChangedEventArgs) Handles ToptrimPropertyGrid.SelectedGridItemChanged
        If Not newProperty Then
            ' The "TopTrim" item is skipped. Choosing the Options property opens the panel-0
            ' catalog view, and the item is then selected again so the grid keeps the same focus.
            If Not e.NewSelection.Label = "TopTrim" Then
                If e.NewSelection.PropertyDescriptor.Name = "Options" Then
                    CatalogView_Panel(0, True, True)
                    ToptrimPropertyGrid.SelectedGridItem.Select()
                End If
            End If
        End If
    End Sub

    Private Sub ToptrimPropertyGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles ToptrimPropertyGrid.PropertyValueChanged
        Dim propName As String
        With e.ChangedItem.PropertyDescriptor
            propName = .Name
        End With

        Select Case propName

            Case "Options"


        End Select

        ' Every toptrim edit redraws the grid and marks the panel type as changed.
        PropertyWindowUpdtated(True, False)
        mDeclare.typeChanged = True
    End Sub

    Private Sub panelPropertyGrid_SelectedGridItemChanged(sender As Object, e As SelectedGridItemChangedEventArgs) Handles PanelPropertyGrid.SelectedGridItemChanged
        If Not newProperty Then
            ' Clicking Options opens the catalog view for the panel now selected in the editor
            ' rather than for panel 0.
            If Not e.NewSelection.Label = "Panel Frame" Then
                If e.NewSelection.PropertyDescriptor.Name = "Options" Then
                    CatalogView_Panel(mDeclare.selectedPanelIndex, True, True)
                    PanelPropertyGrid.SelectedGridItem.Select()
                End If
            End If
        End If

    End Sub

    Private Sub PanelPropertyGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PanelPropertyGrid.PropertyValueChanged
        Dim propName As String
        With e.ChangedItem.PropertyDescriptor
            propName = .Name
        End With

        Select Case propName

            Case "Options"

        End Select

        ' Any frame edit recomputes the part number of panel 0 before the grid is redrawn.
        AssignPanelPartnumber(0)
        PropertyWindowUpdtated(False, False)

        mDeclare.typeChanged = True
    End Sub

    Private Sub ElementPropertyGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles ElementPropertyGrid.PropertyValueChanged
        Try

            ' The edited tile is the one at mTileInfo.IntcurrentTile; a colour change repaints
            ' that tile control at once.
            Dim tile As TDIPAD = mDeclare.cTile(mTileInfo.IntcurrentTile)
            Dim propName As String
            With e.ChangedItem.PropertyDescriptor
                propName = .Name
            End With

            Select Case propName

                Case "Color"
                    tile.Refresh()
                Case "Options"


            End Select

            ' Any element edit recomputes the current tile's part number and marks the type as
            ' changed.
            mTileInfo.AssignTilePartnumber(mTileInfo.IntcurrentTile)
            PropertyWindowUpdtated(False, True)
            mDeclare.typeChanged = True
        Catch ex As Exception
            ' Exceptions are reported in a message box instead of leaving the event handler.
            MsgBox(ex.ToString() & Chr(13) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Marks the current tile as incomplete when its TileON_Counter is zero or below.
    ''' </summary>
    Private Sub GetTileCatalogView()
        Dim tileCount = mDeclare.cTile(mTileInfo.IntcurrentTile).TileON_Counter

        If mDeclare.cTile(mTileInfo.IntcurrentTile).TileON_Counter <= 0 Then
            mDeclare.cTile(mTileInfo.IntcurrentTile).Complete = False
        End If

    End Sub

    Private Sub ElementPropertyGrid_SelectedGridItemChanged(sender As Object, e As SelectedGridItemChangedEventArgs) Handles ElementPropertyGrid.SelectedGridItemChanged
        If Not newProperty Then
            ' Selection changes are handled only when some tile is current, which means the index
            ' is 0 or more.
            If mTileInfo.IntcurrentTile >= 0 Then
                If Not e.NewSelection.Label = "Element" Then
                    Select Case e.NewSelection.PropertyDescriptor.Name
                        Case "Options"
                            GetTileCatalogView()
                            ElementPropertyGrid.SelectedGridItem.Select()
                            Exit Sub

                        Case "Color"
                            Dim tag As String = mDeclare.cTile(mTileInfo.IntcurrentTile).Tag.ToString()

                            ' The colour editor opens only for tiles tagged "Fabric", starting
                            ' from the tile's current ButtonColor; for other tiles, selecting
                            ' Color does nothing.
                            If tag = "Fabric" Then

                                EditTileColor(mDeclare.cTile(mTileInfo.IntcurrentTile).ButtonColor, True)

                                ElementPropertyGrid.SelectedGridItem.Select()

                                Exit Sub
                            End If

                    End Select
                End If
            End If
        End If

    End Sub

    Private Sub UpdatePanelOptionMenu()


        Dim panelplace As Boolean

        ' Tiles 0 to 11 are checked; if any of them is placed, the clear and match menu items are
        ' enabled.
        For Index As Integer = 0 To 11
            If mDeclare.cTile(Index).Placed Then
                panelplace = True
                Exit For
            End If
        Next

        mnuCClearAll.Enabled = panelplace
        mnuClearAll.Enabled = panelplace
        mnuMatch.Enabled = panelplace
        mnuMatchOutToIn.Enabled = panelplace
        mnuCMatchOutToIn.Enabled = panelplace


        mnuCMatch.Enabled = panelplace

        mnuPanelOptions.Enabled = mDeclare.cPanel(0).Visible

        ' StackOnCount on panel 0 is used as the index of the top stacked panel. The remove items
        ' follow that panel's visibility and are disabled when nothing is stacked.
        If mDeclare.cPanel(0).StackOnCount > 0 Then
            mnuCRemoveTop.Enabled = mDeclare.cPanel(mDeclare.cPanel(0).StackOnCount).Visible
            mnuCRemoveAll.Enabled = mDeclare.cPanel(mDeclare.cPanel(0).StackOnCount).Visible

            mnuRemoveAll.Enabled = mDeclare.cPanel(mDeclare.cPanel(0).StackOnCount).Visible

            mnuRemoveTop.Enabled = mDeclare.cPanel(mDeclare.cPanel(0).StackOnCount).Visible
        Else
            mnuCRemoveTop.Enabled = False
            mnuCRemoveAll.Enabled = False
            mnuRemoveAll.Enabled = False
            mnuRemoveTop.Enabled = False
        End If

    End Sub

    Private Sub mnuPopupPanel_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuPopupPanel.Opening
        UpdatePanelOptionMenu()

    End Sub

    Private Sub mnuOptions_DropDownOpening(sender As Object, e As System.EventArgs) Handles mnuOptions.DropDownOpening
        UpdatePanelOptionMenu()

    End Sub

    Private Sub TextBox_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPanelTypeDescription.KeyUp
        ' Pressing Enter in the description box saves the type, but only when a type name has been
        ' entered.
        If e.KeyCode = Keys.Enter Then
            If Not cboTypes.Text = "" Then
                SaveFiles(False)
            End If
        End If
    End Sub

    'This timer will turn ON the main form after it is turn OFF when the print preview button is click 
    'on the main menu.
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs)
        If PrintPreview = True Then
            ' The form is shown again only while a print preview is active and the INI key
            ' Print/PrintClosed reads "True".
            If cmm.INI_Read("Print", "PrintClosed", mDeclare.strPathINI, "") = "True" Then
                Me.Visible = True
            End If
        End If
    End Sub


    Private Sub frmPanelBuilder_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Once the form is visible again, PrintPreview is cleared so the timer stops trying to
            ' show it.
            If PrintPreview Then
                PrintPreview = False
            End If
        End If
    End Sub

    Private Sub txtPanelTypeDiscription_MouseLeave(sender As System.Object, e As System.EventArgs) Handles txtPanelTypeDescription.MouseLeave
        SetToolTips(sender, "", "", ToolTipIcon.None)

    End Sub

    Private Sub txtPanelTypeDiscription_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPanelTypeDescription.TextChanged
        ' The description is copied into panel 0 on every keystroke, so saving picks up the latest
        ' text.
        mDeclare.cPanel(0).TypeDescription = txtPanelTypeDescription.Text
    End Sub

    Private Sub txtPanelTypeDiscription_MouseHover(sender As System.Object, e As System.EventArgs) Handles txtPanelTypeDescription.MouseHover
        SetToolTips(sender, txtPanelTypeDescription.Text, "", ToolTipIcon.None)
    End Sub

    Private Sub cboTypes_TextChanged(sender As System.Object, e As System.EventArgs) Handles cboTypes.TextChanged
        ' The shared type name follows the combo text, and the frame grid is redrawn to show it.
        mDeclare.strPanelTypeName = Me.cboTypes.Text
        PanelPropertyGrid.Refresh()
        PanelPropertyGrid.Update()

        ' Any error raised by SwitchBaseFrameOptions is ignored, so typing in the combo never
        ' raises an exception.
        On Error Resume Next
        SwitchBaseFrameOptions(0)
    End Sub

    Private Sub cboTypes_DropDown_1(sender As System.Object, e As System.EventArgs) Handles cboTypes.DropDown
        Me.cboTypes.Items.Clear()
        ' The list holds suggestions only when the total height parses as a positive number.
        ' Chr(65) to Chr(90) adds the suffixes "A" to "Z", so a height of "2100" gives "2100A"
        ' through "2100Z".
        If cmm.ConvertStrToDbl(Me.lblTotalHeight.Text) > 0 Then
            For i As Integer = 65 To 90
                Me.cboTypes.Items.Add(Me.lblTotalHeight.Text & Chr(i))
            Next
        End If
    End Sub

    Private Sub cboTypes_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles cboTypes.MouseMove
        ' The hint appears only while the name is shorter than 20 characters; at 20 or more,
        ' KeyDown shows the length warning instead.
        If Me.cboTypes.Text.Length < 20 Then
            Status_Text_Icon("Click the combo box to change panel type name.", Nothing)
        End If
    End Sub

    Private Sub cboTypes_KeyDown_1(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboTypes.KeyDown
        If Me.cboTypes.Text.Length >= 20 Then
            Status_Text_Icon("Panel type name cannot be longer than 20 characters.", Nothing)
        End If
    End Sub

    Private Sub cboTypes_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboTypes.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Not cboTypes.Text = "" Then
                SaveFiles(False)
            End If
        End If
    End Sub

End Class
