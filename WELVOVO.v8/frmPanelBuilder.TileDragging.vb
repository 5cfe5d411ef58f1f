' Lets the user drag tiles around the panel builder form and drop them onto the outside or inside
' panels. TileMouseDown starts a drag by setting Dragging, storing the negated grab offset in
' mouseX/mouseY and, for glazed types, noting the opposite-side tile in GlazedBackIndex.
' TileMouseMove then keeps the tile inside pnlGroup and above the status bar and marks it GREEN or
' calls CanNotPlace, based on which visible panel region it lies in. TileMouseUp reads Placeable
' to either delete or restore the tile (RED) or snap and finish it (GREEN), creating a matching
' back tile through PlaceGlazeOpenBack for glazed types.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations for Moveing Tiles"
    'to hold the index of the back side glazed tile when a glazed tile is dragged to the backside

#End Region

#Region "TILE DRAGGING EVENTS"

#Region "Mouse Move"

    '------------------------------------------------------------------------------------------------------------------
    '             PROCEDURE : TileMouseMove
    '             DESCRIPTION       : MOVES THE DRAGGED TILE AND CHECKS WHETHER IT CAN BE PLACED WHERE IT IS
    '------------------------------------------------------------------------------------------------------------------
    Private Sub TileMouseMove(Index As Integer)
        'THIS EVENT WILL MOVE THE DRAG BUTTON IMAGES AND PLACE WHERE YOU WANT/HELP PLACING TILES
        If Not Dragging OrElse Index = 100 Then Return
        ' RELATIVE LOCATION

        With mDeclare.cTile(Index)
            ' pt becomes the candidate top-left corner for the tile: the mouse in client
            ' coordinates, plus the negated grab offset from TileMouseDown, plus 2. Example:
            ' grabbed at (10,5) inside the tile with the mouse at client (300,200), pt =
            ' (300-10+2, 200-5+2) = (292,197).
            Dim pt As Point = New Point()
            Dim right As Integer
            Dim bottom As Integer
            pt = PointToClient(MousePosition)
            pt.Offset(Me.mouseX + 2, Me.mouseY + 2)

            ' The placement test below uses the tile's current bounds, from before this call moves
            ' it, not the new position pt.
            right = .Left + .Width  'Tile right side
            bottom = .Top + .Height 'Tile bottom side

            Dim outsideright As Integer 'Outside right
            Dim outsideBottom As Integer 'Outside Bottom

            Dim insideright As Integer 'Inside Right
            Dim insidebottom As Integer 'Inside bottom

            ' An Acoustic outside type takes its right and bottom limits from panel 1; every other
            ' type uses panel 0 and adds 18 to the bottom. panelLeft and panelTop shift panel
            ' coordinates into the form's coordinates.
            If CType(mDeclare.cPanel(0).Type, TLEPAD.TileOutsideTypes) = TLEPAD.TileOutsideTypes.Acoustic Then
                outsideright = Outsidepanel(1).Left + Outsidepanel(1).Width + panelLeft 'Outside Right
                outsideBottom = Outsidepanel(1).Top + Outsidepanel(1).Height + panelTop 'Outside Bottom

                insideright = Insidepanel(1).Left + Insidepanel(1).Width + panelLeft 'Inside Right
            Else
                outsideright = Outsidepanel(0).Left + Outsidepanel(0).Width + panelLeft 'Outside Right
                outsideBottom = Outsidepanel(0).Top + Outsidepanel(0).Height + panelTop + 18 'Outside Bottom

                insideright = Insidepanel(0).Left + Insidepanel(0).Width + panelLeft 'Inside Right
            End If
            ' The inside bottom limit is copied from the outside one, so both sides share one
            ' bottom limit.
            insidebottom = outsideBottom 'Inside Bottom * WELVOVO-784 - Custom height tiles should be available at the same height for all tiles

            ' Panels are tested in order, outside 0 to 3 and then inside 0 to 3, and the first
            ' visible match wins. Right, bottom and left allow 3 pixels of slack, but top does
            ' not. Example: with outsideright 500, a tile right of 502 passes (< 503) and 503
            ' fails. This first test alone uses <= on the bottom.
            If (right < outsideright + 3) And (bottom <= outsideBottom + 3) And (.Left > Outsidepanel(0).Left - 3 + panelLeft) And (.Top > Outsidepanel(0).Top + panelTop) And _
               Outsidepanel(0).Visible = True Then
                ' Being inside the bounds is not enough: CheckIf_OK_ToPlaceTile makes the final
                ' decision for the outside side, and a refusal goes to CanNotPlace.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelOutside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else

                    CanNotPlace(Index)
                End If
                '*************************************************************************************************
                'CHECK IF TYPEB TILE FITS INTO THE OUTSIDE BOTTOM PANEL
                '*************************************************************************************************


            ElseIf (right < outsideright + 3) And (bottom < outsideBottom + 3) And (.Left > Outsidepanel(1).Left - 3 + panelLeft) And (.Top > Outsidepanel(1).Top + panelTop) And _
                Outsidepanel(1).Visible = True Then
                ' Outside panels 1 to 3 share the same right and bottom limits and differ only in
                ' the left and top origin they are tested against.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelOutside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else

                    CanNotPlace(Index)
                End If
            ElseIf (right < outsideright + 3) And (bottom < outsideBottom + 3) And (.Left > Outsidepanel(2).Left - 3 + panelLeft) And (.Top > Outsidepanel(2).Top + panelTop) And _
               Outsidepanel(2).Visible = True Then
                ' Same outside check, with the left and top edges taken from outside panel 2.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelOutside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else

                    CanNotPlace(Index)
                End If
                '*************************************************************************************************
                'CHECK IF TYPEB TILE FITS INTO THE OUTSIDE BOTTOM PANEL
                '*************************************************************************************************


            ElseIf (right < outsideright + 3) And (bottom < outsideBottom + 3) And (.Left > Outsidepanel(3).Left - 3 + panelLeft) And (.Top > Outsidepanel(3).Top + panelTop) And _
                Outsidepanel(3).Visible = True Then
                ' Outside panel 3 is the last outside region tried before the inside panels.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelOutside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else

                    CanNotPlace(Index)
                End If
                '*************************************************************************************************
                'CHECK IF THE TYPEA TILE FITS IN THE INSIDE TOP PANEL
                '************************************************************************************************* default 
            ElseIf (right < insideright + 3) And (bottom < insidebottom + 3) And (.Left > Insidepanel(0).Left - 3 + panelLeft) And (.Top > Insidepanel(0).Top + panelTop) And _
                Insidepanel(0).Visible = True Then
                ' Inside panels are reached only when no visible outside region matched, and they
                ' are checked against the PanelInside side.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelInside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else
                    CanNotPlace(Index)
                End If
                '*************************************************************************************************
                'CHECK IF TYPEA TILE FITS INTO THE INSIDETOPCORRIDOR PANEL
                '*************************************************************************************************

            ElseIf (right < insideright + 3) And (bottom < insidebottom + 3) And (.Left > Insidepanel(1).Left - 3 + panelLeft) And (.Top > Insidepanel(1).Top + panelTop) And _
                Insidepanel(1).Visible = True Then
                ' Inside panels 1 to 3 share insideright and insidebottom and differ only in the
                ' left and top origin they are tested against.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelInside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else
                    CanNotPlace(Index)
                End If
                '*************************************************************************************************
                'CHECK IF TYPEA TILE FITS INTO THE INSIDETOPCORRIDOR PANEL
                '*************************************************************************************************

            ElseIf (right < insideright + 3) And (bottom < insidebottom + 3) And (.Left > Insidepanel(2).Left - 3 + panelLeft) And (.Top > Insidepanel(2).Top + panelTop) And _
                Insidepanel(2).Visible = True Then
                ' Same inside check, with the left and top edges taken from inside panel 2.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelInside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else
                    CanNotPlace(Index)
                End If
                '*************************************************************************************************
                'CHECK IF TYPEA TILE FITS INTO THE INSIDETOPCORRIDOR PANEL
                '*************************************************************************************************

            ElseIf (right < insideright + 3) And (bottom < insidebottom + 3) And (.Left > Insidepanel(3).Left - 3 + panelLeft) And (.Top > Insidepanel(3).Top + panelTop) And _
                Insidepanel(3).Visible = True Then

                ' Inside panel 3 is the last region tried; if it fails, the tile falls through to
                ' the final Else.
                If CheckIf_OK_ToPlaceTile(Index, TLEPAD.PanelLocations.PanelInside) Then
                    .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN
                Else
                    CanNotPlace(Index)
                End If
            Else
                ' A tile outside every visible panel region goes to CanNotPlace. TileMouseUp only
                ' acts when Placeable is RED or GREEN.
                CanNotPlace(Index)

            End If
            'Locate the tile on the Panel
            If pt.X < pnlGroup.Left Or .Left < pnlGroup.Left Then
                ' Clamping. The left limit is pnlGroup.Left, the top is pnlGroup.Top, the right is
                ' pnlGroup.Left + Width - tile width, and the bottom is StatusBar.Top - tile
                ' height. Each test checks both pt and the tile's current position, so a tile
                ' already past an edge stays pinned there even if the mouse comes back.
                If pt.Y < pnlGroup.Top Or .Top < pnlGroup.Top Then 'left Top
                    .TileMove(pnlGroup.Left, pnlGroup.Top)
                ElseIf pt.Y > StatusBar.Top - .Height Or .Top > StatusBar.Top - .Height Then
                    .TileMove(pnlGroup.Left, StatusBar.Top - .Height)
                Else
                    .TileMove(pnlGroup.Left, pt.Y)
                End If
            Else
                If pt.Y < pnlGroup.Top Or .Top < pnlGroup.Top Then
                    If pt.X < pnlGroup.Left Or .Left < pnlGroup.Left Then 'top left 
                        .TileMove(pnlGroup.Left, pnlGroup.Top)
                    ElseIf pt.X > pnlGroup.Width + pnlGroup.Left - .Width Or .Left > pnlGroup.Width + pnlGroup.Left - .Width Then
                        .TileMove(pnlGroup.Width + pnlGroup.Left - .Width, pnlGroup.Top)
                    Else
                        .TileMove(pt.X, pnlGroup.Top)
                    End If
                Else
                    ' Here the tile is neither left of nor above the group, so only the bottom and
                    ' right limits remain to check.
                    If pt.Y > StatusBar.Top - .Height Or .Top > StatusBar.Top - .Height Then 'Right bottom
                        If pt.X > pnlGroup.Width + pnlGroup.Left - .Width Or .Left > pnlGroup.Width + pnlGroup.Left - .Width Then
                            .TileMove(pnlGroup.Width + pnlGroup.Left - .Width, StatusBar.Top - .Height)
                        Else
                            .TileMove(pt.X, StatusBar.Top - .Height)
                        End If
                    Else
                        If (pt.X > pnlGroup.Width + pnlGroup.Left - .Width Or .Left > pnlGroup.Width + pnlGroup.Left - .Width) Then 'Middle Bottom
                            .TileMove(pnlGroup.Width + pnlGroup.Left - .Width, pt.Y)
                        Else
                            ' Only when no edge is hit does the tile follow the mouse directly, by
                            ' setting Location rather than calling TileMove.
                            .Location = pt
                        End If
                    End If
                End If
            End If
        End With
    End Sub

#End Region

#Region "Mouse Up"

    '------------------------------------------------------------------------------------------------------------------
    '             PROCEDURE : TileMouseUp
    '             DESCRIPTION       : PLACES OR DELETES THE DRAGGED TILE WHEN IT IS DROPPED
    '------------------------------------------------------------------------------------------------------------------
    Private Sub TileMouseUp(Index As Integer, TileEvent As Boolean)
        ' A mouse up with no drag in progress only resets the opposite-tile marker, so a stale
        ' index is never used later.
        If Dragging = False Then
            GlazedBackIndex = 100
            Return
        End If

        ' Dragging is cleared before any dialog opens, so TileMouseMove ignores mouse movement
        ' while the confirm box or options dialog is up.
        Dragging = False

        With mDeclare.cTile(Index)

#Region "REMOVE THE TILE FROM ITS LOCATION"
            '*************************************************************************************************
            'REMOVE THE TYPEA TILE AND CLEAR TILE INFO IF ITS GOING BACK TO THE TILE OPTION BOX
            'ONLY LOOK  AT THE INSIDE TOP PANEL
            '*************************************************************************************************
            If .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.RED Then
                ' When TileEvent is true the user is asked before deleting. Answering No restores
                ' Level and PanelLocation from PlacedLevel and PlacedLocation and snaps the tile
                ' back there.
                If TileEvent = True Then
                    If MsgBox("Are you sure you want to delete this tile?", vbQuestion + vbYesNo, "  Confirm Delete") = vbNo Then
                        .Level = .PlacedLevel
                        .PanelLocation = .PlacedLocation
                        Call SnapTileIntoPlace(Index, .PanelLocation)
                        ' For a glazed tile that is kept, the opposite-side tile found at mouse
                        ' down is cleared and a new one is built from the restored tile.
                        If GlazedBackIndex <> 100 Then
                            Call mTileInfo.ClearTile(GlazedBackIndex)
                            Call PlaceGlazeOpenBack(Index)
                        End If
                    Else
                        ' Answering Yes clears only this tile. Its back tile, if any, is not
                        ' cleared in this branch.
                        Call mTileInfo.ClearTile(Index)
                    End If
                Else
                    ' When TileEvent is false a RED drop clears the tile without asking.
                    Call mTileInfo.ClearTile(Index)
                End If
                ' This runs after every RED outcome, including a restored tile.
                Call mTileInfo.CheckForStrays()

                ' After a RED drop no tile stays captured; Captured_Index is set to 100, the same
                ' value GlazedBackIndex uses for no tile.
                mDeclare.Captured = False
                Captured_Index = 100

                '*************************************************************************************************
                'CHECK TYPE OF PANEL TO FIND OUT WHERE WE CAN PUT THE TILE AFTER IT IS DROPPED. IF ITS ON THE
                'INSIDE TOP PANEL OR THE INSIDE BOTTOM PANEL
                '*************************************************************************************************
#End Region

#Region "ADD TILE TO THE PANEL - TYPEA"

            ' A GREEN drop snaps to the PanelLocation the tile holds at this moment.
            ElseIf .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.GREEN Then

                Call SnapTileIntoPlace(Index, .PanelLocation)

                ' Architectural, glazed and power types open frmTileOptions, but only when
                ' TileEvent is false. The Using block disposes the dialog after it closes.
                If (.Type = TLEPAD.TileTypes.Architectural) Or (.Type = TLEPAD.TileTypes.Architectural_Corridor) Or (.Type = TLEPAD.TileTypes.Architectural_FloorFlush) Or (.Type = TLEPAD.TileTypes.Architectural_FloorFlush_Corridor) Or (.Type = TLEPAD.TileTypes.Architectural_Glazed) Or (.Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed) Or (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Glazed) Or (.Type = TLEPAD.TileTypes.Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Double_Glazed) Or (.Type = TLEPAD.TileTypes.Double_Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Acoustic_PowerComm) Or (.Type = TLEPAD.TileTypes.Fabric_PowerComm) Or (.Type = TLEPAD.TileTypes.Wood_PowerComm) Or (.Type = TLEPAD.TileTypes.International_PowerComm) Or (.Type = TLEPAD.TileTypes.Metal_PowerComm) Or (.Type = TLEPAD.TileTypes.Laminate_PowerComm) Or (.Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW) Or (.Type = TLEPAD.TileTypes.Metal_PowerComm_CW) Or (.Type = TLEPAD.TileTypes.Laminate_PowerComm_CW) Or (.Type = TLEPAD.TileTypes.Monolithic_Wood_Power) Or (.Type = TLEPAD.TileTypes.Monolithic_Wood_Power_CW) Or (.Type = TLEPAD.TileTypes.Monolithic_Laminate_Power) Or (.Type = TLEPAD.TileTypes.Monolithic_Laminate_Power_CW) Or (.Type = TLEPAD.TileTypes.Monolithic_Metal_Power) Or (.Type = TLEPAD.TileTypes.Monolithic_Metal_Power_CW) Or (.Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power) Or (.Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW) Or (.Type = TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush) Or (.Type = TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW) Or (.Type = TLEPAD.TileTypes.Wood_PowerComm_FloorFlush) Or (.Type = TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW) Or (.Type = TLEPAD.TileTypes.Metal_PowerComm_FloorFlush) Or (.Type = TLEPAD.TileTypes.Metal_PowerComm_FloorFlush_CW) Then
                    If TileEvent = False Then
                        Using tileOptions As New frmTileOptions()
                            tileOptions.ShowDialog()
                        End Using
                    End If
                End If

                ' The part number is worked out after the options dialog closes, from the tile
                ' height string and the special width, and the image is assigned after that. All
                ' of this is skipped when TileEvent is true.
                If TileEvent = False Then
                    .PartNumber = mTileInfo.FindPartNumber_Tile(Index, mTileInfo.ConvertTileHeight_TH_STR(.TileHeight), .Specials.sWidth)
                    mTileInfo.AssignTilePartnumber(Index)
                    AssignTileImage(Index)
                End If

                'CHECK IF ITS A GLAZED TILE AND FLIP IT OVER TO THE BACK SIDE OR IF A WRONG TILE IS DROPPED, REPLACE IT
                If (.Type = TLEPAD.TileTypes.Glazed) Or (.Type = TLEPAD.TileTypes.Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Double_Glazed) Or (.Type = TLEPAD.TileTypes.Double_Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed) Or (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor) Or (.Type = TLEPAD.TileTypes.Architectural_Glazed) Or (.Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor) Then
                    ' These are the same eight glazed types that TileMouseDown checks. The earlier
                    ' back tile is cleared before a new one is created, so the drop does not leave
                    ' a second back tile behind.
                    If GlazedBackIndex <> 100 Then
                        Call mTileInfo.ClearTile(GlazedBackIndex)
                    End If
                    Call PlaceGlazeOpenBack(Index)

                End If

                ' The dropped tile is captured. DoEvents then lets pending window messages, such
                ' as repaints, run before typeChanged is set.
                Call CaptureTile(Index)
                Application.DoEvents()
                mDeclare.typeChanged = True

            End If

#End Region

            ' The status icons and status bar are reset after every drag that got this far,
            ' whether it ended RED, GREEN or neither.
            IconRed = False
            IconGreen = False
            Status_Text_Icon(StatusBar, "", My.Resources.Resources.Button_Default, 0)

        End With

        ' Every exit from this method leaves GlazedBackIndex at 100.
        GlazedBackIndex = 100
    End Sub

    '------------------------------------------------------------------------------------------------------------------
    '             PROCEDURE : PlaceGlazeOpenBack
    '             DESCRIPTION       : TO AUTOMATICALLY PLACE THE OPEN BACK TILE ONTO THE NAVIGATION PANEL
    '------------------------------------------------------------------------------------------------------------------
    Private Sub PlaceGlazeOpenBack(Index As Integer)

        Dim newTile As Short 'to hold the index of the new glazed back tile

        ' The back tile takes a free slot in mDeclare.cTile.
        newTile = mTileInfo.FindAvailableTileIndex()
        With mDeclare.cTile(newTile)
            ' The tile stays hidden while its properties are copied from the front tile and is
            ' shown at the end of the copy. Enabled stays False.
            .Visible = False
            .Enabled = False
            .Index = newTile
            .TileHeight = mDeclare.cTile(Index).TileHeight
            .Level = mDeclare.cTile(Index).Level
            .Placed = True
            .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NORMAL_COLOR
            ' The back tile always goes on the inside side, whichever side the front tile is on.
            .PanelLocation = TLEPAD.PanelLocations.PanelInside
            .Caption = mDeclare.cTile(Index).Caption
            .Patterns = mDeclare.cTile(Index).Patterns
            .FinishStyle = mDeclare.cTile(Index).FinishStyle
            .PowerConfiguration = mDeclare.cTile(Index).PowerConfiguration
            .InterationalPowerConfiguration = mDeclare.cTile(Index).InterationalPowerConfiguration
            .TileFrameStyle = mDeclare.cTile(Index).TileFrameStyle
            .GlazingFinish = mDeclare.cTile(Index).GlazingFinish
            .VeritcalPosition = mDeclare.cTile(Index).VeritcalPosition
            .StackOnLevel = mDeclare.cTile(Index).StackOnLevel
            .Visible = True

            ' Each of the eight glazed front types maps to its _Back type. Any other type leaves
            ' .Type as it was in the free slot.
            If mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Glazed Then
                .Type = TLEPAD.TileTypes.Glazed_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Glazed_Corridor Then
                .Type = TLEPAD.TileTypes.Glazed_Corridor_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Glazed Then
                .Type = TLEPAD.TileTypes.Double_Glazed_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Then
                .Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Then
                .Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Then
                .Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Architectural_Glazed Then
                .Type = TLEPAD.TileTypes.Architectural_Glazed_Back
            ElseIf mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Then
                .Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back
            End If
            ' Place_Type mirrors the final type. The tile is then snapped onto the inside panel,
            ' and strays are checked with the new tile in place.
            .Place_Type = .Type
            .ButtonColor = mDeclare.cTile(Index).ButtonColor
            Call SnapTileIntoPlace(newTile, .PanelLocation)
            Call mTileInfo.CheckForStrays()
        End With

    End Sub

#End Region

#Region "Mouse Down"

    '------------------------------------------------------------------------------------------------------------------
    '             PROCEDURE : TileMouseDown
    '             DESCRIPTION       : STARTS DRAGGING A TILE
    '------------------------------------------------------------------------------------------------------------------
    Private Sub TileMouseDown(ByVal Index As Short, TP As TLEPAD.TileTypes, TH As TLEPAD.TileHeights, e As MouseEventArgs, TileEvent As Boolean)
        ' An Index of 100 is treated as no free tile, so the drag never starts.
        If Index = 100 Then
            MsgBox("Run out of Tiles.")
            Dragging = False
            Return
        End If

        ' GlazedBackIndex is reset on every press and filled only for the eight glazed types.
        ' TileMouseUp clears that opposite-side tile before placing a new back tile.
        GlazedBackIndex = 100
        If (mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Glazed Or mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Glazed_Corridor Or mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor) Or
            (mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Double_Glazed Or mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Architectural_Glazed Or mDeclare.cTile(Index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor) Then
            GlazedBackIndex = mTileInfo.FindTile_OppositeSide_Index(Index)
        End If
        ' The grab offset is stored negated, so TileMouseMove can add it to the mouse position.
        ' Example: a press at (12,7) inside the tile gives mouseX = -12 and mouseY = -7.
        Dragging = True
        mouseX = -e.X
        mouseY = -e.Y

        With mDeclare.cTile(Index)
#Region " DETERMINE IF THE MOUSE DOWN EVENT IS BECAUSE A TYPEA TILE WAS CLICKED "
            ' DETERMINE WHAT TYPE OF TYPEA TILE WAS CLICKED
            '*************************************************************************************************
            If Not TileEvent Then
                .Type = TP
                .Index = Index
                .TileHeight = TH
                .Visible = True
            End If
            ' The tile is brought to the front so it draws above other controls while it is
            ' dragged.
            .BringToFront()
#End Region
            ' When TileEvent is true, colours are left as they are. Otherwise the acoustic and
            ' fabric families take their colour from picStatusBarColor, and the ACAD colour is
            ' looked up from that button colour.
            If TileEvent Then
                ' do nothing
            ElseIf (TP = TLEPAD.TileTypes.Acoustic) Or (TP = TLEPAD.TileTypes.Fabric) Or (TP = TLEPAD.TileTypes.Acoustic_FloorFlush) Or (TP = TLEPAD.TileTypes.Acoustic_PowerComm) Or (TP = TLEPAD.TileTypes.Fabric_FloorFlush) Or (TP = TLEPAD.TileTypes.Fabric_PowerComm) Or (TP = TLEPAD.TileTypes.International_PowerComm) Or (TP = TLEPAD.TileTypes.Monolithic_Acoustic_Power) Then
                mDeclare.cTile(Index).ButtonColor = picStatusBarColor.BackColor
                mDeclare.cTile(Index).ACADColor = mDeclare.ccolor.FindACAD_Color(mDeclare.cTile(Index).ButtonColor)

            ElseIf (TP = TLEPAD.TileTypes.Acoustic_Corridor) Or (TP = TLEPAD.TileTypes.Fabric_Corridor) Or (TP = TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor) Or (TP = TLEPAD.TileTypes.Acoustic_PowerComm_CW) Or (TP = TLEPAD.TileTypes.Fabric_FloorFlush_Corridor) Or (TP = TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW) Then
                ' Corridor and CW variants of the same families get the same colour treatment as
                ' the standard ones.
                mDeclare.cTile(Index).ButtonColor = picStatusBarColor.BackColor
                mDeclare.cTile(Index).ACADColor = mDeclare.ccolor.FindACAD_Color(mDeclare.cTile(Index).ButtonColor)

            ElseIf TP = TLEPAD.TileTypes.BaseBoard Then
                ' A baseboard takes the status bar colour only when the tile's current FinishStyle
                ' is F. Any other style keeps its colour.
                If mDeclare.cTile(Index).FinishStyle = TLEPAD.TileFinishStyles.F Then
                    mDeclare.cTile(Index).ButtonColor = picStatusBarColor.BackColor
                    mDeclare.cTile(Index).ACADColor = mDeclare.ccolor.FindACAD_Color(mDeclare.cTile(Index).ButtonColor)
                End If
            ElseIf TP = TLEPAD.TileTypes.BaseBoard_Corridor Then
                ' A corridor baseboard follows the same rule: the colour changes only when
                ' FinishStyle is F.
                If (mDeclare.cTile(Index).FinishStyle = TLEPAD.TileFinishStyles.F) Then
                    mDeclare.cTile(Index).ButtonColor = picStatusBarColor.BackColor
                    mDeclare.cTile(Index).ACADColor = mDeclare.ccolor.FindACAD_Color(mDeclare.cTile(Index).ButtonColor)
                End If

            End If
        End With

    End Sub

#End Region

#End Region


End Class
