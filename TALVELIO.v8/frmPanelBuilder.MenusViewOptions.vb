' Handles the panel builder's menu, toolbar, colour, view-option and tab events by forwarding each
' click to form-level helpers and keeping the matching menu item, toolbar button and My.Settings
' value in step. Tile work always goes through the shared cTile array, indexed 0 to 11, and the
' current tile is chosen by IntcurrentTile. Each view flag (always-on-top, status bar, part
' numbers, tile images, tips, SIF tag 5) has a helper that applies the flag to the UI and saves it
' at once. GetPanelSettings reads those saved values back and calls the same helpers. Colour edits
' pass a ten-entry palette to cColor and copy the edited palette back afterwards.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.Drawing
Imports PbPrint.v8
Imports System.Windows.Forms
Imports SelreBex.v8
Imports System.Drawing.Imaging
Imports DragButtonLib.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies every placed inside tile onto the outside panel. First it clears the outside panel,
    ''' then it creates a matching outside tile for each copied inside tile.
    ''' </summary>
    Private Sub mnuCMatchOutToIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMatchOutToIn.Click, mnuCMatchOutToIn.Click
        Dim intIndex As Integer
        Dim msgmatch As MsgBoxResult

        If msgmatch = MsgBoxResult.No Then
            Exit Sub
        End If

        'We will clear all inside tiles except for doors
        For intIndex = 0 To 11
            ' The first pass clears each placed outside tile except the four
            ' WindowDouble/WindowSingle types. Those stay where they are, and the copies are added
            ' around them.
            If cTile(intIndex).PanelLocation = TDIPAD.PanelLocations.PanelOutside Then
                If cTile(intIndex).Placed = True Then
                    If Not cTile(intIndex).Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR And Not cTile(intIndex).Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD And Not cTile(intIndex).Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR And Not cTile(intIndex).Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then
                        ClearTile(intIndex)
                    End If
                End If
            End If
        Next

        For intIndex = 0 To 11
            Dim FoundIndex As Short
            ' Inside tiles of the SingleGlazed_BK and DoubleGlazed_BK types are skipped, so they
            ' get no outside twin.
            If cTile(intIndex).Placed = True And cTile(intIndex).PanelLocation = v8.TDIPAD.PanelLocations.PanelInside Then
                If Not cTile(intIndex).Type = TDIPAD.TileTypes.SingleGlazed_BK And Not cTile(intIndex).Type = TDIPAD.TileTypes.DoubleGlazed_BK Then
                    ' FindAvailableTileIndex returns 100 when no free tile slot is left. That
                    ' value stops the copy and leaves any tiles already copied in place.
                    FoundIndex = FindAvailableTileIndex()
                    If FoundIndex <> 100 Then
                        With cTile(FoundIndex)
                            .Index = FoundIndex
                            .Enabled = True
                            .Placed = True
                            ' The copy is locked as NotPlaceable and keeps the source's Top and
                            ' Level. Only the horizontal position changes, moving to
                            ' outsidePanelLeft, so the outside layout mirrors the inside stack row
                            ' for row.
                            .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NotPlaceable
                            .Type = cTile(intIndex).Type
                            .Height = cTile(intIndex).Height
                            .TileHeight = cTile(intIndex).TileHeight
                            .Caption = cTile(intIndex).Caption
                            .ButtonColor = cTile(intIndex).ButtonColor
                            .ACADColor = cTile(intIndex).ACADColor
                            .StackOnLevel = cTile(intIndex).StackOnLevel
                            .Level = cTile(intIndex).Level
                            .PanelLocation = v8.TDIPAD.PanelLocations.PanelOutside
                            .Top = cTile(intIndex).Top
                            .Left = outsidePanelLeft
                            ' The Placed* fields record the final position and type. They are set
                            ' to the same values as the live position so the new tile starts out
                            ' consistent with where it was put.
                            .PlacedLeft = .Left
                            .PlacedLevel = cTile(intIndex).Level
                            .PlacedLocation = .PanelLocation
                            .PlacedTop = cTile(intIndex).Top
                            .Place_Type = cTile(intIndex).Type
                            .ForeColor = cTile(intIndex).ForeColor
                            .Picture = cTile(intIndex).Picture
                            .TileON_Counter = cTile(intIndex).TileON_Counter
                            .GTable_Counter = cTile(intIndex).GTable_Counter
                            .TileON_Level = cTile(intIndex).TileON_Level
                            .InternationalPowerCutOut = cTile(intIndex).InternationalPowerCutOut
                            .PowerOutletConfiguration = cTile(intIndex).PowerOutletConfiguration
                            .PowerCommHrOrientation = cTile(intIndex).PowerCommHrOrientation
                            .VertPowerCommOrientation = cTile(intIndex).VertPowerCommOrientation
                            .WhiteboardTrayOption = cTile(intIndex).WhiteboardTrayOption
                            .Imported = cTile(intIndex).Imported
                            .Specials = cTile(intIndex).Specials
                            .TileOptions = cTile(intIndex).TileOptions
                            .TileOptionDescriptions = cTile(intIndex).TileOptionDescriptions
                            .Complete = cTile(intIndex).Complete
                            .VeritcalPosition = cTile(intIndex).VeritcalPosition
                            .PartNumber = cTile(intIndex).PartNumber
                            ' BringToFront keeps the new tile drawn above the outside panel's
                            ' background controls.
                            .BringToFront()
                            .Visible = True
                        End With
                    Else
                        MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles Available")
                        Exit Sub
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub mnuTileToDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTileToDefault.Click
        ' Applies the default fabric colour shown in the status bar to the current tile. The
        ' matching ACAD colour index is taken from cColor so the drawing colour follows the button
        ' colour. typeChanged marks the tile as modified.
        cTile(IntcurrentTile).ButtonColor = picStatusBarColor.BackColor
        cTile(IntcurrentTile).ACADColor = cColor.FindACAD_Color(picStatusBarColor.BackColor)
        typeChanged = True
    End Sub
    Private Sub mnuDefaultToTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDefaultToTile.Click
        ' Copies in the reverse direction: the current tile's colour becomes the default fabric
        ' colour and is saved at once.
        picStatusBarColor.BackColor = cTile(IntcurrentTile).ButtonColor
        My.Settings.FabricColor = picStatusBarColor.BackColor
        My.Settings.Save()
    End Sub

    Private Sub MnuToolBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MnuToolBar.ItemClicked
        ' Any runtime error raised while handling the clicked item is reported to the user in a
        ' message box.
        On Error GoTo ToolBarError
        ' Dispatches on the clicked item's Tag string, not its name or text, so a new toolbar
        ' button needs a Tag matching one of these cases. A Tag with no match is ignored.
        Select Case CStr(e.ClickedItem.Tag)
            Case "New" : Menu_Click("New")
            Case "Open" : Menu_Click("Open")
            Case "Save" : SaveFiles(False)
            Case "SaveAs" : SaveAs()
            Case "Print" : DoPrint()
            Case "Preview" : DoPrintPreview()
            Case "PN" : Menu_Click("PN")
            Case "Graph" : Menu_Click("Graph")
            Case "OnTop" : Menu_Click("OnTop")
            Case "Status" : Menu_Click("StatusBar")
            Case "Help" : Menu_Click("Help")
            ' The Tip case flips the flag before calling ShowTips, which applies and saves the new
            ' state.
            Case "Tip" : boolViewTips = Not boolViewTips : ShowTips()
            Case "Exit" : Me.Close()
            ' The Catalog case toggles the button's check state and treats that state as the new
            ' catalog-view flag. The flag is then saved right away.
            Case "Catalog" : btCatalogView.Checked = Not btCatalogView.Checked : boolCatalogView = btCatalogView.Checked : My.Settings.CatalogView = boolCatalogView : My.Settings.Save()
            Case "Elevations" : Menu_Click("Elevations")
        End Select
        Exit Sub
ToolBarError:
        ' Any error raised by the dispatched helpers ends up here and is shown with its
        ' description rather than stopping the program.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "  Error")
    End Sub

    Private Sub mnuPanelOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPanelOptions.Click
        ShowPanelOption(True)
    End Sub

    Private Sub mnuCPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCPanel.Click
        ShowPanelOption(True)
    End Sub

    ''' <summary>
    ''' Shows the colour picker with LoadColor preselected. When EditTile is true the chosen colour
    ''' goes to tiles; otherwise it only replaces the status-bar default fabric colour.
    ''' </summary>
    Private Sub EditTileColor(ByVal LoadColor As Color, ByVal EditTile As Boolean)
        Dim COLOR_VALUES As String = ""
        Dim COLOR_TEXT As String = ""
        Dim Intt As Short

        ' TopMost is turned off while the picker is open so the form cannot stay above it. Both
        ' the cancel path and the normal path later restore it from boolAlwaysOnTop.
        Me.TopMost = False

        ' The palette is held in ColorColor and ColorText at indices 1 to 10. Each colour is
        ' turned into its OLE integer and joined with single spaces; for example red gives 255.
        For Intt = 1 To 10
            If COLOR_VALUES = "" Then
                COLOR_VALUES = System.Drawing.ColorTranslator.ToOle(ColorColor(Intt))
            Else
                COLOR_VALUES = COLOR_VALUES & " " & System.Drawing.ColorTranslator.ToOle(ColorColor(Intt))
            End If
        Next

        ' The labels go through the same joining as the colours, but in upper case, so the picker
        ' gets two parallel space-separated lists in the same order.
        For Intt = 1 To 10
            If Intt = 1 Then
                COLOR_TEXT = UCase(ColorText(Intt))
            Else
                COLOR_TEXT = COLOR_TEXT & " " & UCase(ColorText(Intt))
            End If
        Next

        cColor.LoadColorPicker(LoadColor, COLOR_VALUES, COLOR_TEXT)

        ' When the picker is cancelled, only TopMost is restored. The tiles, the default colour
        ' and the stored palette are left as they were.
        If Not cColor.OkToChangeColor() Then
            'canceled so return
            If boolAlwaysOnTop Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If
            Exit Sub
        End If

        If EditTile Then

            ' Every placed tile whose colour equals the picker's previous colour is recoloured,
            ' not just the current one. Tiles that shared the old fabric colour therefore change
            ' together.
            For Intt = 0 To 11
                If cTile(Intt).Placed = True Then
                    If cTile(Intt).ButtonColor = cColor.PreviouseColor Then
                        cTile(Intt).ButtonColor = cColor.ColorToChangeTo
                        cTile(Intt).ACADColor = cColor.FindACAD_Color(cColor.ColorToChangeTo)
                    End If
                End If
            Next
            ' The current tile is set afterwards as well, so it still changes even when its colour
            ' did not equal PreviouseColor.
            cTile(IntcurrentTile).ButtonColor = cColor.ColorToChangeTo
            cTile(IntcurrentTile).ACADColor = cColor.FindACAD_Color(cColor.ColorToChangeTo)
            typeChanged = True
        Else
            picStatusBarColor.BackColor = cColor.ColorToChangeTo
        End If

        ' The palette is read back from the picker after every confirmed edit, so changes made to
        ' the palette inside the dialog carry over to the next call.
        For Intt = 1 To 10
            ColorColor(Intt) = cColor.ColorPal_Color(Intt)
            ColorText(Intt) = cColor.ColorPal_Label(Intt)
        Next

        If boolAlwaysOnTop Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

    End Sub
    Private Sub mnuEditColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditColor.Click
        EditTileColor(cTile(IntcurrentTile).ButtonColor, True)
    End Sub

    ''' <summary>
    ''' The new default colour is saved even when the picker was cancelled. In that case it is
    ''' simply the unchanged value.
    ''' </summary>
    Private Sub picStatusBarColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStatusBarColor.Click
        EditTileColor(picStatusBarColor.BackColor, False)
        My.Settings.FabricColor = picStatusBarColor.BackColor
        My.Settings.Save()
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveFiles(False)
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        SaveAs()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Menu_Click("Open")
    End Sub

    Private Sub lstTypesList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstTypesList.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter opens the selected panel type only when SelectedListIndex shows a row is
                ' selected. Delete hands the list and the project, 3D symbol and SIF folders to
                ' cmm, along with the ".pty" extension.
                If SelectedListIndex >= 0 Then
                    OpenPanelTypeSelected()
                End If

            Case Keys.Delete
                cmm.DeletPanelTypeSelected(lstTypesList, strTheProjectPath, strThe3DSym_Dir, strTheSIFFiles_Dir, ".pty")

        End Select


    End Sub

    Private Sub lstTypesList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTypesList.DoubleClick
        OpenPanelTypeSelected()
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        DoPrintPreview()
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        DoPrint()
    End Sub

    ''' <summary>
    ''' Restores the saved view options at start-up. Each flag is loaded first and then passed to
    ''' its helper, which updates the menu and toolbar, applies the effect and writes the setting
    ''' back.
    ''' </summary>
    Private Sub GetPanelSettings()
        boolAlwaysOnTop = My.Settings.AlwaysOnTop
        AllWaysOnTop()

        boolViewStatusBar = My.Settings.ViewStatusBar
        ViewStatusbar()

        boolViewPartNumber = My.Settings.ViewPartNumber
        ViewPN()

        boolViewImgOnTile = My.Settings.ViewImgOnTile
        ViewImg()

        boolViewTips = My.Settings.ViewTips
        ShowTips()


        sifOption_Color(My.Settings.Tag5IsColor)
        bool_Tag4 = My.Settings.Tag4
        mnuSIFTag4.Checked = bool_Tag4

        ' The flattened format switch and the catalog-view flag are restored after the SIF tag
        ' options. The fabric colour comes last.
        SetFormatSwitch(My.Settings.Flattened)
        boolCatalogView = My.Settings.CatalogView
        btCatalogView.Checked = boolCatalogView

        picStatusBarColor.BackColor = My.Settings.FabricColor
    End Sub

    Private Sub AllWaysOnTop()
        ' Keeps the form's TopMost state, the toolbar button and the menu check all matching the
        ' one flag. Other code reads boolAlwaysOnTop to restore TopMost after dialogs.
        Me.TopMost = boolAlwaysOnTop
        btOnTop.Checked = boolAlwaysOnTop
        mnuOnTop.Checked = boolAlwaysOnTop
        My.Settings.AlwaysOnTop = boolAlwaysOnTop
        My.Settings.Save()
    End Sub
    Private Sub ViewStatusbar()
        mnuStatusbar.Checked = boolViewStatusBar
        btStatus.Checked = boolViewStatusBar
        StatusBar.Visible = boolViewStatusBar

        ' Hiding the status bar also resizes the form, switching between the HeightNoStatusbar and
        ' HeightStatusbar heights rather than leaving a gap.
        If boolViewStatusBar = False Then
            Me.Height = HeightNoStatusbar
        Else
            Me.Height = HeightStatusbar
        End If
        My.Settings.ViewStatusBar = boolViewStatusBar
        My.Settings.Save()
    End Sub
    Private Sub ViewPN()
        btPN.Checked = boolViewPartNumber
        mnuPN.Checked = boolViewPartNumber
        My.Settings.ViewPartNumber = boolViewPartNumber
        My.Settings.Save()
        ' After the flag is saved, every tile's part number display is refreshed so the change
        ' shows at once.
        AssignAllPartNumber()
    End Sub
    Private Sub ViewImg()
        btGraphic.Checked = boolViewImgOnTile
        mnuGraphic.Checked = boolViewImgOnTile
        My.Settings.ViewImgOnTile = boolViewImgOnTile
        My.Settings.Save()
        ' Likewise reassigns every tile's image to match the new flag.
        AssignAllTileImage()
    End Sub
    Private Sub ShowTips()
        mnuShowTip.Checked = boolViewTips
        btToolTip.Checked = boolViewTips
        ' Enabling or disabling the shared ToolTip component switches all the form's tips at once.
        ToolTip.Active = boolViewTips
        My.Settings.ViewTips = boolViewTips
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Tag 5 holds either the colour or the side level. The two menu items are checked as opposites
    ''' so exactly one is ever shown as selected.
    ''' </summary>
    Private Sub sifOption_Color(ByVal optionColor As Boolean)
        bool_Tag5_IsColor = optionColor
        mnuSIFTag5Color.Checked = optionColor
        mnuSIFTag5SideLevel.Checked = Not optionColor
        My.Settings.Tag5IsColor = optionColor
        My.Settings.Save()
    End Sub

    Private Sub ShowPowerOptionForm()
        Dim Frm As New frmPowerOptions
        ' Each option dialog is modal, so the handlers below only recompute part numbers after it
        ' closes.
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub ShowStretchOptionForm()
        Dim Frm As New frmStrechedSolidFascia
        Frm.ShowDialog()
    End Sub

    Private Sub ShowWhiteboardOptionForm()
        Dim Frm As New frmWhiteboardTrayOption
        Frm.ShowDialog()
    End Sub

    Private Sub mnuPowerCommOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPowerCommOption.Click
        ShowPowerOptionForm()
        ' After the power/comm options are edited, the current tile's part number is rebuilt from
        ' its tile height text and "xx". It is then shown on the tile and, in catalog view,
        ' refreshed in the catalog reader.
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), "xx")
        AssignTilePartnumber(IntcurrentTile)
        If boolCatalogView Then RunCatalogReader_Tile(IntcurrentTile, True)
    End Sub

    Private Sub mnuWhiteboardTrayOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhiteboardTrayOption.Click
        ShowWhiteboardOptionForm()
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), "xx")
        AssignTilePartnumber(IntcurrentTile)
        If boolCatalogView Then RunCatalogReader_Tile(IntcurrentTile, True)
    End Sub

    Private Sub mnuSolidStretch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolidStretch.Click
        ShowStretchOptionForm()
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), "xx")
        AssignTilePartnumber(IntcurrentTile)
        If boolCatalogView Then RunCatalogReader_Tile(IntcurrentTile, True)
    End Sub

    Private Sub TabG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabG_0.CheckedChanged, TABG_14.CheckedChanged, TabG_3.CheckedChanged, TabG_8.CheckedChanged, TabG_6.CheckedChanged, TabG_15.CheckedChanged, TabG_13.CheckedChanged, TabG_12.CheckedChanged, TabG_11.CheckedChanged, TabG_10.CheckedChanged, TabG_9.CheckedChanged, TabG_4.CheckedChanged, TabG_7.CheckedChanged, TabG_5.CheckedChanged, TabG_2.CheckedChanged, TabG_1.CheckedChanged
        ' Wait suppresses the handler while the tab radio buttons are changed by code.
        If Wait Then Exit Sub
        ' Each tab radio button's Tag holds its index into Pages and Tab_Page, so one handler
        ' serves all sixteen buttons.
        Dim Index As Integer = cmm.ConvertStrToInt(DirectCast(sender, RadioButton).Tag.ToString)
        Dim rdoButton As RadioButton = Pages(Index)
        ' The checked tab is drawn flat and the others standard, which makes the active tab stand
        ' out.
        If rdoButton.Checked Then
            rdoButton.FlatStyle = FlatStyle.Flat
        Else
            rdoButton.FlatStyle = FlatStyle.Standard
        End If
        rdoButton = Nothing
        ' Showing a page is done only by bringing it to the front of the pages stacked in one
        ' place.
        Tab_Page(Index).BringToFront()
    End Sub

    Private Sub TabG_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabG_0.MouseLeave, TABG_14.MouseLeave, TabG_3.MouseLeave, TabG_8.MouseLeave, TabG_6.MouseLeave, TabG_15.MouseLeave, TabG_13.MouseLeave, TabG_12.MouseLeave, TabG_11.MouseLeave, TabG_10.MouseLeave, TabG_9.MouseLeave, TabG_4.MouseLeave, TabG_7.MouseLeave, TabG_5.MouseLeave, TabG_2.MouseLeave, TabG_1.MouseLeave
        DirectCast(sender, Control).Cursor = Cursors.Default
    End Sub

    Private Sub TabG_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabG_0.MouseMove, TABG_14.MouseMove, TabG_3.MouseMove, TabG_8.MouseMove, TabG_6.MouseMove, TabG_15.MouseMove, TabG_13.MouseMove, TabG_12.MouseMove, TabG_11.MouseMove, TabG_10.MouseMove, TabG_9.MouseMove, TabG_4.MouseMove, TabG_7.MouseMove, TabG_5.MouseMove, TabG_2.MouseMove, TabG_1.MouseMove
        DirectCast(sender, Control).Cursor = Cursors.Hand
    End Sub

    Private Sub pnlDesign_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlDesign.MouseDown, lblInside.MouseDown
        ' The panel's context menu is attached only on a right-click while OutsidePanel_0 is
        ' visible. Until then, right-clicking the design area shows no menu.
        If OutsidePanel_0.Visible AndAlso e.Button = MouseButtons.Right Then
            pnlDesign.ContextMenuStrip = mnuPopupPanel
        End If
    End Sub

    Private Sub pnlDesign_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlDesign.MouseMove
        ' While CtrL_Down is set the cursor shows "no" over the design area.
        If CtrL_Down Then
            Me.Cursor = Cursors.No
        Else
            Me.Cursor = Cursors.Default
        End If
        Status_Text_Icon("Right click for Options", Nothing)
    End Sub

    Private Sub lblPanelOut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblPanelOut1.MouseDown, lblPanelOut0.MouseDown
        ' The label's Tag holds the panel index it stands for. The outside picture boxes below use
        ' the same scheme.
        selectedPanelIndex = cmm.ConvertStrToInt(DirectCast(sender, Label).Tag.ToString)
    End Sub

    Private Sub outsidePic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles outsidePic_0.MouseDown, outsidePic_1.MouseDown
        selectedPanelIndex = cmm.ConvertStrToInt(DirectCast(sender, PictureBox).Tag.ToString)
    End Sub

    ''' <summary>
    ''' Builds the option text for a panel's frame or top trim, shows it as a tooltip on sender
    ''' under Title, and returns it. When the relevant counter is zero or below, the text is empty.
    ''' </summary>
    Private Function ShowPanelColorOption(ByVal index As Integer, ByVal sender As Object, Optional Title As String = "", Optional ByVal isTopTrim As Boolean = False) As String
        Dim OptionsDescript As String = cmm.OptionsOnToolTip(1, "Option", "Description")
        OptionsDescript = OptionsDescript & "-----------------------------------------------------"
        Dim ColorDescript As String
        If isTopTrim Then
            'Top Trim
            If cPanel(index).SpecialTopTrim.special Then
                ' For a special top trim, the part number and description come first, each on its
                ' own line, followed by a blank line before the option table.
                ColorDescript = cPanel(index).SpecialTopTrim.sPartnumber & vbCr & cPanel(index).SpecialTopTrim.sPartDescription & vbCr & vbCr
            End If
            ColorDescript = ColorDescript & OptionsDescript & vbCr
            ' A TopTrimON_Counter of zero or less clears the whole text, special part lines
            ' included.
            If cPanel(index).TopTrimON_Counter <= 0 Then
                ColorDescript = ""
            End If
        Else
            'Tile
            ColorDescript = ColorDescript & OptionsDescript & vbCr
            ' Frames use FrameON_Counter in the same way: zero or less gives an empty tooltip.
            If cPanel(index).FrameON_Counter <= 0 Then
                ColorDescript = ""
            End If
        End If

        SetToolTips(sender, ColorDescript, Title, ToolTipIcon.Info)
        Status_Text_Icon("Right click for Options", Nothing)
        Return ColorDescript
    End Function

    Private Sub ToolStripStatusLabel4_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles picStatusBarColor.MouseHover
        SetToolTips(StatusBar, "", "Default Fabric Color", ToolTipIcon.None)
    End Sub

    Private Sub lblTopCap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblToptrim.MouseDown, picTopTrimOption.MouseDown
        ' TopTrimOption is set on any click so the shared option code knows the top trim, not a
        ' tile, was chosen.
        TopTrimOption = True

        ' A left click opens the panel options directly. Any other button attaches the shared
        ' panel menu to both top-trim controls.
        If e.Button = MouseButtons.Left Then
            ShowPanelOption(True)
        Else
            lblToptrim.ContextMenuStrip = mnuPopupPanel
            picTopTrimOption.ContextMenuStrip = mnuPopupPanel
            ' The catalog-view menu item is disabled when panel 0 has no top trim, since there is
            ' no part to look up.
            If cPanel(0).TopTrim = cTDIPanel.TopTrims.None Then
                mnuCatalogView_Panel.Enabled = False
            Else
                mnuCatalogView_Panel.Enabled = True
            End If
        End If
    End Sub

    Private Sub lblTopCap_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblToptrim.MouseLeave, picTopTrimOption.MouseLeave
        ' Clears the status text set by the mouse-move hint below when the pointer leaves either
        ' top-trim control.
        Status_Text_Icon("", Nothing)
    End Sub

    Private Sub lblTopCap_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblToptrim.MouseMove
        Status_Text_Icon("Top Trim - Right click to change top trim type; left click for more options.", Nothing)
    End Sub

End Class
