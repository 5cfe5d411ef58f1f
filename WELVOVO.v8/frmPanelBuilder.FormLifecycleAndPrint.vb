' Handles the panel builder form's lifecycle: loading its tile and panel arrays, the available
' type files and the colour tables, polling on a timer while open, prompting to save and tearing
' down on close. Print and preview requests are allowed only for a saved type and hand the chosen
' types to SetPrintVariables. The form and the print side share state through INI keys: Shown
' resets PrintClosed to False, and Timer_Tick brings the form back into view once PrintClosed
' reads True. The remaining helpers build the option list and the tile label strings from the
' cTile and cPanel arrays that Load creates.
Imports SelreBex.v8
Imports PBPrint.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Private WithEvents _TLEPAd As TLEPAD

    ''' <summary>
    ''' Runs repeatedly while the timer is enabled and rebuilds the caption each tick, so a rename
    ''' or type switch shows up without an explicit refresh. After the form is closed, the first
    ''' tick turns the timer off.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick

        ' CloseBuilder sets PanelBuilderClosed before it clears cmm, so a tick that arrives after
        ' closing takes this branch and never reaches the INI read below.
        If PanelBuilderClosed = False Then

            Dim strmacro As String = If(CatalogCode = "TQL", CatalogCode & " Express", CatalogCode)

            Me.Text = "ProjectPanel for Selrilia " & strmacro & " Leverage - Panel Builder [" & strTheProjectName & " - " & strPanelTypeName & ".pty]"

            ' Clears the top trim picture whenever panel 0 has no top trim.
            If cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.N Then picTopTrimOption.Image = Nothing
            If PrintPreview = True Then
                ' A True value here can only come from elsewhere, because Shown writes False. Once
                ' it reads True, the form is made visible again and the rest of the tick is
                ' skipped.
                If cmm.INI_Read("Print", "PrintClosed", strPathINI, "") = "True" Then
                    Me.Visible = True
                    Exit Sub
                End If
            End If
        Else
            Timer.Enabled = False
        End If
    End Sub


    Private Sub frmPanelBuilder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Both INI keys are written on every show, so a PrintClosed value left from an earlier
        ' session cannot make Timer_Tick act on stale state.
        PicturePanelType()
        cmm.INI_Write("Print", "MeVisible", "True", strPathINI)
        cmm.INI_Write("Print", "PrintClosed", "False", strPathINI)
    End Sub

    Private Sub frmPanelBuilder_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Forces the form to the top each time it is activated, not only once.
        Me.TopMost = True
    End Sub


    Private Sub frmPanelBuilder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the form at 900 by 590 unless the minimum size is larger; for example, a minimum
        ' width of 1000 gives a width of 1000.
        Me.Size = New System.Drawing.Size(Math.Max(900, MinimumSize.Width), Math.Max(590, MinimumSize.Height))
        EnsureElevationActions()

        Dim X As Short

        PanelBuilderClosed = False

        ' Falls back to the project folder when no database path has been set.
        If strTheMDBPath = "" Then strTheMDBPath = strTheProjectPath
        lstTypeHeight = lstTypesList.Height
        CurrentSelectedType = cmm.INI_Read(iniFileName, "Current Selected Type", strPathINI, "")


        cboTypes.Text = CurrentSelectedType

        ' Keeps the form height both with and without the status bar, so the form can be resized
        ' later when the status bar is toggled.
        HeightStatusbar = Me.Height
        HeightNoStatusbar = Me.Height - StatusBar.Height

        ' Adds up the left offsets of the nested containers to get the panel positions relative to
        ' the form. The inside and outside positions then add each panel's own left plus 2.
        panelLeft = pnlDesign.Left + pnlGroup.Left + pnlType.Left
        insidePanelLeft = InsidePanel_0.Left + panelLeft + 2
        outsidePanelLeft = OutsidePanel_0.Left + panelLeft + 2
        Stack_Ok = True

        'for Tile 
        ReDim cTile(14)
        ' Creates exactly 15 tiles (0 to 14) and 4 panels (0 to 3). Every later loop in this class
        ' assumes these bounds, so changing a count means changing those loops too.
        For X = 0 To 14
            cTile(X) = New TLEPAD
            cTile(X).Index = X
        Next

        'for Panel
        ReDim cPanel(3)
        For X = 0 To 3
            cPanel(X) = New cTLEPanel
            cPanel(X).Index = X
        Next


        ' Both calls come after the arrays are filled, since they may read cTile and cPanel.
        SetControlArray()
        GetPanelSettings()

        lstTypesList.Items.Clear()
        lstTypesList.Refresh()
        ' Dir returns the first matching .pty file name, and each later call to Dir() with no
        ' arguments returns the next one. The loop ends when no name is left. DoEvents keeps the
        ' form responsive while a large folder is listed.
        Dim FileNames As String = Dir(strTheProjectPath & "\*.pty", FileAttribute.Normal)
        Do Until FileNames = Nothing
            lstTypesList.Items.Add(FileNames)
            FileNames = Dir()
            Application.DoEvents()
        Loop

        With ccolor
            ' Slots 1 to 10 hold the colours and their matching labels; index 0 is not used.
            ' FindTileColorLabel relies on this pairing by index.
            ColorColor(1) = .Color_1
            ColorColor(2) = .Color_2
            ColorColor(3) = .Color_3
            ColorColor(4) = .Color_4
            ColorColor(5) = .Color_5
            ColorColor(6) = .Color_6
            ColorColor(7) = .Color_7
            ColorColor(8) = .Color_8
            ColorColor(9) = .Color_9
            ColorColor(10) = .Color_10

            ColorText(1) = "FB1"
            ColorText(2) = "FB2"
            ColorText(3) = "FB3"
            ColorText(4) = "FB4"
            ColorText(5) = "FB5"
            ColorText(6) = "FB6"
            ColorText(7) = "FB7"
            ColorText(8) = "FB8"
            ColorText(9) = "FB9"
            ColorText(10) = "FB10"
        End With
        cCursors.LoadCustomCursors()


        EnableProjectPanel()
        SetPanelOptionLabel()

        TabG_5.Checked = True

        ' Reopens the type remembered in the INI file, then clears the variable so the name is not
        ' reused later. The timer is started only after that load has finished.
        If CurrentSelectedType <> "" Then
            Load_PTY(strTheProjectPath & "\" & CurrentSelectedType & ".pty")
            CurrentSelectedType = ""
        End If
        Timer.Enabled = True

        ClearExFrameImage()
    End Sub

    ''' <summary>
    ''' Returns True only when the user cancels, which tells the caller to stop the close. If
    ''' nothing has changed, it returns False without showing any prompt.
    ''' </summary>
    Private Function PromptForSaving() As Boolean
        PromptForSaving = False
        If typeChanged = True Then
            Dim response As MsgBoxResult

            ' An unnamed type is shown as "Untitled" while the prompt is open, and the combo text
            ' is cleared again afterwards.
            If strPanelTypeName = "" Then cboTypes.Text = "Untitled"
            response = MsgBox("Do you want to save changes to """ & strPanelTypeName & """ ?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.AbortRetryIgnore)
            If strPanelTypeName = "Untitled" Then cboTypes.Text = ""
            If response = MsgBoxResult.Cancel Then
                PromptForSaving = True
            ElseIf response = MsgBoxResult.No Then
                typeChanged = False
            Else
                ' Any other answer saves the type. A type with no name goes through SaveAs, and a
                ' named one is saved in place.
                If strPanelTypeName = "" Then
                    SaveAs()
                Else
                    SaveFiles(False)
                End If
                PromptForSaving = False

            End If
        End If
    End Function

    Private Sub frmBuilder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here keeps the form open, so FormClosed, and with it CloseBuilder, never
        ' runs.
        If PromptForSaving() = True Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CloseBuilder()
        ' Resets the shared size flags and the print state so the next time the builder opens it
        ' starts clean.
        bool30inchadded = False
        bool24inchadded = False
        bool21inchadded = False
        bool12inchadded = False
        PanelBuilderClosed = True

        PrintPreview = False
        cPrint = Nothing

        ' Saves the current type name for Load to reopen. This must run before cmm is set to
        ' Nothing, because it uses cmm.
        cmm.INI_Write(iniFileName, "Current Selected Type", strPanelTypeName, strPathINI)
        cmm = Nothing
        cCopy = Nothing
        cCursors = Nothing
        ' PrintPreview was set to False just above, so this always stores True.
        cPBTLE.PrintPreviewClosed = Not (PrintPreview)
        Timer.Enabled = False
    End Sub


    Private Sub frmBuilder_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CloseBuilder()
    End Sub


    ''' <summary>
    ''' Fills PanelOptionPreview(m) with one row per part. The top trim comes first, then each
    ''' visible panel with a frame from 3 down to 0, then each placed tile that is not a glazed
    ''' back. Each row holds a part number, a side, a level, and empty OC, OD and UL values.
    ''' </summary>
    Private Sub SetupPanelOptionStructure(ByVal m As Integer)
        Try
            Dim Index As Integer, Counter As Integer, X As Integer
            Dim cT As TLEPAD

            ' The index starts at -1 and goes up before each row is added. Because ItemCount is
            ' set to the last index, it is one less than the number of rows and is -1 when no row
            ' was added.
            Index = -1
            If cPanel(0).TopTrimON_Counter > 0 And cPanel(0).TopTrim <> cTLEPanel.PanelTopTrim.N Then
                Index = Index + 1
                ReDim Preserve PanelOptionPreview(m)
                ReDim Preserve PanelOptionPreview(m).Side(Index)
                ReDim Preserve PanelOptionPreview(m).PN(Index)
                ReDim Preserve PanelOptionPreview(m).OC(Index)
                ReDim Preserve PanelOptionPreview(m).OD(Index)
                ReDim Preserve PanelOptionPreview(m).UL(Index)
                ReDim Preserve PanelOptionPreview(m).IndexLevel(Index)
                With PanelOptionPreview(m)
                    .PN(Index) = cPanel(0).TopTrimPartNumber
                    .Side(Index) = " "
                    ' The top trim is always given level 10.
                    .IndexLevel(Index) = 10
                    .OC(Index) = ""
                    .OD(Index) = ""
                    .UL(Index) = ""
                End With
            End If

            For X = 3 To 0 Step -1
                If cPanel(X).Visible Then
                    If cPanel(X).FrameON_Counter > 0 Then
                        Index = Index + 1
                        ReDim Preserve PanelOptionPreview(m)
                        ReDim Preserve PanelOptionPreview(m).Side(Index)
                        ReDim Preserve PanelOptionPreview(m).PN(Index)
                        ReDim Preserve PanelOptionPreview(m).OC(Index)
                        ReDim Preserve PanelOptionPreview(m).OD(Index)
                        ReDim Preserve PanelOptionPreview(m).UL(Index)
                        ReDim Preserve PanelOptionPreview(m).IndexLevel(Index)

                        With PanelOptionPreview(m)
                            .PN(Index) = cPanel(X).PartNumber
                            .Side(Index) = " "
                            ' Panel levels come from the slot, 6 to 9; for example, panel 3 gets
                            ' level 9.
                            .IndexLevel(Index) = X + 6
                            .OC(Index) = ""
                            .OD(Index) = ""
                            .UL(Index) = ""
                        End With
                    End If

                End If

            Next X

            For X = 0 To 14

                cT = cTile(X)
                If (cT.Placed = True) Then
                    ' Glazed back tiles of all eight kinds are left out of the list, even when
                    ' they are placed.
                    If (cT.Type <> TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) And (cT.Type <> TLEPAD.TileTypes.Architectural_Glazed_Back) And _
                     (cT.Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Back) And (cT.Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) And _
                     (cT.Type <> TLEPAD.TileTypes.Double_Glazed_Back) And (cT.Type <> TLEPAD.TileTypes.Double_Glaze_Corridor_Back) And (cT.Type <> TLEPAD.TileTypes.Glazed_Back) And _
                     (cT.Type <> TLEPAD.TileTypes.Glazed_Corridor_Back) Then


                        If cT.TileON_Counter > 0 Then
                            Index = Index + 1
                            ReDim Preserve PanelOptionPreview(m)
                            ReDim Preserve PanelOptionPreview(m).Side(Index)
                            ReDim Preserve PanelOptionPreview(m).PN(Index)
                            ReDim Preserve PanelOptionPreview(m).OC(Index)
                            ReDim Preserve PanelOptionPreview(m).OD(Index)
                            ReDim Preserve PanelOptionPreview(m).UL(Index)
                            ReDim Preserve PanelOptionPreview(m).IndexLevel(Index)

                            PanelOptionPreview(m).PN(Index) = cT.PartNumber
                            ' Tiles use their own side and vertical position, unlike trim and
                            ' frames, which use a blank side and fixed levels.
                            PanelOptionPreview(m).Side(Index) = ConvertTileLocation_Str(cT.PanelLocation)
                            PanelOptionPreview(m).IndexLevel(Index) = cT.VeritcalPosition
                            PanelOptionPreview(m).OC(Index) = ""
                            PanelOptionPreview(m).OD(Index) = ""
                            PanelOptionPreview(m).UL(Index) = ""
                        End If

                    End If
                End If


            Next X
            ' Makes sure slot m exists even when no row was added, so ItemCount can still be
            ' written. ReDim Preserve with m as the upper bound also drops any entries above m.
            ReDim Preserve PanelOptionPreview(m)
            ' For example, a top trim plus one framed panel gives an index of 1, so ItemCount is
            ' 1.
            PanelOptionPreview(m).ItemCount = Index

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Error")

        End Try
    End Sub


    Private Sub DoPrint()


        ' Printing is refused for a new type or one with unsaved changes, because printing works
        ' from the saved type files.
        If newType = False And typeChanged = False Then
            SelreBex.v8.cPrint.PanelTypeName = strPanelTypeName
            SelectedListIndex = cPrint.DoPrint(strTheProjectPath, My.Resources.WELVOVO)
            ' A negative return skips SetPrintVariables, so no print variables are set.
            If SelectedListIndex >= 0 Then
                SetPrintVariables(cPrint.TotalPanelTypeToPrint, cPrint.SelectedTypesToPrint)
            End If
        Else
            MsgBox("To print, You must save this panel type.", MsgBoxStyle.Information, STITLE)

        End If
    End Sub


    Private Sub DoPrintPreview()
        ' Preview is offered only when outside panel 0 or 1 is visible; otherwise nothing happens.
        If Outsidepanel(0).Visible = True Or Outsidepanel(1).Visible = True Then
            If newType = True Or typeChanged = True Then
                MsgBox("To preview, You must save this panel type.", MsgBoxStyle.Information, "Panel Type Preview")
            Else
                ' Sizes the array to match the list, but fills only the slot of the current type
                ' and leaves the rest as Nothing. For example, with three files and the current
                ' one third, the array is {Nothing, Nothing, "X.pty"} and the count passed on is
                ' 2.
                ReDim SelectedTypes(lstTypesList.Items.Count - 1)
                Dim strType As String = strPanelTypeName & ".pty"
                For i As Integer = 0 To lstTypesList.Items.Count - 1
                    If strType = CStr(lstTypesList.Items(i)) Then
                        SelectedTypes(i) = strType
                        Exit For
                    End If

                Next

                SelectedListIndex = 1
                Application.DoEvents()
                SetPrintVariables(lstTypesList.Items.Count - 1, SelectedTypes)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds two comma lists of tile Top values, each offset by 63, for the placed tiles. Inside
    ''' tiles go after the bar and all other tiles go before it. For example, an outside tile at 100
    ''' and an inside tile at 163 give "37|100". An empty side leaves that part of the string blank.
    ''' </summary>
    Private Function ColorTextLabelTop() As String
        Dim FBT(14) As Integer
        Dim FBB(14) As Integer
        Dim FBTOP As String = ""
        Dim FBBOT As String = ""

        Dim x As Integer = 0
        Dim z As Integer = 0
        Dim y As Integer = 0
        Dim Result As String = ""
        Do Until x >= 15
            If cTile(x).Placed = True Then
                If cTile(x).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                    FBB(y) = cTile(x).Top - 63
                    ' Checking for an empty string avoids a leading comma. The Integer is
                    ' converted to text when it is assigned.
                    If FBBOT = "" Then
                        FBBOT = FBB(y)
                    Else
                        FBBOT = FBBOT & "," & FBB(y)
                    End If

                    y = y + 1
                Else
                    FBT(z) = cTile(x).Top - 63
                    If FBTOP = "" Then
                        FBTOP = FBT(z)
                    Else
                        FBTOP = FBTOP & "," & FBT(z)
                    End If


                    z = z + 1
                End If
            End If
            x = x + 1
        Loop

        Result = FBTOP & "|" & FBBOT

        Return Result
    End Function

    ''' <summary>
    ''' For fabric tiles, the tile colour is matched by its ToString text against the ten-entry
    ''' colour table, and the result is the paired FB label, or an empty string if there is no
    ''' match. Other tiles get a fixed category label based on their type, and any unlisted type
    ''' gets an empty string.
    ''' </summary>
    Private Function FindTileColorLabel(ByVal TilesColor As Color, ByVal Index As Integer) As String
        Dim COL As Integer
        Dim ResultFB As String, strColorText As String
        Dim TileType As TLEPAD.TileTypes = cTile(Index).Type

        If cTile(Index).Tag.ToString = "Fabric" Then
            strColorText = ""
            For COL = 1 To 10
                If TilesColor.ToString = ColorColor(COL).ToString Then
                    strColorText = ColorText(COL)
                    Exit For
                End If
            Next
            ResultFB = strColorText
        Else
            Select Case TileType
                Case TLEPAD.TileTypes.Wood, TLEPAD.TileTypes.Wood_Corridor, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.Wood_FloorFlush, _
                   TLEPAD.TileTypes.Wood_PowerComm_FloorFlush, TLEPAD.TileTypes.Monolithic_Wood_Power
                    ResultFB = "WOOD"
                Case TLEPAD.TileTypes.BaseBoard, TLEPAD.TileTypes.BaseBoard_Corridor
                    ResultFB = "BASEBD"
                Case TLEPAD.TileTypes.Accessory
                    ResultFB = "ACCSRY"
                Case TLEPAD.TileTypes.Whiteboard
                    ResultFB = "WHITEBD"
                ' All eight glazed front kinds share the label GLAZED, while the back kinds below
                ' get GLZ_BK.
                Case TLEPAD.TileTypes.Glazed
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Glazed_Corridor
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Double_Glazed
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Double_Glazed_Corridor
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Architectural_Glazed
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Architectural_Glazed_Corridor
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Double_Architectural_Glazed
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                    ResultFB = "GLAZED"
                Case TLEPAD.TileTypes.Architectural
                    ResultFB = "ARCH"
                Case TLEPAD.TileTypes.Architectural_Corridor
                    ResultFB = "ARCH"
                Case TLEPAD.TileTypes.Architectural_FloorFlush
                    ResultFB = "ARCH"
                Case TLEPAD.TileTypes.Glazed_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Glazed_Corridor_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Double_Glazed_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Double_Glaze_Corridor_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Architectural_Glazed_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Double_Architectural_Glazed_Back
                    ResultFB = "GLZ_BK"
                Case TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back
                    ResultFB = "GLZ_BK"

                Case TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                    ResultFB = "ARCH"
                Case TLEPAD.TileTypes.Metal, TLEPAD.TileTypes.Metal_Corridor, TLEPAD.TileTypes.Metal_FloorFlush, TLEPAD.TileTypes.Metal_FloorFlush_Corridor, _
                    TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush, TLEPAD.TileTypes.Monolithic_Metal_Power
                    ResultFB = "METAL"
                Case TLEPAD.TileTypes.Laminate, TLEPAD.TileTypes.Laminate_FloorFlush, TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush, _
                    TLEPAD.TileTypes.Monolithic_Laminate_Power
                    ResultFB = "LAMIN"
                Case Else
                    ResultFB = ""
            End Select

        End If

        Return ResultFB

    End Function


End Class
