' Lets the user insert copies of a captured tile onto the inside or outside face of a panel, and
' apply or clear "special" settings on tiles, panels and top trim from context menus. Pressing
' Ctrl while a tile is captured sets CtrL_Down. Mouse moves over a panel then turn the mouse point
' into a tile rectangle in form-wide coordinates, check it against the panel bounds and
' BadInsertionPoint, and show the result as the cursor. A left click calls InsertTile, which
' copies the captured tile into a free slot at the level worked out during the move. The special
' handlers run the cSelriliaSpecials dialog, copy its results back and recompute the part number.
Imports System.IO
Imports JalmeVo.v8

Partial Public Class frmPanelBuilder

    Inherits Form
#Region "   Variable Declarations"

#End Region

#Region "   Routine Name: InsidePanelMouseMove"
    ''' <summary>
    ''' Sets the cursor on inside panel index to show whether the captured tile can be dropped at
    ''' panel-local point (ex, ey); the insertion check runs only while Ctrl is held, otherwise the
    ''' form cursor becomes an arrow.
    ''' </summary>
    Private Sub InsidePanelMouseMove(index As Integer, ex As Integer, ey As Integer)

        Dim Tile_Left, Tile_Right, Panel_Top, Panel_Bottom, Tile_Bottom, Tile_Top As Integer

        Try

            ' Resets the cursor on every move so earlier accept or reject feedback does not remain
            ' once capture or Ctrl mode ends.
            Insidepanel(index).Cursor = Cursors.Default

            ' With no captured tile there is nothing to insert, so only the options hint is shown.
            If Not mDeclare.Captured Then

                Status_Text_Icon("Right click for options.", Nothing)

                Exit Sub

            End If

            Status_Text_Icon("Inserting element...", Nothing)

            Insidepanel(index).Focus()

            ' Adds the panel's own offset and panelLeft/panelTop to the mouse point so the tile
            ' rectangle uses the same coordinates as placed tiles' Left/Top in BadInsertionPoint;
            ' e.g. ex=10, panel Left=5, panelLeft=100 gives Tile_Left=115.
            Tile_Left = ex + Insidepanel(index).Left + panelLeft

            Tile_Right = Tile_Left + cTile(Captured_Index).Width

            Tile_Top = ey + Insidepanel(index).Top + panelTop

            Tile_Bottom = Tile_Top + cTile(Captured_Index).Height

            Panel_Top = Insidepanel(index).Top + panelTop

            ' Worked example: panel Top=20, Height=200, panelTop=30 gives Panel_Top=50, Bottom=220
            ' and Panel_Bottom=50+220+18=288.
            Panel_Bottom = (Panel_Top + Insidepanel(index).Bottom) + 18

            Dim PanelToRight = Insidepanel(index).Left + panelLeft + Insidepanel(index).Width

            If CtrL_Down = True Then

                ' The insert level comes from the tile's top edge in form coordinates and is saved
                ' in Insert_Level, which InsertTile later writes to the new tile.
                Insert_Level = CheckTileLevel(Tile_Top)

                Status_Text_Icon(CStr(Insert_Level), Nothing)

                ' The inside face, like the outside face, requires the tile bottom to be strictly
                ' less than Panel_Bottom.
                If Tile_Top > Panel_Top And Tile_Bottom < Panel_Bottom Then

                    ' Status bar item 2 holds the level and item 1 the face; frmBuilder_KeyUp
                    ' clears both.
                    StatusBar.Items(2).Text = CStr(Insert_Level)

                    StatusBar.Items(1).Text = "Inside"

                    'if not a single or double doored tile, then perform collision detection
                    If cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR Or
                       cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD Or
                       cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR Or
                       cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then

                        ' The four window tile types are rejected on the inside face before any
                        ' collision check runs.
                        Insidepanel(index).Cursor = InsertStatus(False)

                    ElseIf BadInsertionPoint(Tile_Left, Tile_Top, Tile_Bottom) Then

                        Insidepanel(index).Cursor = InsertStatus(False)

                    Else
                        Insidepanel(index).Cursor = InsertStatus(True)

                    End If
                Else
                    ' When the tile rectangle is not strictly inside the panel's vertical bounds,
                    ' the reject cursor is set on the form, not on the panel.
                    Cursor = InsertStatus(False)
                End If

            Else
                Cursor = Cursors.Arrow
            End If

        Catch ex1 As Exception

            ' Any exception during the move is shown in a message box and not rethrown, so the
            ' event handler does not fail.
            MsgBox(ex1.ToString)

        End Try

    End Sub
#End Region

#Region "   Event Name: InsidePanel_MouseMove"
    ''' <summary>
    ''' Handles both inside panels; each panel's Tag holds its index as text, which is converted and
    ''' passed with the mouse point.
    ''' </summary>
    Private Sub InsidePanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InsidePanel_1.MouseMove, InsidePanel_0.MouseMove

        Dim index As Integer

        index = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

        Call InsidePanelMouseMove(index, e.X, e.Y)

    End Sub
#End Region

#Region "   Event Name: InsidePanel_MouseDown"
    Private Sub InsidePanel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
        InsidePanel_raceway.MouseDown, InsidePanel_1.MouseDown, lblOutside.MouseDown, InsidePanel_0.MouseDown

        ' Records the clicked panel's index for later menu actions such as mnuCSpecial_Click, on
        ' every button and not only on left clicks.
        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' InsertTile does nothing unless Captured, CtrL_Down and Ctrl_Insert are all True, so
            ' a left click without Ctrl only selects the panel.
            InsertTile(TDIPAD.PanelLocations.PanelInside)

        End If

    End Sub
#End Region

#Region "   Event Name: Panel_MouseLeave"
    Private Sub Panel_MouseLeave(sender As Object, e As System.EventArgs) Handles pnlDesign.MouseLeave, outsidePic_0.MouseLeave, OutsidePanel_1.MouseLeave, outsidePic_1.MouseLeave, lblPanelOut1.MouseLeave, OutsidePanel_raceway.MouseLeave, InsidePanel_raceway.MouseLeave, InsidePanel_1.MouseLeave, InsidePanel_0.MouseLeave, OutsidePanel_0.MouseLeave, lblPanelOut0.MouseLeave

        ' Leaving any design surface clears the status text and that control's tooltip.
        Status_Text_Icon("", Nothing)

        SetToolTips(sender, "", "", ToolTipIcon.None)

    End Sub
#End Region

#Region "   Event Name: OutPanel_MouseDown"
    Private Sub OutPanel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
        OutsidePanel_1.MouseDown, OutsidePanel_raceway.MouseDown, OutsidePanel_0.MouseDown

        ' Same as the inside handler, but the inserted tile is tagged as being on the outside
        ' face.
        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            InsertTile(TDIPAD.PanelLocations.PanelOutside)

        End If

    End Sub
#End Region

#Region "   Event Name: lblPanelOut_MouseHover"
    Private Sub lblPanelOut_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPanelOut0.MouseHover
        Dim panelIndex As Integer
        panelIndex = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

        ' The caption comes from the type of cPanel(0) whatever the hovered label's Tag holds.
        SetToolTips(sender, setBasePanelTypeCaption(cPanel(0).Type), "", ToolTipIcon.None)
    End Sub
#End Region

#Region "   Routine Name: OutsidePanelMouseMove"
    ''' <summary>
    ''' Outside-face counterpart of InsidePanelMouseMove. It has no exception handler, does not
    ''' reject window types itself (BadInsertionPoint does), and does not show the inserting status
    ''' text.
    ''' </summary>
    Private Sub OutsidePanelMouseMove(index As Integer, ex As Integer, ey As Integer)
        Dim Tile_Left, Tile_Right, Panel_Top, Panel_Bottom, Tile_Bottom, Tile_Top As Integer

        Outsidepanel(index).Cursor = Cursors.Default

        If Not mDeclare.Captured Then

            Status_Text_Icon("Right click for options.", Nothing)

            Exit Sub

        End If

        Outsidepanel(index).Focus()

        Tile_Left = ex + Outsidepanel(index).Left + panelLeft

        Tile_Right = Tile_Left + cTile(Captured_Index).Width

        Tile_Top = ey + Outsidepanel(index).Top + panelTop

        Tile_Bottom = Tile_Top + cTile(Captured_Index).Height

        Panel_Top = Outsidepanel(index).Top + panelTop

        Panel_Bottom = (Panel_Top + Outsidepanel(index).Bottom) + 18

        Dim PanelToRight = Outsidepanel(index).Left + panelLeft + Outsidepanel(index).Width

        If CtrL_Down = True Then

            Insert_Level = CheckTileLevel(Tile_Top)

            ' Uses the same strict bounds test as the inside face, with Panel_Bottom built by the
            ' same +18 formula.
            If Tile_Top > Panel_Top And Tile_Bottom < Panel_Bottom Then

                StatusBar.Items(2).Text = CStr(Insert_Level)

                StatusBar.Items(1).Text = "Outside"

                If BadInsertionPoint(Tile_Left, Tile_Top, Tile_Bottom) Then

                    Outsidepanel(index).Cursor = InsertStatus(False)

                Else

                    Outsidepanel(index).Cursor = InsertStatus(True)

                End If

            Else

                Cursor = InsertStatus(False)

            End If

        Else

            Cursor = Cursors.Arrow

        End If

    End Sub
#End Region

#Region "   Event Name: outsidePic_MouseMove"
    Private Sub outsidePic_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles outsidePic_0.MouseMove, outsidePic_1.MouseMove

        ' A plain move over the picture also changes selectedPanelIndex, which later menu handlers
        ' read.
        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)

        ' Complete decides whether the hint offers changing the options or says they are
        ' incomplete.
        If cPanel(selectedPanelIndex).Complete Then

            Status_Text_Icon("Right click for changing options.", Nothing)

        Else
            Status_Text_Icon("Option incomplete.Right click for Options.", Nothing)

        End If
    End Sub
#End Region

#Region "   Event Name: outsidePic_MouseHover"
    Private Sub outsidePic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles outsidePic_0.MouseHover, outsidePic_1.MouseHover
        Dim selectedOption As String

        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)
        'if no color codes are associated with this part, then ignore.
        If cPanel(selectedPanelIndex).FrameON_Counter > 0 Then

            selectedOption = cPanel(selectedPanelIndex).PartNumber
            ' Shows the color options keyed by the panel's part number, and only when the panel
            ' has at least one FrameON entry.
            ShowPanelColorOption(selectedPanelIndex, sender, selectedOption, False)

        End If
    End Sub
#End Region

#Region "   Event Name: OutsidePanel_MouseMove"

    ''' <summary>
    ''' Only OutsidePanel_0 is wired here; the other outside surfaces do not route moves to
    ''' OutsidePanelMouseMove.
    ''' </summary>
    Private Sub OutsidePanel_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles OutsidePanel_0.MouseMove

        Dim index As Integer

        index = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

        Call OutsidePanelMouseMove(index, e.X, e.Y)

    End Sub
#End Region

#Region "   Event Name: OutsidePanel_raceway_MouseMove"

    Private Sub OutsidePanel_raceway_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles OutsidePanel_raceway.MouseMove, lblOutside.MouseMove
        cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

    End Sub
#End Region

#Region "   Event Name: frmBuilder_KeyDown"
    Private Sub frmBuilder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Ctrl turns on insert mode only while a tile is captured, and it also stops dragging. Any
        ' other key clears CtrL_Down, so pressing a second key while Ctrl is held leaves insert
        ' mode.
        If e.KeyCode = Keys.ControlKey And Captured = True Then
            CtrL_Down = True
            Dragging = False
        Else
            CtrL_Down = False
        End If

    End Sub
#End Region

#Region "   Event Name: frmBuilder_KeyUp"
    Private Sub frmBuilder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' Releasing any key ends Ctrl insert mode and clears the level and face shown in the
        ' status bar.
        CtrL_Down = False

        StatusBar.Items(2).Text = ""

        StatusBar.Items(1).Text = ""

    End Sub
#End Region

#Region "   Function Name: BadInsertionPoint"
    'This function returns TRUE if one of the following is true:
    'If TILE  1. Is directly in the path of a placed tile either above or below it.
    '         2. Has no tile underneath it or to it's left side or right side as the 
    '            case may be. (i.e. Floats above the floor or other surfaces)
    'ELSE     3. Causes a tile to float above the floor level or other surfaces.

    Private Function BadInsertionPoint(X1 As Integer, Y1 As Integer, Y2 As Integer) As Boolean

        Dim top, bottom, left, right As Integer

        ' Scans tile slots 0 to 11 and tests only tiles already placed.
        For index As Integer = 0 To 11

            If cTile(index).Placed = True Then

                top = cTile(index).Top

                bottom = top + cTile(index).Height

                left = cTile(index).Left

                right = cTile(index).Left + cTile(index).Width

                ' Collision means X1 lies from 20 left of the tile to its right edge, and the new
                ' tile starts at or above its top but reaches more than 20 below it. E.g.
                ' left=100, width=50, top=200: X1=90, Y1=180, Y2=230 collides; with Y2=215 it does
                ' not.
                If X1 <= right And X1 >= left - 20 And Y1 <= top And Y2 > (top + 20) Then

                    'Trying to insert in spot that will create collision.
                    Return True

                End If

            End If

        Next

        'By this stage we know that we are not inserting in the path of
        'another tile.

        If cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR Or
            cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD Or
            cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR Or
            cTile(Captured_Index).Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then

            ' Window tile types always count as a bad insertion point, even when no collision is
            ' found.
            Return True

        Else

            ' For other types CheckTilePlacement decides, from the top edge and the captured tile,
            ' whether the position is acceptable.
            If CheckTilePlacement(Y1, Captured_Index) = False Then

                Return True

            End If

        End If

        'Can insert at this point. No collision or gaps will be created.
        Return False

    End Function
#End Region

#Region "   Routine Name: InsertTile"
    Private Sub InsertTile(TheLocation As TDIPAD.PanelLocations)

        Dim TheTile As TDIPAD

        If Captured = True And CtrL_Down = True And Ctrl_Insert = True Then

            ' FindAvailableTileIndex returns 100 when no free tile slot exists.
            Dim TileIndex As Short = FindAvailableTileIndex()

            If TileIndex = 100 Then

                MsgBox("Ran out of tiles to insert.", MsgBoxStyle.Critical, _
                       "  Could Not Find Available Tile")

                Exit Sub

            End If

            TheTile = cTile(TileIndex)

            TheTile.Index = TileIndex

            TheTile.Enabled = True

            'Copy parameters from captured tile into current tile parameter file.

            TheTile.Type = cTile(Captured_Index).Type

            TheTile.TileHeight = cTile(Captured_Index).TileHeight

            TheTile.ButtonColor = cTile(Captured_Index).ButtonColor

            ' The level is the one computed during the last Ctrl mouse move, not the captured
            ' tile's level.
            TheTile.Level = Insert_Level

            TheTile.PanelLocation = TheLocation

            ' The new tile also takes the captured tile's picture, counters, options, power
            ' settings and later its Complete flag, so it matches the captured tile except for
            ' index, level and face.
            TheTile.Picture = cTile(Captured_Index).Picture

            TheTile.TileON_Counter = cTile(Captured_Index).TileON_Counter

            TheTile.GTable_Counter = cTile(Captured_Index).GTable_Counter

            TheTile.TileON_Level = cTile(Captured_Index).TileON_Level

            TheTile.TileOptions = cTile(Captured_Index).TileOptions

            TheTile.TileOptionDescriptions = cTile(Captured_Index).TileOptionDescriptions

            TheTile.PowerOutletConfiguration = cTile(Captured_Index).PowerOutletConfiguration

            TheTile.InternationalPowerCutOut = cTile(Captured_Index).InternationalPowerCutOut

            TheTile.PowerCommHrOrientation = cTile(Captured_Index).PowerCommHrOrientation

            ' Positioning receives the slot index and the face; Level and PanelLocation are
            ' already set above.
            SnapTileIntoPlace(TileIndex, TheLocation)

            TheTile.Complete = cTile(Captured_Index).Complete

            TheTile.BringToFront()

            ' The tile is brought to the front and shown only after it has been positioned.
            TheTile.Visible = True

        End If

    End Sub
#End Region

#Region " Event Name: pnlType_MouseMove"

    Private Sub pnlType_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlType.MouseMove

        If CtrL_Down = True Then

            ' While Ctrl is held, custom cursor 5 is shown over the type panel.
            Cursor = cCursors.customCursors(5)

        Else

            Cursor = Cursors.Default

        End If

    End Sub
#End Region

#Region "   Event Name: mnuInsertTile_Click"
    Private Sub mnuInsertTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsertTile.Click

        ' Captures the tile under the context menu, which is what enables Ctrl insertion of
        ' copies.
        CaptureTile(IntcurrentTile)

    End Sub
#End Region

#Region "   Event Name: mnuCSpecial_Click"
    Private Sub mnuCSpecial_Click(sender As Object, e As System.EventArgs) Handles mnuCSpecial.Click
        ' setup what special will be applied for a panel - panel height or top trim
        ' it will prep this for the cSelriliaSpecials class
        If selectedPanelIndex <= 0 Then
            MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.tsi_TopTrim
        Else
            MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.tsi_PanelHeight
        End If
        ' The dialog's starting width comes from makeSpecialWidth.
        mSelriliaSpecials._specialWidth = mSelriliaSpecials.makeSpecialWidth()

        If MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.tsi_PanelHeight Then

            With cPanel(selectedPanelIndex)

                cSelriliaSpecials.ShowSpecialDialog(.Special.special, mSelriliaSpecials._specialWidth, .Special.sListPrice, .Special.sPartDescription, .Special.sSIFNote, .Special.sReportNote, .Special.sPartnumber, CatalogCode)
                ' Cancel leaves the panel special untouched and also skips resetting TopTrimOption
                ' at the end.
                If cSelriliaSpecials.Cancel = True Then Exit Sub
                ' special dialog for panelheight had to have been completed
                .Special.special = cSelriliaSpecials.specialSpecial
                .Special.sWidth = cSelriliaSpecials.specialWidth
                .Special.sListPrice = cSelriliaSpecials.specialListPrice
                .Special.sPartDescription = cSelriliaSpecials.specialPartDescription
                .Special.sSIFNote = cSelriliaSpecials.specialSIFNote
                .Special.sReportNote = cSelriliaSpecials.specialReportNote
                .Special.sPartnumber = cSelriliaSpecials.specialPartnumber
                ' The part number is rebuilt from the panel type, its height string and the
                ' special width returned by the dialog.
                .PartNumber = FindPartNumber_Panel(.Type, ConvertPanelHeight_PH_STR(.pHeight), .Special.sWidth)
                mSelriliaSpecials._specialWidth = .Special.sWidth
            End With

            ' Applies the recomputed part number to the selected panel.
            AssignPanelPartnumber(selectedPanelIndex)

        ElseIf MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.tsi_TopTrim Then

            With cPanel(0).SpecialTopTrim
                cSelriliaSpecials.ShowSpecialDialog(.special, mSelriliaSpecials._specialWidth, .sListPrice, .sPartDescription, .sSIFNote, .sReportNote, .sPartnumber, CatalogCode)
                If cSelriliaSpecials.Cancel = True Then Exit Sub
                .special = cSelriliaSpecials.specialSpecial
                .sWidth = cSelriliaSpecials.specialWidth
                .sListPrice = cSelriliaSpecials.specialListPrice
                .sPartDescription = cSelriliaSpecials.specialPartDescription
                .sSIFNote = cSelriliaSpecials.specialSIFNote
                .sReportNote = cSelriliaSpecials.specialReportNote
                .sPartnumber = cSelriliaSpecials.specialPartnumber
                ' The top trim part number is rebuilt from the trim type and the new special
                ' width, then applied.
                cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, .sWidth)
                mSelriliaSpecials._specialWidth = .sWidth
            End With

            AssignToptrimPartnumber()
        End If
        ' Resets the flag that mnuPopupPanel_Opened reads to enable the special menu items.
        TopTrimOption = False
    End Sub
#End Region

#Region "   Event Name: mnuPopupPanel_Opened"
    Private Sub mnuPopupPanel_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPopupPanel.Opened

        ' Both special items stay disabled unless TopTrimOption is set and cPanel(0) has a top
        ' trim. Remove is enabled only when a top trim special is already applied.
        If TopTrimOption = True Then
            If cPanel(0).TopTrim = cTDIPanel.TopTrims.None Then
                mnuCSpecial.Enabled = False
                mnuCRemoveSpecial.Enabled = False
            Else
                mnuCSpecial.Enabled = True
                If cPanel(0).SpecialTopTrim.special Then
                    mnuCRemoveSpecial.Enabled = True
                Else
                    mnuCRemoveSpecial.Enabled = False
                End If
            End If
        Else
            mnuCSpecial.Enabled = False
            mnuCRemoveSpecial.Enabled = False
        End If
    End Sub
#End Region

#Region "   Event Name: munRemoveSpecials_Click"
    Private Sub munRemoveSpecials_Click(sender As Object, e As System.EventArgs) Handles munRemoveSpecials.Click
        ' Clears the current tile's specials and rebuilds its part number with "xx" as the width,
        ' the same value ClearTopTrimSpecials writes to sWidth.
        ClearTileSpecials(IntcurrentTile)
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), "xx")
        ' The tile is refreshed before the new part number is assigned.
        cTile(IntcurrentTile).Refresh()
        AssignTilePartnumber(IntcurrentTile)
    End Sub
#End Region

#Region "   Event Name: mnuCRemoveSpecial_Click"
    Private Sub mnuCRemoveSpecial_Click(sender As Object, e As System.EventArgs) Handles mnuCRemoveSpecial.Click
        ClearTopTrimSpecials()
        ' The top trim part number is rebuilt with the "xx" width after its special is cleared.
        cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, "xx")
        AssignToptrimPartnumber()
    End Sub
#End Region

#Region "   Event Name: mnuMakeSpecials_Click"
    Private Sub mnuMakeSpecials_Click(sender As Object, e As System.EventArgs) Handles mnuMakeSpecials.Click

        Dim TheTile As TDIPAD
        ' Marks the special as a tile special before the dialog opens, seeding it with the tile's
        ' current values.
        MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.tsi_Tile
        TheTile = cTile(IntcurrentTile)
        mSelriliaSpecials._specialWidth = mSelriliaSpecials.makeSpecialWidth()

        cSelriliaSpecials.ShowSpecialDialog(TheTile.Specials.special, mSelriliaSpecials._specialWidth, TheTile.Specials.sListPrice, TheTile.Specials.sPartDescription, TheTile.Specials.sSIFNote, TheTile.Specials.sReportNote, TheTile.Specials.sPartnumber, CatalogCode)

        ' Cancel leaves the tile's specials, color and part number unchanged.
        If cSelriliaSpecials.Cancel = True Then Exit Sub

        With TheTile
            .Specials.special = cSelriliaSpecials.specialSpecial
            .Specials.sWidth = cSelriliaSpecials.specialWidth
            .Specials.sListPrice = cSelriliaSpecials.specialListPrice
            .Specials.sPartDescription = cSelriliaSpecials.specialPartDescription
            .Specials.sSIFNote = cSelriliaSpecials.specialSIFNote
            .Specials.sReportNote = cSelriliaSpecials.specialReportNote
            .Specials.sPartnumber = cSelriliaSpecials.specialPartnumber
            mSelriliaSpecials._specialWidth = .Specials.sWidth

            ' Tiles carrying a special are drawn with a red foreground.
            .ForeColor = Color.Red
            ' The part number uses the tile height and the special width from the dialog.
            .PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(.TileHeight), .Specials.sWidth)
            AssignTilePartnumber(IntcurrentTile)

        End With

    End Sub
#End Region

#Region "   Routine Name: ClearTopTrimSpecials"
    Private Sub ClearTopTrimSpecials()

        With cPanel(0)
            ' Restores the defaults: width "xx", empty texts, list price "0.00" and no special
            ' flag.
            .SpecialTopTrim.sWidth = "xx"
            .SpecialTopTrim.sPartnumber = ""
            .SpecialTopTrim.sPartDescription = ""
            .SpecialTopTrim.sSIFNote = ""
            .SpecialTopTrim.sReportNote = ""
            .SpecialTopTrim.sListPrice = "0.00"
            .SpecialTopTrim.special = False
        End With

    End Sub
#End Region

#Region "   Function Name: MatchImportType"

    ''' <summary>
    ''' Returns True when the file has a line whose key is TPN and whose non-empty value equals
    ''' typeName; the file is read line by line until a match or the end.
    ''' </summary>
    Private Function MatchImportType(filename As String, typeName As String) As Boolean

        Dim Sreader As New StreamReader(filename)

        While Sreader.Peek <> -1

            Dim p As String = Sreader.ReadLine

            ' InStr gives a 1-based position, so Substring(0, q) keeps the "=" in the key. E.g.
            ' "TPN=ABC": q=4, FirstStr="TPN=", SecondStr="ABC". A line without "=" gives q=0 and
            ' an empty key, so it never matches.
            Dim q As Integer = InStr(p, "=")

            Dim FirstStr, SecondStr As String

            FirstStr = p.Substring(0, q)

            SecondStr = p.Substring(q, p.Length - q)

            If FirstStr = "TPN=" Then

                ' A TPN line with an empty value is skipped.
                If SecondStr = "" Then

                Else

                    If SecondStr = typeName Then
                        ' The reader is closed before returning on a match as well as at the end
                        ' of the file.
                        Sreader.Close()
                        Return True
                    End If

                End If

            End If

        End While

        Sreader.Close()

        Return False


    End Function
#End Region

End Class
