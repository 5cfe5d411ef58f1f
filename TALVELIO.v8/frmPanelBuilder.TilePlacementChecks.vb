' Validates and positions fascia tiles dragged onto the inside and outside panels of the panel
' builder form. During a drag, TileMouseMove works out from the tile's current bounds which panel
' it is over and asks CheckIf_OK_ToPlaceTile whether it may go there. It marks the tile placeable
' or not, then moves it after the mouse while keeping it inside pnlGroup and above the status bar.
' CheckIf_OK_ToPlaceTile chains the level rules in CheckTilePlacement, the glazed-window rules in
' CheckPlaceOpenGlazedTile and a tile-over-tile test, stopping at the first failure and resetting
' the tile through PlaceResultFalse. SnapTileIntoPlace later moves an accepted tile to the exact
' top of its level and records its placed state, and every method shares the cTile array,
' cPanel(0), the panel geometry fields and status bar items 1 and 2.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports Microsoft.VisualBasic
Imports DragButtonLib.v8.PBDragButton
Imports C1.Win.Command

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every check passes, in a fixed order: both panels visible, a legal
    ''' level for the tile height, the glazed-window rules, then no overlap with another tile. The
    ''' first failing check resets the tile through PlaceResultFalse and returns at once, so later
    ''' checks never run and any red message that check posted stays on the status bar.
    ''' </summary>
    Private Function CheckIf_OK_ToPlaceTile(ByVal Index As Integer, ByVal Location As TDIPAD.PanelLocations) As Boolean

        Dim TilePlaceTop As Integer

        ' Both panels must be showing; if either is hidden, placement fails even when the tile is
        ' over the visible one.
        If Outsidepanel(0).Visible = False Or Insidepanel(0).Visible = False Then
            PlaceResultFalse(Index)
            Return False
        End If
        ' The top is read once and handed to CheckTilePlacement, which accepts it only within 3
        ' pixels of the top of an allowed level.
        TilePlaceTop = cTile(Index).Top

        'Check for valid Tile Placement
        If CheckTilePlacement(TilePlaceTop, Index) = False Then
            PlaceResultFalse(Index)
            Return False
        End If

        'check for transparency tiles to be placed on the outside of openings.
        If CheckPlaceOpenGlazedTile(Index) = True Then
            ' Unlike CheckTilePlacement, this check and the overlap check below return True when
            ' the placement is forbidden, so a True result is the failure path here.
            PlaceResultFalse(Index)
            Return False
        End If

        'check for tile over tile
        If CheckIfTileOverTile(Index) = True Then
            PlaceResultFalse(Index)
            Return False
        End If

        ' The side is recorded only after all checks have passed, so a rejected tile never keeps
        ' the side it was tested against. The status text is written only when it differs, so
        ' repeated moves over the same side leave it untouched.
        cTile(Index).PanelLocation = Location
        If cTile(Index).PanelLocation = TDIPAD.PanelLocations.PanelInside Then
            If StatusBar.Items.Item(1).Text <> "Inside" Then StatusBar.Items.Item(1).Text = "Inside"
        ElseIf cTile(Index).PanelLocation = TDIPAD.PanelLocations.PanelOutside Then
            If StatusBar.Items.Item(1).Text <> "Outside" Then StatusBar.Items.Item(1).Text = "Outside"
        End If
        ' The level found from the current top is the number SnapTileIntoPlace later uses to pick
        ' the snapped Top.
        cTile(Index).Level = CheckTileLevel(cTile(Index).Top)

        With StatusBar
            ' Flush and Convertible types show the raw level, while every other type shows one
            ' less; a tile at level 3 reads "Level: 3" on a Flush Panel Wall but "Level: 2" on an
            ' Elevated one.
            If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall _
            Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall _
            Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset _
            Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                .Items.Item(2).Text = "Level: " & CInt(cTile(Index).Level)
            Else
                .Items.Item(2).Text = "Level: " & cTile(Index).Level - 1
            End If
            ' The flag means the green icon is only set on the first success after it was cleared,
            ' not on every mouse move. Clearing IconRed keeps the two flags from both being True.
            If IconGreen = False Then
                Status_Text_Icon("", My.Resources.Button_Green)
                IconGreen = True
                IconRed = False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Returns the index of the first placed tile, other than Index itself, whose vertical span
    ''' overlaps this tile's span, or 100 when there is none. Only top and bottom are compared,
    ''' never left or right, and only the first twelve tiles are examined.
    ''' </summary>
    Private Function FindTile_OppositeSide_Index(ByVal Index As Integer) As Integer
        Dim X As Integer
        Dim Y1 As Integer
        Dim Y2 As Integer
        Dim Y3 As Integer
        Dim Y4 As Integer

        For X = 0 To 11
            If X <> Index AndAlso cTile(X).Placed Then

                ' Y1 and Y2 are this tile's top and bottom, and Y3 and Y4 are the other tile's.
                ' The three tests match when the tile overlaps the other's bottom edge by at least
                ' the drift allowance, lies wholly within it, or overlaps its top edge by at least
                ' the allowance. Example: with the other tile spanning 100 to 200 and an allowance
                ' of 10, a tile spanning 150 to 250 matches the first test. A tile spanning 195 to
                ' 295 matches none of them.
                Y1 = cTile(Index).Top
                Y2 = cTile(Index).Top + cTile(Index).Height
                Y3 = cTile(X).Top
                Y4 = cTile(X).Top + cTile(X).Height
                'check if tile is next to each other.
                If Y1 <= Y4 - TILEDRIFTALLOWANCE And Y2 >= Y4 Then
                    Return X
                ElseIf Y1 >= Y3 And Y2 <= Y4 Then
                    Return X
                ElseIf Y2 >= Y3 + TILEDRIFTALLOWANCE And Y2 <= Y4 Then
                    Return X
                End If
            End If
        Next X
        ' 100 is the "no tile" sentinel; CheckPlaceOpenGlazedTile compares against it, and
        ' TileMouseMove uses the same value for "no tile index".
        Return 100
    End Function

    ''' <summary>
    ''' Returns True when a glazed window fascia may not go where it is, and False otherwise. Only
    ''' the four window types in the Case are tested, and every other tile type returns False. The
    ''' overlapping tile is looked up before the type is known, so the scan runs for every tile.
    ''' </summary>
    Private Function CheckPlaceOpenGlazedTile(ByVal Index As Integer) As Boolean

        Dim OpositeTileIndex As Integer

        OpositeTileIndex = FindTile_OppositeSide_Index(Index)

        Select Case cTile(Index).Type
            ' A right edge more than 3 pixels past the outside panel's right edge is treated as
            ' lying on the inside frame. panelLeft is added to bring the panel's right edge into
            ' form coordinates.
            Case TDIPAD.TileTypes.WindowDoubleD_UNEWDR, TDIPAD.TileTypes.WindowDoubleL_UNELWD, _
                TDIPAD.TileTypes.WindowSingleD_UNEWSR, TDIPAD.TileTypes.WindowSingleL_UNELWS
                'check if the tile is inside the outside panel
                If cTile(Index).Left + cTile(Index).Width > ((Outsidepanel(0).Left + Outsidepanel(0).Width) + panelLeft + 3) Then
                    Status_Text_Icon("Glazed Fascia cannot be placed on inside frame.", My.Resources.Button_Red)
                    Return True
                End If

                'Check for non-glazed tile already placed on the opposite side
                If OpositeTileIndex <> 100 Then
                    ' An overlapping tile must be single- or double-glazed back type; anything
                    ' else rejects the window. With no overlapping placed tile (index 100), the
                    ' window passes this rule.
                    If Not cTile(OpositeTileIndex).Type = TDIPAD.TileTypes.SingleGlazed_BK And _
                    Not cTile(OpositeTileIndex).Type = TDIPAD.TileTypes.DoubleGlazed_BK Then
                        Status_Text_Icon("Glazed Fascia cannot placed on the side of another Fascia.", My.Resources.Button_Red)
                        Return True
                    End If
                End If

        End Select

        Return False
    End Function

    ''' <summary>
    ''' Returns True when the tile top lands within 3 pixels of a level that its height allows on
    ''' the current panel type. Most failures post a red message naming the allowed levels. Only the
    ''' six wall and glass-inset panel types accept tiles at all.
    ''' </summary>
    Private Function CheckTilePlacement(ByVal tileTop As Integer, ByVal I As Integer) As Boolean

        Dim DescriptionStr As String
        Dim PanelBottom As Integer

        DescriptionStr = ""
        PanelBottom = panelTop + OutsidePanel_raceway.Bottom

        ' The Convertible frame rule runs before the height rules, so a tile type that is not
        ' slot-mounted is rejected there whatever its height.
        If IsConvertiblePanelFrame() And Not IsConvertibleSlotMountedFascia(cTile(I).Type) Then
            Status_Text_Icon("Convertible frames can only accept Fabric, Metal, Whiteboard, or Accessory slot-mounted Fascias.", My.Resources.Button_Red)
            Return False
        End If

        If cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall _
        Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall _
        Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall _
        Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset _
        Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset _
        Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Then


            ' Each height case tests the same ±3 window; if Tile_Level3 were 200, tops from 197 to
            ' 203 would pass for a 7-inch fascia and 196 would fail.
            Select Case cTile(I).TileHeight

                ' This case returns without looking at tileTop, so a 27-inch tile passes at any
                ' vertical position.
                Case TDIPAD.TileHeights.TH_27
                    'no restrictions
                    Return True
                Case TDIPAD.TileHeights.TH_6
                    'Check for base feed fascia
                    Select Case cTile(I).Type
                        Case TDIPAD.TileTypes.FabricBaseFeed_UAELFB, TDIPAD.TileTypes.FabricBaseFeed_UNELFB, _
                            TDIPAD.TileTypes.FabricBaseFeed_UAELFB, TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.TileTypes.FabricBaseFeed_UAELFB, TDIPAD.TileTypes.MetalBaseFeed_UAELMB
                            ' Base-feed fascias are judged by their own rule, which is handed the
                            ' tile's Top directly rather than the tileTop argument;
                            ' CheckIf_OK_ToPlaceTile passes the same value for both.
                            Return CheckBaseFeedFascia(cTile(I).Top, I)
                        ' Other 6-inch fascias may sit at level 1 or level 4 on Flush and
                        ' Convertible types, but only at level 4 on Elevated types.
                        Case Else
                            'Check for the proper level.
                            If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall _
                            Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall _
                            Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset _
                            Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                                If tileTop >= Tile_Level1 - 3 And tileTop <= Tile_Level1 + 3 Then
                                    Return True
                                ElseIf tileTop >= Tile_Level4 - 3 And tileTop <= Tile_Level4 + 3 Then
                                    Return True
                                Else
                                    DescriptionStr = "The 6-inch Fascia can be placed at level 4 and the base level of the Convertible and Flush Panel Walls."
                                    Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                                    Return False
                                End If
                            ElseIf cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall _
                            Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Then
                                If tileTop >= Tile_Level4 - 3 And tileTop <= Tile_Level4 + 3 Then
                                    Return True
                                Else
                                    DescriptionStr = "The 6-inch Fascia can only be placed at level 4 of the Elevated Panel Wall."
                                    Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                                    Return False
                                End If
                            End If
                    End Select

                Case TDIPAD.TileHeights.TH_7
                    If tileTop >= Tile_Level3 - 3 And tileTop <= Tile_Level3 + 3 Then
                        Return True
                    Else
                        DescriptionStr = "The 7-inch Fascia can only be placed at level 3."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                Case TDIPAD.TileHeights.TH_9
                    If tileTop >= Tile_Level5 - 3 And tileTop <= Tile_Level5 + 3 Then
                        Return True
                    Else
                        DescriptionStr = "The 9-inch Fascia can only be placed at level 5."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                Case TDIPAD.TileHeights.TH_13
                    If tileTop >= Tile_Level4 - 3 And tileTop <= Tile_Level4 + 3 Then
                        Return True
                    Else
                        DescriptionStr = "The 13-inch Fascia can only be placed at level 4."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                Case TDIPAD.TileHeights.TH_15
                    If tileTop >= Tile_Level5 - 3 And tileTop <= Tile_Level5 + 3 Then
                        Return True
                    ElseIf tileTop >= Tile_Level6 - 3 And tileTop <= Tile_Level6 + 3 Then
                        Return True
                    Else
                        DescriptionStr = "The 15-inch Fascia can only be placed at level 5 or 6."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                ' A 21-inch tile is always rejected, and no message is posted, so the status bar
                ' keeps whatever text it already had.
                Case TDIPAD.TileHeights.TH_21
                    Return False
                Case TDIPAD.TileHeights.TH_22

                    ' A 22-inch tile is accepted at level 2 or level 5.
                    If cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Then
                        If tileTop >= Tile_Level2 - 3 And tileTop <= Tile_Level2 + 3 Then
                            Return True
                        ElseIf tileTop >= Tile_Level5 - 3 And tileTop <= Tile_Level5 + 3 Then
                            Return True
                        Else
                            DescriptionStr = "The 22-inch Fascia can only be placed at level 2 or 5."
                            Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                            Return False
                        End If
                    Else
                        DescriptionStr = "The 22-inch Fascia cannot be placed on Panel with Beam."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If

                ' A 28-inch tile is accepted only on Flush and Convertible types, and only at the
                ' level 2 top. Both failure branches post the same message.
                Case TDIPAD.TileHeights.TH_28
                    If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                        If (tileTop >= Tile_Level2 - 3 And tileTop <= Tile_Level2 + 3) Then
                            Return True
                        Else
                            DescriptionStr = "The 28-inch Fascia can only be placed on the base of the Flush and Convertible Panel Walls."
                            Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                            Return False
                        End If
                    Else
                        DescriptionStr = "The 28-inch Fascia can only be placed on the base of the Flush and Convertible Panel Walls."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                ' Three heights share one rule: they must sit at the level 6 top.
                Case TDIPAD.TileHeights.TH_24, TDIPAD.TileHeights.TH_30, TDIPAD.TileHeights.TH_37
                    If tileTop >= Tile_Level6 - 3 And tileTop <= Tile_Level6 + 3 Then
                        Return True
                    Else
                        DescriptionStr = "This Fascia can only be placed at level 6."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                Case TDIPAD.TileHeights.TH_35
                    ' A 35-inch tile needs an Elevated type, a 42-inch panel height and the level
                    ' 4 top. The same message is posted whichever of these fails.
                    If (cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset) _
                    And cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42 Then
                        If (tileTop >= Tile_Level4 - 3 And tileTop <= Tile_Level4 + 3) Then
                            Return True
                        Else
                            DescriptionStr = "The 35-inch Fascia can only be placed on a 42-inch high Elevated Panel Wall."
                            Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                            Return False
                        End If
                    Else
                        DescriptionStr = "The 35-inch Fascia can only be placed on a 42-inch high Elevated Panel Wall."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
                Case TDIPAD.TileHeights.TH_41
                    ' A 41-inch tile is the Flush and Convertible counterpart of the 35-inch rule:
                    ' 42-inch panel height and the level 4 top.
                    If (cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset _
                    Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset) _
                    And cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42 Then
                        If tileTop >= Tile_Level4 - 3 And tileTop <= Tile_Level4 + 3 Then
                            Return True
                        Else
                            DescriptionStr = "The 41-inch Fascia can only be placed on a 42-inch high Flush or Convertible Panel Wall."
                            Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                            Return False
                        End If
                    Else
                        DescriptionStr = "The 41-inch Fascia can only be placed on a 42-inch high Flush or Convertible Panel Wall."
                        Status_Text_Icon(DescriptionStr, My.Resources.Button_Red)
                        Return False
                    End If
            End Select

        Else
            ' Panel types outside the six listed are rejected with no message. A tile height
            ' matched by no Case also leaves the Select and reaches End Function, which returns
            ' the Boolean default of False.
            Return False
        End If

    End Function

    ''' <summary>
    ''' Clears the tile's side to Panel2sides and its level to 0, so a rejected tile carries no
    ''' stale side or level into SnapTileIntoPlace. It also blanks the side and level texts on the
    ''' status bar.
    ''' </summary>
    Private Sub PlaceResultFalse(ByVal Index As Integer)
        cTile(Index).PanelLocation = TDIPAD.PanelLocations.Panel2sides
        cTile(Index).Level = 0
        StatusBar.Items.Item(1).Text = ""
        StatusBar.Items.Item(2).Text = ""
    End Sub

    ''' <summary>
    ''' Runs only while Dragging. Placeability is judged from the tile's bounds before this call
    ''' moves it, so the verdict reflects the position left by the previous move. The tile is then
    ''' moved toward the mouse, pinned to the edges of pnlGroup and kept above the StatusBar.
    ''' </summary>
    Private Sub TileMouseMove(ByVal Index As Integer)
        ' sep selects the first element of the Outsidepanel and Insidepanel arrays.
        Const sep As Byte = 0

        Dim TileRight As Integer
        Dim TileBottom As Integer
        Dim PanelOutsideRight As Integer
        Dim PanelOutsideBottom As Integer
        Dim PanelInsideRight As Integer
        Dim PanelInsideBottom As Integer

        If Not Dragging Then Exit Sub

        'skip if the index tile is the selected tile..
        If Index = 100 Then
            Exit Sub
        End If
        Dim MouseLoc As New Point

        ' The mouse position is converted to form client coordinates, then shifted by the stored
        ' mouseX and mouseY plus 2 pixels each. The result is the candidate top-left corner for
        ' the tile.
        MouseLoc = PointToClient(Control.MousePosition)

        MouseLoc.Offset(mouseX + 2, mouseY + 2)


        TileRight = cTile(Index).Left + cTile(Index).Width
        TileBottom = cTile(Index).Top + cTile(Index).Height

        ' Panel right edges are brought into form coordinates by adding panelLeft. The lowest
        ' allowed bottom is the raceway's bottom plus panelTop plus 6, and the inside panel reuses
        ' the outside panel's limit.
        PanelOutsideRight = Outsidepanel(sep).Left + Outsidepanel(sep).Width + panelLeft
        PanelOutsideBottom = OutsidePanel_raceway.Top + OutsidePanel_raceway.Height + panelTop + 6

        PanelInsideRight = Insidepanel(sep).Left + Insidepanel(sep).Width + panelLeft
        PanelInsideBottom = PanelOutsideBottom

        'try to place the tile on the outside panel.
        If TileRight < PanelOutsideRight + 3 And TileBottom <= PanelOutsideBottom + 3 _
        And cTile(Index).Left > (Outsidepanel(sep).Left - 3) + panelLeft _
        And cTile(Index).Top > Outsidepanel(sep).Top + panelTop And Outsidepanel(sep).Visible Then
            ' A tile counts as over the outside panel when it lies between that panel's left and
            ' right edges (3 pixels of slack on each), its bottom is no lower than the limit plus
            ' 3, its top is below the panel top and the panel is visible. The outside panel is
            ' tried first, so it wins when both regions match.
            If CheckIf_OK_ToPlaceTile(Index, TDIPAD.PanelLocations.PanelOutside) Then
                cTile(Index).Placeable = PlacementConstants.pbCanPlace
            Else
                CanNotPlace(Index)
            End If
            'try to place the tile on the inside panel
        ElseIf TileRight < PanelInsideRight + 3 And TileBottom <= PanelInsideBottom + 3 _
        And cTile(Index).Left > (Insidepanel(sep).Left - 3) + panelLeft _
        And cTile(Index).Top > Insidepanel(sep).Top + panelTop And Insidepanel(sep).Visible Then
            ' The inside panel gets the same bounds test; a tile over neither panel is marked as
            ' not placeable.
            If CheckIf_OK_ToPlaceTile(Index, TDIPAD.PanelLocations.PanelInside) Then
                cTile(Index).Placeable = PlacementConstants.pbCanPlace
            Else
                CanNotPlace(Index)
            End If
        Else
            CanNotPlace(Index)
        End If

        ' Each limit is tested on both the mouse target and the tile's current position, and any
        ' breach pins that axis to the edge. Example: with pnlGroup.Left 10, Width 500 and a tile
        ' 80 wide, x is held between 10 and 430. The lowest allowed top is StatusBar.Top minus the
        ' tile height.
        If MouseLoc.X < pnlGroup.Left Or cTile(Index).Left < pnlGroup.Left Then
            If MouseLoc.Y < pnlGroup.Top Or cTile(Index).Top < pnlGroup.Top Then
                cTile(Index).TileMove(pnlGroup.Left, pnlGroup.Top)
            ElseIf MouseLoc.Y > StatusBar.Top - cTile(Index).Height Or cTile(Index).Top > StatusBar.Top - cTile(Index).Height Then
                cTile(Index).TileMove(pnlGroup.Left, StatusBar.Top - cTile(Index).Height)
            Else
                cTile(Index).TileMove(pnlGroup.Left, MouseLoc.Y)
            End If
        Else
            If MouseLoc.Y < pnlGroup.Top Or cTile(Index).Top < pnlGroup.Top Then
                If MouseLoc.X < pnlGroup.Left Or cTile(Index).Left < pnlGroup.Left Then
                    cTile(Index).TileMove(pnlGroup.Left, pnlGroup.Top)
                ElseIf MouseLoc.X > pnlGroup.Width + pnlGroup.Left - cTile(Index).Width Or cTile(Index).Left > pnlGroup.Width + pnlGroup.Left - cTile(Index).Width Then
                    cTile(Index).TileMove(pnlGroup.Width + pnlGroup.Left - cTile(Index).Width, pnlGroup.Top)
                Else
                    cTile(Index).TileMove(MouseLoc.X, pnlGroup.Top)
                End If
            Else
                If MouseLoc.Y > StatusBar.Top - cTile(Index).Height Or cTile(Index).Top > StatusBar.Top - cTile(Index).Height Then
                    If MouseLoc.X > pnlGroup.Width + pnlGroup.Left - cTile(Index).Width Or cTile(Index).Left > pnlGroup.Width + pnlGroup.Left - cTile(Index).Width Then
                        cTile(Index).TileMove(pnlGroup.Width + pnlGroup.Left - cTile(Index).Width, StatusBar.Top - cTile(Index).Height)
                    Else
                        cTile(Index).TileMove(MouseLoc.X, StatusBar.Top - cTile(Index).Height)
                    End If
                Else
                    If MouseLoc.X > pnlGroup.Width + pnlGroup.Left - cTile(Index).Width Or cTile(Index).Left > pnlGroup.Width + pnlGroup.Left - cTile(Index).Width Then
                        cTile(Index).TileMove(pnlGroup.Width + pnlGroup.Left - cTile(Index).Width, MouseLoc.Y)
                    Else
                        ' Reached only when neither axis hits a limit, so the tile goes exactly to
                        ' the shifted mouse point.
                        cTile(Index).Location = MouseLoc
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the tile to its panel's left edge and to the top of its recorded level, then records
    ''' it as placed. A level outside 0 to 6, or a side that is neither inside nor outside, leaves
    ''' Left and Top as they were but still marks the tile placed.
    ''' </summary>
    Public Sub SnapTileIntoPlace(ByVal Index As Integer, ByVal TileLocation As TDIPAD.PanelLocations)
        With cTile(Index)

            If TileLocation = TDIPAD.PanelLocations.PanelInside Then
                Select Case .Level
                    Case 0
                        .Left = insidePanelLeft
                        .Top = Tile_Level0
                    Case 1
                        .Left = insidePanelLeft
                        .Top = Tile_Level1
                    Case 2
                        .Left = insidePanelLeft
                        .Top = Tile_Level2
                    Case 3
                        .Left = insidePanelLeft
                        .Top = Tile_Level3
                    Case 4
                        .Left = insidePanelLeft
                        .Top = Tile_Level4
                    Case 5
                        .Left = insidePanelLeft
                        .Top = Tile_Level5
                    Case 6
                        .Left = insidePanelLeft
                        .Top = Tile_Level6
                End Select
            ElseIf TileLocation = TDIPAD.PanelLocations.PanelOutside Then
                Select Case .Level
                    Case 0
                        .Left = outsidePanelLeft
                        .Top = Tile_Level0
                    Case 1
                        .Left = outsidePanelLeft
                        .Top = Tile_Level1
                    Case 2
                        .Left = outsidePanelLeft
                        .Top = Tile_Level2
                    Case 3
                        .Left = outsidePanelLeft
                        .Top = Tile_Level3
                    Case 4
                        .Left = outsidePanelLeft
                        .Top = Tile_Level4
                    Case 5
                        .Left = outsidePanelLeft
                        .Top = Tile_Level5
                    Case 6
                        .Left = outsidePanelLeft
                        .Top = Tile_Level6
                End Select
            End If
            ' Setting Placed makes this tile visible to FindTile_OppositeSide_Index, so later
            ' glazed-window checks take it into account.
            .Placeable = PlacementConstants.pbNoPlacement
            .Placed = True
            .Place_Type = .Type
            ' The Placed* fields keep a copy of the snapped position, level and side alongside the
            ' live ones.
            .PlacedLeft = .Left
            .PlacedTop = .Top
            .PlacedLevel = .Level
            .PlacedLocation = .PanelLocation
            ' The part number is looked up from the tile height converted to text, with "xx" as
            ' the third argument.
            .PartNumber = FindPartNumber_Tile(Index, ConvertTileHeight_TH_STR(.TileHeight), "xx")
            .VeritcalPosition = .Level
            ' The vertical position kept is the level minus 2 on Elevated types and minus 1 on all
            ' others; level 4 gives 2 on an Elevated Panel Wall and 3 on a Flush one.
            If cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall _
            Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Then
                .VeritcalPosition = .Level - 2
            Else
                .VeritcalPosition = .Level - 1
            End If
            ' The CAD colour is derived from the tile's button colour every time it is placed.
            .ACADColor = cColor.FindACAD_Color(.ButtonColor)
            .Visible = True
            .BringToFront()

        End With
        ' These run after the With block, so they see the part number, level and placed state just
        ' set.
        AssignTilePartnumber(Index)
        AssignTileImage(Index)
        ' The side and level texts were only for the drag and are cleared once the tile is placed.
        With StatusBar
            .Items.Item(1).Text = ""
            .Items.Item(2).Text = ""
        End With

    End Sub

End Class
