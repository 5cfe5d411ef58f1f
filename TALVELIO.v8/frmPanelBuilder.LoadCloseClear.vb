' Sets up, loads, resets and closes the panel builder form, and checks panel widths and tile
' positions. On load, the form sizes the shared tile and panel arrays, builds the 12 tile controls
' and the control lookup arrays, lists the project's .pty files and reopens the type saved in the
' INI file when the form last closed. A timer keeps the title current and watches the INI file's
' print flags until CloseBuilder sets PanelBuilderClosed. Closing first asks whether to save, then
' writes the current type name back to the INI file and releases the helper objects. WidthOK and
' CheckTileLevel check a layout against the tiles placed in mDeclare.cTile and against the level
' lines set by SetupPanelLevel.
Imports SelreBex.v8
Imports JalmeVo.v8
Imports PBPrint.v8
Imports DragButtonLib.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces each of the 12 cTile entries with a configured tile control and fills the arrays
    ''' that let other code reach numbered controls by index. It must run after frmPanelBuilder_Load
    ''' has sized mDeclare.cTile to 12 entries, or the assignment at the end of each pass fails.
    ''' </summary>
    Private Sub SetControlArray()
        Dim j As Integer
        ' Each tile starts hidden at a fixed spot and is as wide as OutsidePanel_1 less 4. All 12
        ' share the same mouse and paint handlers, so a handler has to use the sender's Index to
        ' tell the tiles apart.
        For j = 0 To 11
            _TDIPAd = New TALVELIO.v8.TDIPAD

            With _TDIPAd
                .Name = "TOSPAD" + j.ToString
                .Parent = Me
                .Location = New Point(100, 500)
                .Index = j
                .Visible = False
                .ContextMenuStrip = mnuPopupTile
                .Width = OutsidePanel_1.Width - 4 : .BackgroundImageLayout = ImageLayout.None
                .TileHeight = TDIPAD.TileHeights.TH_6
                ' The tile is added to the form's Controls before its handlers are attached, and
                ' is then stored in cTile(j), so cTile(j).Index equals j.
                Controls.Add(_TDIPAd)
                AddHandler .MouseDown, AddressOf cTile_MouseDown
                AddHandler .MouseMove, AddressOf cTile_MouseMove
                AddHandler .MouseLeave, AddressOf cTile_MouseLeave
                AddHandler .Paint, AddressOf cTile_Paint
                AddHandler .MouseUp, AddressOf cTile_MouseUp
            End With

            mDeclare.cTile(j) = _TDIPAd
        Next j

        ' Pages and Tab_Page each hold 16 entries, indexes 0 to 15, in the order of their numbered
        ' controls.
        Pages = {TabG_0, TabG_1, TabG_2, TabG_3, TabG_4, TabG_5, TabG_6, TabG_7, TabG_8, TabG_9, TabG_10,
                    TabG_11, TabG_12, TabG_13, TABG_14, TabG_15}

        Tab_Page = {Tab_Page0, Tab_Page1, Tab_Page2, Tab_Page3, Tab_Page4, Tab_Page5, Tab_Page6, Tab_Page7, Tab_Page8, Tab_Page9, Tab_Page10,
                        Tab_Page11, Tab_Page12, Tab_Page13, Tab_Page14, Tab_Page15}

        ' Index 0 and 1 of the outside and inside panel arrays match cPanel(0) and cPanel(1), as
        ' ClearFrameOPtions relies on for outsidePic(i).
        Outsidepanel(0) = OutsidePanel_0
        Outsidepanel(1) = OutsidePanel_1

        outsidePic(0) = outsidePic_0
        outsidePic(1) = outsidePic_1

        Insidepanel(0) = InsidePanel_0 : Insidepanel(1) = InsidePanel_1
        lblPanelPartnumber(0) = lblPanelOut0 : lblPanelPartnumber(1) = lblPanelOut1

        ' Each elevation wall and window array holds 4 entries, indexes 0 to 3.
        Ex_Elevated_Wall(0) = Ex_Elevated_Wall0 : Ex_Elevated_Wall(1) = Ex_Elevated_Wall1
        Ex_Elevated_Wall(2) = Ex_Elevated_Wall2 : Ex_Elevated_Wall(3) = Ex_Elevated_Wall3

        Ex_Flush_Wall(0) = Ex_Flush_Wall0 : Ex_Flush_Wall(1) = Ex_Flush_Wall1
        Ex_Flush_Wall(2) = Ex_Flush_Wall2 : Ex_Flush_Wall(3) = Ex_Flush_Wall3

        Ex_Convertible_Wall(0) = Ex_Convertible_Wall0 : Ex_Convertible_Wall(1) = Ex_Convertible_Wall1
        Ex_Convertible_Wall(2) = Ex_Convertible_Wall2 : Ex_Convertible_Wall(3) = Ex_Convertible_Wall3

        Ex_FlushDblWindow(0) = Ex_FlushDblWindow0 : Ex_FlushDblWindow(1) = Ex_FlushDblWindow1
        Ex_FlushDblWindow(2) = Ex_FlushDblWindow2 : Ex_FlushDblWindow(3) = Ex_FlushDblWindow3

        Ex_FlushSglWindow(0) = Ex_FlushSglWindow0 : Ex_FlushSglWindow(1) = Ex_FlushSglWindow1
        Ex_FlushSglWindow(2) = Ex_FlushSglWindow2 : Ex_FlushSglWindow(3) = Ex_FlushSglWindow3

        Ex_ElevatedDblWindow(0) = Ex_ElevatedDblWindow0 : Ex_ElevatedDblWindow(1) = Ex_ElevatedDblWindow1
        Ex_ElevatedDblWindow(2) = Ex_ElevatedDblWindow2 : Ex_ElevatedDblWindow(3) = Ex_ElevatedDblWindow3

        ' Ex_ElevatedSglWindow is filled from the controls named Ex_ElevatedWindow0 to 3.
        Ex_ElevatedSglWindow(0) = Ex_ElevatedWindow0 : Ex_ElevatedSglWindow(1) = Ex_ElevatedWindow1
        Ex_ElevatedSglWindow(2) = Ex_ElevatedWindow2 : Ex_ElevatedSglWindow(3) = Ex_ElevatedWindow3

        ' The add-on window arrays and their part-number label arrays each hold 6 entries, indexes
        ' 0 to 5, paired by index.
        Ex_AddOnWinDbl(0) = Ex_AddOnWinDbl_0 : Ex_AddOnWinDbl(1) = Ex_AddOnWinDbl_1 : Ex_AddOnWinDbl(2) = Ex_AddOnWinDbl_2 : Ex_AddOnWinDbl(3) = Ex_AddOnWinDbl_3
        Ex_AddOnWinDbl(4) = Ex_AddOnWinDbl_4 : Ex_AddOnWinDbl(5) = Ex_AddOnWinDbl_5

        Ex_AddOnWinSgl(0) = Ex_AddOnWinSgl_0 : Ex_AddOnWinSgl(1) = Ex_AddOnWinSgl_1 : Ex_AddOnWinSgl(2) = Ex_AddOnWinSgl_2 : Ex_AddOnWinSgl(3) = Ex_AddOnWinSgl_3
        Ex_AddOnWinSgl(4) = Ex_AddOnWinSgl_4 : Ex_AddOnWinSgl(5) = Ex_AddOnWinSgl_5

        lblAddOnSGNumber(0) = lblAddOnSGNumber0 : lblAddOnSGNumber(1) = lblAddOnSGNumber1 : lblAddOnSGNumber(2) = lblAddOnSGNumber2 : lblAddOnSGNumber(3) = lblAddOnSGNumber3
        lblAddOnSGNumber(4) = lblAddOnSGNumber4 : lblAddOnSGNumber(5) = lblAddOnSGNumber5

        lblAddOnDGNumber(0) = lblAddOnDGNumber0 : lblAddOnDGNumber(1) = lblAddOnDGNumber1 : lblAddOnDGNumber(2) = lblAddOnDGNumber2 : lblAddOnDGNumber(3) = lblAddOnDGNumber3
        lblAddOnDGNumber(4) = lblAddOnDGNumber4 : lblAddOnDGNumber(5) = lblAddOnDGNumber5

    End Sub

    ''' <summary>
    ''' Marks the options of panel Index as started but not done. isFrame chooses between the top
    ''' trim option and the frame option.
    ''' </summary>
    Private Sub IncompleteOptions(isFrame As Boolean, Index As Integer)

        With mDeclare.cPanel(Index)

            If Not isFrame Then
                ' Setting the counter to 1 marks the top trim option as started. It is set whether
                ' or not the trim is special.
                .TopTrimON_Counter = 1
                ' In a single-line If, every colon-separated statement before Else belongs to the
                ' Then branch. So a special top trim marks the top trim option Complete and shows the
                ' Complete image.
                If Not .SpecialTopTrim.special Then .TopTrimOptionComplete = False : picTopTrimOption.Image = My.Resources.Incomplete _
                    Else .TopTrimOptionComplete = True : picTopTrimOption.Image = My.Resources.Complete
            Else
                ' On the frame path, the outside picture of the same index shows the Incomplete
                ' image and the panel's Complete flag is cleared.
                .FrameON_Counter = 1 : .Complete = False : outsidePic(Index).Image = My.Resources.Incomplete
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs while Timer is enabled: it refreshes the title from the project and type names on each
    ''' tick. Once PanelBuilderClosed is set, it turns the timer off.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick

        If Not PanelBuilderClosed Then

            Me.Text = "ProjectPanel for Selrilia District - Panel Builder [" & strTheProjectName & " - " & strPanelTypeName & ".pty]"

            ' During a print preview, the form shows itself again only when the INI file's
            ' "PrintClosed" entry reads exactly "True". frmPanelBuilder_Shown resets that entry to
            ' "False".
            If PrintPreview Then

                Dim str = cmm.INI_Read("Print", "PrintClosed", strPathINI, "")

                If str = "True" Then Me.Visible = True : Exit Sub
            End If
        Else
            Timer.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Puts the form on top each time it is activated.
    ''' </summary>
    Private Sub frmPanelBuilder_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TopMost = True
    End Sub

    ''' <summary>
    ''' Load order matters: the tile and panel arrays are created before SetControlArray and
    ''' GetPanelSettings use them. Load_PTY runs only after menus, colors and cursors are ready. Any
    ''' exception is shown in a message box, and the steps after the failing one are skipped.
    ''' </summary>
    Private Sub frmPanelBuilder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            EnsureElevationActions()

            Wait = False  '' default to false

            ' An empty database path falls back to the project folder.
            If strTheMDBPath = "" Then strTheMDBPath = strTheProjectPath

            ' This reads the type name that CloseBuilder wrote when the form last closed.
            CurrentSelectedType = cmm.INI_Read(iniFileName, "Current Selected Type", strPathINI, "")

            cboTypes.Text = CurrentSelectedType

            ' These are the form heights with and without the status bar, kept for later use.
            lstTypeHeight = lstTypesList.Height : HeightStatusbar = Me.Height
            HeightNoStatusbar = Me.Height - StatusBar.Height

            ' The offsets of the three nested containers are added to turn a panel's Left into a
            ' position relative to pnlDesign's parent. For example, with pnlDesign.Left 10,
            ' pnlGroup.Left 5 and pnlType.Left 3, panelLeft is 18, and an InsidePanel_0.Left of 20
            ' gives insidePanelLeft 39.
            panelLeft = pnlDesign.Left + pnlGroup.Left + pnlType.Left
            insidePanelLeft = InsidePanel_0.Left + panelLeft + 1
            outsidePanelLeft = OutsidePanel_0.Left + panelLeft + 1
            Stack_Ok = True

            ' ReDim to 11 gives 12 entries, 0 to 11, the range that every tile loop in this form
            ' walks.
            ReDim mDeclare.cTile(11)       ' creates tile array

            Dim i As Short
            For i = 0 To 11
                mDeclare.cTile(i) = New TDIPAD
                mDeclare.cTile(i).Index = i
            Next i

            ' There are 2 panels, 0 and 1, matching the two inside and outside panel controls.
            ReDim mDeclare.cPanel(1)

            For i = 0 To 1
                mDeclare.cPanel(i) = New cTDIPanel
                mDeclare.cPanel(i).Index = i
            Next i

            SetControlArray()

            GetPanelSettings()

            With lstTypesList

                .Items.Clear() : .Refresh()

                ' Dir is first called with the pattern and then with no arguments to get each next
                ' match. It returns an empty string when no files are left, which VB treats as
                ' equal to Nothing, so the loop ends.
                Dim strFile As String = Dir(strTheProjectPath & "\*.pty", FileAttribute.Normal)

                Do While strFile <> Nothing
                    ' DoEvents keeps the form responsive while the list fills.
                    .Items.Add(strFile) : strFile = Dir() : Application.DoEvents()
                Loop

            End With

            With cColor
                ' Color and label slots are filled from index 1 to 10, and index 0 is not set.
                ' ColorText(n) is the label for ColorColor(n).
                ColorColor(1) = .Color_1 : ColorColor(2) = .Color_2 : ColorColor(3) = .Color_3 : ColorColor(4) = .Color_4 : ColorColor(5) = .Color_5
                ColorColor(6) = .Color_6 : ColorColor(7) = .Color_7
                ColorColor(8) = .Color_8 : ColorColor(9) = .Color_9 : ColorColor(10) = .Color_10

                ColorText(1) = "FB1" : ColorText(2) = "FB2" : ColorText(3) = "FB3" : ColorText(4) = "FB4" : ColorText(5) = "FB5"
                ColorText(6) = "FB6" : ColorText(7) = "FB7" : ColorText(8) = "FB8" : ColorText(9) = "FB9" : ColorText(10) = "FB10"
            End With

            cCursors.LoadCustomCursors()
            EnableProjectPanel()
            SetPanelOptionLabel()

            TABG_14.Checked = True

            ' Reopens the last type, if there was one, from the project folder by adding the .pty
            ' extension, and then clears the stored name.
            If CurrentSelectedType <> "" Then
                Load_PTY(strTheProjectPath & "\" & CurrentSelectedType & ".pty")
                CurrentSelectedType = "" : CurrentSelectedType = ""
            End If

            ' The timer starts only after loading finishes, so Timer_Tick never sees a half-built
            ' form.
            Timer.Enabled = True
            LoadElementImage()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub LoadElementImage()

    End Sub

    ''' <summary>
    ''' Once the form is visible, the panel picture is drawn and the INI print flags are reset. With
    ''' "PrintClosed" reset to "False", Timer_Tick will not reshow the form until that entry is
    ''' written as "True" again.
    ''' </summary>
    Private Sub frmPanelBuilder_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        PicturePanelType()

        cmm.INI_Write("Print", "MeVisible", "True", strPathINI)
        cmm.INI_Write("Print", "PrintClosed", "False", strPathINI)

    End Sub

    ''' <summary>
    ''' Returns True when closing should be stopped. With no unsaved change (typeChanged False), it
    ''' asks nothing and returns the default False.
    ''' </summary>
    Private Function PromptForSaving() As Boolean

        Dim result As MsgBoxResult

        If typeChanged Then

            ' An unnamed type is shown as "Untitled" in the type box while the question is asked.
            If strPanelTypeName = "" Then cboTypes.Text = "Untitled"

            result = MsgBox("Do you want to save changes to " & Chr(34) & strPanelTypeName & Chr(34) & " ?", vbInformation + vbOKCancel + vbAbortRetryIgnore, "Save Changes")
            ' If the name became "Untitled" through the type box, it is set back to empty so the
            ' save branch below chooses SaveAs.
            If strPanelTypeName = "Untitled" Then strPanelTypeName = ""

            ' Only Cancel stops the close. No drops the changes by clearing typeChanged.
            If result = MsgBoxResult.Cancel Then

                PromptForSaving = True

            ElseIf result = MsgBoxResult.No Then

                typeChanged = False : PromptForSaving = False

            Else : If strPanelTypeName = "" Then SaveAs() Else SaveFiles(False) : PromptForSaving = False
            End If

        End If

    End Function

    ''' <summary>
    ''' Cancelling here leaves the form open, and FormClosed and CloseBuilder do not run.
    ''' </summary>
    Private Sub frmBuilder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If PromptForSaving() Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Resets the builder's shared flags and releases its helper objects. It writes the current
    ''' type name first, because cmm is needed for the INI write and is cleared on the next line.
    ''' </summary>
    Private Sub CloseBuilder()

        bool6InchAdded = False
        boolOverPanel = False
        PanelBuilderClosed = True
        PrintPreview = False
        cPrint = Nothing

        ' frmPanelBuilder_Load reads this entry to reopen the same type next time.
        cmm.INI_Write(iniFileName, "Current Selected Type", strPanelTypeName, strPathINI)
        cmm = Nothing : cCopy = Nothing : cCursors = Nothing

        ' PrintPreview was set to False above, so this always passes False.
        cPBTDI.PrintPreviewClosed = PrintPreview

        ' Stopping the timer here, as well as in Timer_Tick, means no tick can use cmm after it is
        ' set to Nothing.
        Timer.Enabled = False

    End Sub

    Private Sub frmBuilder_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseBuilder()
    End Sub

    ''' <summary>
    ''' Disables the print, save, help and type-selection controls as a group. EnableProjectPanel
    ''' turns the same six back on.
    ''' </summary>
    Private Sub DisableProjectPanel()

        mnuPrint.Enabled = False : mnuPrintPreview.Enabled = False : mnuSave.Enabled = False
        cboTypes.Enabled = False : mnuHelp.Enabled = False : mnuSaveAs.Enabled = False

    End Sub

    Private Sub EnableProjectPanel()

        mnuPrint.Enabled = True : mnuPrintPreview.Enabled = True : mnuSave.Enabled = True
        cboTypes.Enabled = True : mnuHelp.Enabled = True : mnuSaveAs.Enabled = True

    End Sub

    ''' <summary>
    ''' Works out panel 0's top trim part number from its current top trim, using "xx" as the second
    ''' argument, and then applies it through AssignToptrimPartnumber.
    ''' </summary>
    Private Sub SetPanelOptionLabel()

        cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, "xx")

        AssignToptrimPartnumber()

    End Sub

    ''' <summary>
    ''' Checks whether TheWidth is allowed for panel 0's type and its placed tiles. A special panel
    ''' (MakeSpecial True) accepts any width. Panel types not listed in either case accept every
    ''' width.
    ''' </summary>
    Private Function WidthOK(TheWidth As Integer) As Boolean
        Dim i As Short

        If MakeSpecial() = True Then WidthOK = True : Exit Function

        WidthOK = True

        ' For wall and glass-inset panels, each placed tile may limit the width. Because the guard
        ' checks WidthOK first, the first tile that rejects the width decides the result, and
        ' later tiles cannot set it back to True.
        Select Case cPanel(0).Type
            Case cTDIPanel.PanelTypes.Flush_Panel_Wall, cTDIPanel.PanelTypes.Elevated_Panel_Wall, cTDIPanel.PanelTypes.Convertible_Panel_Wall,
                    cTDIPanel.PanelTypes.Convertible_Panel_GlassInset, cTDIPanel.PanelTypes.Flush_Panel_GlassInset, cTDIPanel.PanelTypes.Elevated_Panel_GlassInset
                WidthOK = True
                For i = 0 To 11
                    If WidthOK And cTile(i).Placed Then

                        Select Case cTile(i).Type

                            ' For these whiteboard tiles, only widths 36, 42 and 48 pass.
                            Case TDIPAD.TileTypes.WhiteboardD_UNEUWR, TDIPAD.TileTypes.WhiteboardL_UNEMB
                                Select Case TheWidth
                                    Case 36, 42, 48
                                        WidthOK = True
                                    Case Else
                                        WidthOK = False
                                End Select

                            ' Metal tiles of height 30, 35 or 37 need a width from 24 to 60
                            ' inclusive. Metal tiles of any other height accept any width.
                            Case TDIPAD.TileTypes.Metal_UNELM, TDIPAD.TileTypes.Metal_UAELM : If cTile(i).TileHeight = TDIPAD.TileHeights.TH_30 Or cTile(i).TileHeight = TDIPAD.TileHeights.TH_35 Or cTile(i).TileHeight = TDIPAD.TileHeights.TH_37 Then

                                    If TheWidth >= 24 And TheWidth <= 60 Then WidthOK = True Else WidthOK = False

                                Else : WidthOK = True
                                End If

                            Case TDIPAD.TileTypes.SolidPower_UNECL, TDIPAD.TileTypes.SolidPowerInt_UNEIL, TDIPAD.TileTypes.MetalPower_UNELCM,
                                    TDIPAD.TileTypes.MetalPowerInt_UNELIM, TDIPAD.TileTypes.TackablePower_UNELCF, TDIPAD.TileTypes.TackablePowerInt_UNELIF

                                ' If the orientation matches none of these cases, WidthOK keeps
                                ' its value, which is True inside the guard. Example: a tile with
                                ' orientation C and the two-duplex-plus-VDM outlet setup passes
                                ' only at width 36, so 30 fails.
                                Select Case cTile(i).PowerCommHrOrientation

                                    Case TDIPAD.PowerCommOrientations.B, TDIPAD.PowerCommOrientations.D, TDIPAD.PowerCommOrientations.E,
                                            TDIPAD.PowerCommOrientations.F
                                        Select Case TheWidth
                                            Case 66, 72, 78, 84, 90, 96 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select

                                    Case TDIPAD.PowerCommOrientations.C
                                        If cTile(i).PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.Two_DulplexOutletPlusVDM Then
                                            If TheWidth = 36 Then WidthOK = True Else WidthOK = False
                                        Else
                                            Select Case TheWidth
                                                Case 24, 30, 36 : WidthOK = True
                                                Case Else : WidthOK = False
                                            End Select
                                        End If
                                    Case TDIPAD.PowerCommOrientations.L, TDIPAD.PowerCommOrientations.R
                                        Select Case TheWidth
                                            Case 42, 48, 54, 60, 66, 72, 78, 84, 90, 96 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select

                                End Select

                            Case TDIPAD.TileTypes.TackablePower_UAELCF, TDIPAD.TileTypes.TackablePowerInt_UAELIF, TDIPAD.TileTypes.SolidPower_UAECL,
                                    TDIPAD.TileTypes.SolidPowerInt_UAEIL, TDIPAD.TileTypes.MetalPower_UAELCM, TDIPAD.TileTypes.MetalPowerInt_UAELIM

                                Select Case cTile(i).PowerCommOrientationFD
                                    Case TDIPAD.PowerCommOrientationsFD.LC, TDIPAD.PowerCommOrientationsFD.LR, TDIPAD.PowerCommOrientationsFD.RC,
                                            TDIPAD.PowerCommOrientationsFD.CL, TDIPAD.PowerCommOrientationsFD.CR
                                        Select Case TheWidth
                                            Case 66, 72, 78, 84, 90, 96 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select

                                    ' LL and RR tiles allow widths 24 to 60 at height 35, any
                                    ' width at heights 21, 22, 27 and 28, and no width at any
                                    ' other height.
                                    Case TDIPAD.PowerCommOrientationsFD.LL, TDIPAD.PowerCommOrientationsFD.RR
                                        Select Case cTile(i).TileHeight
                                            Case TDIPAD.TileHeights.TH_35
                                                Select Case TheWidth
                                                    Case 24, 30, 36, 42, 48, 54, 60 : WidthOK = True
                                                    Case Else : WidthOK = False
                                                End Select
                                            Case TDIPAD.TileHeights.TH_21, TDIPAD.TileHeights.TH_22, TDIPAD.TileHeights.TH_27, TDIPAD.TileHeights.TH_28
                                                WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select
                                End Select

                            Case TDIPAD.TileTypes.FabricBaseFeed_UAELFB, TDIPAD.TileTypes.MetalBaseFeed_UAELMB

                                Select Case cTile(i).PowerCommHrOrientation
                                    Case TDIPAD.PowerCommOrientations.C
                                        Select Case TheWidth
                                            Case 42, 48, 54, 60 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select
                                    ' For these base feed tiles, orientations B and D reject every
                                    ' width.
                                    Case TDIPAD.PowerCommOrientations.B, TDIPAD.PowerCommOrientations.D : WidthOK = False
                                    Case TDIPAD.PowerCommOrientations.E, TDIPAD.PowerCommOrientations.F
                                        Select Case TheWidth
                                            Case 66, 72, 78, 84, 90, 96 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select
                                    ' Any orientation not listed before accepts widths from 36 to
                                    ' 96 in steps of 6.
                                    Case Else
                                        Select Case TheWidth
                                            Case 36, 42, 48, 54, 60, 66, 72, 78, 84, 90, 96 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select
                                End Select

                            Case TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.TileTypes.FabricBaseFeed_UNELFB
                                Select Case cTile(i).PowerCommHrOrientation
                                    Case TDIPAD.PowerCommOrientations.C
                                        Select Case TheWidth
                                            Case 42, 48, 54, 60 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select
                                    Case TDIPAD.PowerCommOrientations.B, TDIPAD.PowerCommOrientations.D : WidthOK = False
                                    Case TDIPAD.PowerCommOrientations.E, TDIPAD.PowerCommOrientations.F
                                        Select Case TheWidth
                                            Case 66, 72, 78, 84, 90, 96 : WidthOK = True
                                            Case Else : WidthOK = False
                                        End Select
                                    ' For these base feed tiles, L and R accept any width.
                                    ' Orientations not listed keep the current True.
                                    Case TDIPAD.PowerCommOrientations.L, TDIPAD.PowerCommOrientations.R
                                        WidthOK = True
                                End Select

                            ' These window tiles allow any width up to 60.
                            Case TDIPAD.TileTypes.WindowSingleD_UNEWSR, TDIPAD.TileTypes.WindowDoubleD_UNEWDR, TDIPAD.TileTypes.WindowSingleL_UNELWS,
                                    TDIPAD.TileTypes.WindowDoubleL_UNELWD
                                If TheWidth > 60 Then WidthOK = False Else WidthOK = True
                            Case Else : WidthOK = True

                        End Select

                    End If

                Next

            ' Full-height window panels allow widths 24 to 60 in steps of 6, whatever tiles are
            ' placed.
            Case cTDIPanel.PanelTypes.Flush_FH_Window_DG, cTDIPanel.PanelTypes.Flush_FH_Window_SG, cTDIPanel.PanelTypes.Elevated_FH_Window_DG,
                    cTDIPanel.PanelTypes.Elevated_FH_Window_SG

                Select Case TheWidth
                    Case 24, 30, 36, 42, 48, 54, 60
                        WidthOK = True
                    Case Else : WidthOK = False
                End Select

        End Select

    End Function

    ''' <summary>
    ''' Resets the seven level lines before SetupPanelLevel works them out again.
    ''' </summary>
    Private Sub ClearTileLevel()

        Tile_Level6 = 0 : Tile_Level5 = 0 : Tile_Level4 = 0 : Tile_Level3 = 0 : Tile_Level2 = 0
        Tile_Level1 = 0 : Tile_Level0 = 0

    End Sub

    ''' <summary>
    ''' Builds the level lines upward from the raceway bottom, with each line placed a fixed amount
    ''' above the one before. For example, if Tile_Level0 is 500, the lines are 482, 416, 395, 377,
    ''' 350 and 305.
    ''' </summary>
    Private Sub SetupPanelLevel()

        ClearTileLevel()

        Tile_Level0 = InsidePanel_raceway.Bottom + panelTop                                ''''' just at top of pnlDesign 
        Tile_Level1 = Tile_Level0 - 18                                                     ''''' top at work surface
        Tile_Level2 = Tile_Level1 - 66                                                     ''''' below lower wall - Full lower tile
        Tile_Level3 = Tile_Level2 - 21                                                     ''''' below lower wall - short tile
        Tile_Level4 = Tile_Level3 - 18                                                     ''''' below accessory shelf - very short tile
        Tile_Level5 = Tile_Level4 - 27                                                     ''''' below accessory shelf
        Tile_Level6 = Tile_Level5 - 45                                                     ''''' Last tile position
    End Sub

    ''' <summary>
    ''' Maps a tile's top position to a level from 1 to 6, using a tolerance of 3 below each line.
    ''' Using the lines for Tile_Level0 = 500, a top of 470 gives 2 and a top of 400 gives 3. A top
    ''' below Tile_Level6 - 3 matches no branch and returns 0.
    ''' </summary>
    Public Function CheckTileLevel(TileTop As Integer) As Short

        If TileTop >= Tile_Level1 - 3 Then
            CheckTileLevel = 1   ''' upper partial 
        ElseIf TileTop >= Tile_Level2 - 3 And TileTop < Tile_Level1 - 3 Then
            CheckTileLevel = 2  ''' Full tile
        ElseIf TileTop >= Tile_Level3 - 3 And TileTop < Tile_Level2 Then
            CheckTileLevel = 3  ''' Lower partial
        ElseIf TileTop >= Tile_Level4 - 3 And TileTop < Tile_Level3 Then
            CheckTileLevel = 4
        ElseIf TileTop >= Tile_Level5 - 3 And TileTop < Tile_Level4 Then
            CheckTileLevel = 5
        ElseIf TileTop >= Tile_Level6 - 3 And TileTop < Tile_Level5 Then
            CheckTileLevel = 6
        End If

    End Function

    ''' <summary>
    ''' Sets the text of the first status bar item. When no image is passed, it shows the default
    ''' button image.
    ''' </summary>
    Private Sub Status_Text_Icon(txt As String, Optional imgName As Image = Nothing)
        With StatusBar

            With .Items(0)

                .Text = txt

                If imgName Is Nothing Then
                    .Image = My.Resources.Button_Default
                Else
                    .Image = imgName
                End If

            End With

        End With

    End Sub

    ''' <summary>
    ''' Clears the frame options of both panels, but the top trim options of panel 0 only. All
    ''' affected status images go back to Incomplete.
    ''' </summary>
    Private Sub ClearFrameOPtions()
        Dim i As Integer

        For i = 0 To 1      ''' clear all options.

            With cPanel(i)

                .FrameON_Counter = 0
                .GTable_Counter = 0
                ' Setting the level to Nothing resets it to its type's default value.
                .FrameON_Level = Nothing
                .FrameOptions = ""
                .FrameOptionDescriptions = ""
                .Complete = False
                outsidePic(i).Image = My.Resources.Incomplete
            End With
        Next i

        With cPanel(0)
            .TopTrimON_Counter = 0 : .TopTrimOptions = ""
            .TopTrimOptiondescriptions = "" : .TopTrim_Gtable_Counter = 0
            .TopTrimON_Level = Nothing
            .TopTrimOptionComplete = False
            picTopTrimOption.Image = My.Resources.Incomplete
        End With
    End Sub

    ''' <summary>
    ''' Resets the design to an empty frame: it clears the tiles, add-ons and elevation images. Both
    ''' panels are hidden, their top rail option is cleared and their top trim is set to None. The
    ''' panel type picture and description are cleared too.
    ''' </summary>
    Private Sub ClearFrame()

        ClearAllTiles() ''''' clear the tile array  
        RemoveAllAddOns()
        ClearExFrameImage()
        Stack_Ok = True     ''''' Actived "Add New Group" menu option
        ' Marks the current design as not opened from a file.
        FileOpened = False

        For i = 0 To 1
            With cPanel(i)
                .Visible = False ' Set visible false
                .TFR = ""  ''' clear top rail option
                .TopTrim = cTDIPanel.TopTrims.N  ''set top trim option "None"

            End With

        Next

        ClearTopTrimSpecials()

        bmpPanelType = Nothing

        txtPanelTypeDescription.Text = ""

    End Sub
    ''' <summary>
    ''' Clears all 12 tile slots, 0 to 11, matching the size set in frmPanelBuilder_Load.
    ''' </summary>
    Private Sub ClearAllTiles()
        Dim i As Short
        For i = 0 To 11
            ClearTile(i)
        Next
    End Sub
End Class
