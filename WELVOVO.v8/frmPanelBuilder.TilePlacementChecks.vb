' Decides whether a tile on the panel builder may sit at its current position, and reports the
' result in the status bar. CheckIf_OK_ToPlaceTile is the entry point: it stores the tile's stack
' level, rejects when a panel view is hidden, then runs the glazed-side rule, the overlap test
' against other tiles, and a position test chosen by panel type, frame style or tile height. A
' failed step resets the tile through PlaceResultFalse. The height checks compare tile Top and
' Bottom with the shared Tile_Level fields, BaseBoardLevel and the Outsidepanel rectangles, often
' allowing three units of slack. All methods read and write shared form state: cTile, cPanel, the
' panel controls, StatusBar and the IconGreen/IconRed flags.
Partial Public Class frmPanelBuilder
    Inherits Form

#Region "Variable Declaration"

#End Region

#Region "Function"

    ''' <summary>
    ''' Returns True only when every check passes, and only then records Location, the displayed
    ''' side and level, and switches to the green icon. The steps run in order and the first failure
    ''' stops the rest.
    ''' </summary>
    Private Function CheckIf_OK_ToPlaceTile(ByVal Index As Integer, ByVal Location As TLEPAD.PanelLocations) As Boolean
        ' Stored before any check runs, because CheckTilePlacement passes StackOnLevel to the
        ' height checks used for PT_None panels.
        cTile(Index).StackOnLevel = CheckTileStackOnLevel(Index)

        Dim panelindex As Integer = 0
        ' When the first panel has type PT_None, the visibility test looks at the second entry of
        ' Outsidepanel and Insidepanel instead of the first.
        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then panelindex = 1

        ' If either side view is hidden there is nowhere to place the tile. No red message is set
        ' here; the status text is only cleared.
        If (Not Outsidepanel(panelindex).Visible) Or (Not Insidepanel(panelindex).Visible) Then
            PlaceResultFalse(Index)
            CheckIf_OK_ToPlaceTile = False
            Exit Function
        End If

        ' The glazed and placement checks write their own red status message before returning.
        ' PlaceResultFalse then clears only the side and level fields.
        If CheckPlaceOpenGlazedTile(Index) = True Then
            PlaceResultFalse(Index)
            Return False
        End If

        If CheckIfTileOverTile(Index) = True Then
            PlaceResultFalse(Index)
            Return False
        End If

        If CheckTilePlacement(Index) = False Then
            PlaceResultFalse(Index)
            Return False
        End If

        ' Set only after all checks succeed, so a rejected tile keeps the Panel2sides value given
        ' by PlaceResultFalse.
        cTile(Index).PanelLocation = Location

        If cTile(Index).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
            ' The status text is assigned only when it differs from the current value.
            If Not (StatusBar.Items(1).Text = "Inside") Then StatusBar.Items(1).Text = "Inside"
        ElseIf cTile(Index).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
            If Not (StatusBar.Items(1).Text = "Outside") Then StatusBar.Items(1).Text = "Outside"
        End If

        ' Level is worked out from the tile's Top by CheckTileLevel and is shown in status item 2.
        cTile(Index).Level = CheckTileLevel(cTile(Index).Top)

        With StatusBar
            ' For frame style X the shown level is one more than the stored level, so a stored 0
            ' shows as 1. Other styles show the stored value. The number becomes text through
            ' implicit conversion.
            If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                .Items(2).Text = cTile(Index).Level + 1
            Else
                .Items(2).Text = cTile(Index).Level
            End If
        End With

        ' IconGreen keeps the green icon from being set again on every call. Clearing IconRed lets
        ' the next rejection draw the red icon again.
        If IconGreen = False Then
            Status_Text_Icon(StatusBar, "", My.Resources.Button_Green, 0)
            IconGreen = True
            IconRed = False
        End If

        CheckIf_OK_ToPlaceTile = True

    End Function

    ''' <summary>
    ''' Returns True when the tile at Index overlaps any other placed tile among indices 0 to 14.
    ''' Vertically, three units of slack let tiles touch. For example, another tile spanning Top 100
    ''' to 130 blocks a 30-high tile at Top 127 (127 &lt;= 130 - 3) but not one at Top 128.
    ''' Horizontally the comparisons are inclusive with no slack, so a left edge equal to the other
    ''' tile's right edge counts as overlapping.
    ''' </summary>
    Private Function CheckIfTileOverTile(ByVal Index As Integer) As Boolean

        Dim TileleftCheck As Integer
        Dim TilerightCheck As Integer
        Dim tiletopcheck As Integer
        Dim TileBottomCheck As Integer

        Dim PlaceTileLeft As Integer
        Dim PlaceTileRight As Integer
        Dim PlaceTileTop As Integer
        Dim PlaceTileBottom As Integer

        Dim i As Integer

        ' The fixed range assumes cTile holds at least 15 entries. Tiles that are not Placed, and
        ' the tile itself, are skipped.
        For i = 0 To 14
            If Not i = Index Then
                If cTile(i).Placed = True Then
                    TileleftCheck = cTile(i).Left
                    TilerightCheck = cTile(i).Left + cTile(i).Width
                    tiletopcheck = cTile(i).Top
                    TileBottomCheck = cTile(i).Top + cTile(i).Height

                    PlaceTileLeft = cTile(Index).Left
                    PlaceTileRight = cTile(Index).Left + cTile(Index).Width
                    PlaceTileTop = cTile(Index).Top
                    PlaceTileBottom = cTile(Index).Top + cTile(Index).Height

                    ' First case: the moving tile's top edge lies inside the other tile's vertical
                    ' span, short of its last three units.
                    If (PlaceTileTop >= tiletopcheck) And (PlaceTileTop <= TileBottomCheck - 3) Then
                        If (PlaceTileLeft >= TileleftCheck) And (PlaceTileLeft <= TilerightCheck) Then
                            Return True
                        ElseIf ((PlaceTileRight <= TilerightCheck) And (PlaceTileRight >= TileleftCheck)) Or ((PlaceTileLeft <= TileleftCheck) And (PlaceTileRight >= TilerightCheck)) Then
                            Return True
                        End If
                    ElseIf (PlaceTileBottom >= tiletopcheck + 3) And (PlaceTileBottom <= TileBottomCheck) Then
                        If (PlaceTileLeft >= TileleftCheck) And (PlaceTileLeft <= TilerightCheck) Then
                            Return True
                        ElseIf ((PlaceTileRight <= TilerightCheck) And (PlaceTileRight >= TileleftCheck)) Or ((PlaceTileLeft <= TileleftCheck) And (PlaceTileRight >= TilerightCheck)) Then
                            Return True
                        End If
                    ElseIf (PlaceTileTop <= tiletopcheck) And (PlaceTileBottom >= TileBottomCheck) Then
                        If (PlaceTileLeft >= TileleftCheck) And (PlaceTileLeft <= TilerightCheck) Then
                            Return True
                        ElseIf ((PlaceTileRight <= TilerightCheck) And (PlaceTileRight >= TileleftCheck)) Or ((PlaceTileLeft <= TileleftCheck) And (PlaceTileRight >= TilerightCheck)) Then
                            Return True
                        End If
                    End If
                End If
            End If
        Next i
        Return False
    End Function

    ''' <summary>
    ''' Returns True to reject. Only the glazed front types listed below can be rejected; every
    ''' other type returns False. A glazed tile is rejected when its right edge reaches past the
    ''' outside panel's right edge plus panelLeft plus 3. For example, with Left 0, Width 200 and
    ''' panelLeft 10 the limit is 213, so a tile at Left 190, Width 24 (right edge 214) is refused.
    ''' Otherwise, if a tile sits on the opposite side, it must be one of the glazed back types.
    ''' </summary>
    Private Function CheckPlaceOpenGlazedTile(ByVal Index As Integer) As Boolean

        ' Looked up for every tile type, although it is used only in the glazed branch. The value
        ' 100 is treated as "no opposite tile".
        Dim AdjacentTileIndex As Integer = mTileInfo.FindTile_OppositeSide_Index(Index)

        Select Case cTile(Index).Type
            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor
                If cTile(Index).Left + cTile(Index).Width > Outsidepanel(0).Left + Outsidepanel(0).Width + panelLeft + 3 Then
                    Status_Text_Icon(StatusBar, "Glazed tile cannot be placed on inside frame.", My.Resources.Button_Red, 0)
                    Return True
                ElseIf AdjacentTileIndex <> 100 Then
                    ' Any opposite tile that is not one of these eight back types blocks the
                    ' glazed tile.
                    If (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Glazed_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Glazed_Corridor_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Double_Glazed_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Double_Glaze_Corridor_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Architectural_Glazed_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Back) And (cTile(AdjacentTileIndex).Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) Then
                        Status_Text_Icon(StatusBar, "Glazed tile cannot placed on the side of another tile.", My.Resources.Button_Red, 0)
                        Return True
                    End If
                End If
            Case Else
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Dispatches the position test. For a PT_None first panel the test is chosen by tile height,
    ''' using the StackOnLevel stored by the caller; an unlisted height fails. Otherwise the test is
    ''' chosen by the first panel's frame style W, U, E or X, and any other style fails.
    ''' </summary>
    Private Function CheckTilePlacement(ByVal index As Integer) As Boolean
        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
            Select Case cTile(index).TileHeight
                Case TLEPAD.TileHeights.TH_24
                    CheckTilePlacement = Check24HeightTilePlacement(index, cTile(index).StackOnLevel)
                Case TLEPAD.TileHeights.TH_30
                    CheckTilePlacement = Check30HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                Case TLEPAD.TileHeights.TH_15
                    CheckTilePlacement = Check15HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                Case TLEPAD.TileHeights.TH_9
                    CheckTilePlacement = Check9HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                Case Else
                    CheckTilePlacement = False
            End Select

            Exit Function
        End If

        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W Then
            CheckTilePlacement = CheckTilePlacedOnConventionalPanel(index)
        ElseIf cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U Then
            CheckTilePlacement = CheckTilePlacedOnUnversal(index)
        ElseIf cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
            If CheckTilePlacedOnElevatedPanel(index) = True Then
                CheckTilePlacement = True
            Else
                CheckTilePlacement = False
            End If
        ElseIf cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
            If CheckTilePlacedOnFloorFlushPanel(index) = True Then
                CheckTilePlacement = True
            Else
                CheckTilePlacement = False
            End If
        Else
            CheckTilePlacement = False
        End If


    End Function

    ''' <summary>
    ''' Marks a tile as not placed: the side becomes Panel2sides, the level becomes 0, and both
    ''' status fields are blanked. The icon and message text are left as the failing check set them.
    ''' </summary>
    Private Sub PlaceResultFalse(ByVal Index As Integer)

        cTile(Index).PanelLocation = TLEPAD.PanelLocations.Panel2sides
        cTile(Index).Level = 0
        StatusBar.Items(1).Text = ""
        StatusBar.Items(2).Text = ""

    End Sub

    ''' <summary>
    ''' Screen Y grows downward, so the tile's top must be no more than three units above
    ''' BaseBoardLevel. With BaseBoardLevel 400, Top 397 passes and Top 396 is rejected with a red
    ''' message.
    ''' </summary>
    Private Function CheckBaseboardPlacement(ByVal index As Integer) As Boolean
        If cTile(index).Top < BaseBoardLevel - 3 Then
            Status_Text_Icon(StatusBar, "Only can be placed at base level of then Floor Flush Panel.", My.Resources.Button_Red, 0)
            CheckBaseboardPlacement = False
            Exit Function
        End If
        CheckBaseboardPlacement = True
    End Function

    ''' <summary>
    ''' Accepts only floor-level tiles (StackOnLevel 0) that fit between two level lines. The tile's
    ''' Top must be at or below the upper line and its Bottom no more than three units below the
    ''' lower line. Since Top &gt;= Tile_Level2 pairs with Bottom &lt;= Tile_Level1, higher-numbered
    ''' levels sit higher on screen. The line pair depends on panel height and type.
    ''' </summary>
    Private Function Check6HeightTilePlacement(ByVal Index As Integer) As Boolean

        If cTile(Index).StackOnLevel = 0 Then
            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                    If cTile(Index).Top >= Tile_Level2 And cTile(Index).Bottom <= Tile_Level1 + 3 Then
                        Check6HeightTilePlacement = True
                    Else
                        Check6HeightTilePlacement = False
                    End If
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                    ' On a 42-high segmented panel the band runs from Tile_Level3 down to
                    ' Tile_Level2; on the segmented rail panel it runs from Tile_Level3 to
                    ' Tile_Level1.
                    If cTile(Index).Top >= Tile_Level3 And cTile(Index).Bottom <= Tile_Level2 + 3 Then
                        Check6HeightTilePlacement = True
                    Else
                        Check6HeightTilePlacement = False
                    End If
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    If cTile(Index).Top >= Tile_Level3 And cTile(Index).Bottom <= Tile_Level1 + 3 Then
                        Check6HeightTilePlacement = True
                    Else
                        Check6HeightTilePlacement = False
                    End If
                Else
                    Check6HeightTilePlacement = False
                End If
            ElseIf cPanel(0).pHeight >= 91 Then
                If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    If cTile(Index).Top >= Tile_Level2 And cTile(Index).Bottom <= Tile_Level1 + 3 Then
                        Check6HeightTilePlacement = True
                    Else
                        Check6HeightTilePlacement = False
                    End If
                Else
                    Check6HeightTilePlacement = False
                End If
            Else
                Check6HeightTilePlacement = False
            End If
        Else
            Check6HeightTilePlacement = False
        End If

    End Function

    ''' <summary>
    ''' Only segmented 30-high panels can return True. The Top must lie from Tile_Level2 down to
    ''' strictly less than nine units above Tile_Level1. For example, with Tile_Level1 at 300 a Top
    ''' of 291 fails. Other cases never assign a result, so False is returned.
    ''' </summary>
    Private Function Check9HeightTilePlacement(ByVal Index As Integer) As Boolean

        If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented And cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
            If cTile(Index).Top >= Tile_Level2 And cTile(Index).Top < Tile_Level1 - 9.0 Then
                Check9HeightTilePlacement = True
            End If
        End If

    End Function

    ''' <summary>
    ''' SL above 0 means the tile is stacked onto an add-on level. It is then checked against
    ''' Outsidepanel(SL) and cPanel(SL) and must match that panel's height exactly. SL of 0 is floor
    ''' standing and uses first-panel rules. Any path that assigns no result returns False.
    ''' </summary>
    Private Function Check24HeightTilePlacement(ByVal index As Integer, ByVal SL As Short) As Boolean

        If SL > 0 Then
            Dim panelLevelBottom As Integer
            Dim panelLevelTop As Integer

            ' panelTop is added so the level's bounds are in the same coordinates as the tile's
            ' Top.
            panelLevelTop = Outsidepanel(SL).Top + panelTop
            panelLevelBottom = panelLevelTop + Outsidepanel(SL).Height

            If Not (cPanel(0).Type = cTLEPanel.PanelTypes.PT_None) Then
                ' Unless the first panel is PT_None, the lowest 18 units are excluded as a
                ' starting point. For example, a level at Top 50, Height 100 gives a bottom of 150
                ' - 18 = 132, so a tile at Top 131 passes and one at 132 fails.
                panelLevelBottom = panelLevelBottom - 18
            End If

            If cTile(index).Height = Outsidepanel(SL).Height Then
                If cTile(index).Top >= panelLevelTop And cTile(index).Top < panelLevelBottom Then
                    Select Case cTile(index).Type
                        ' Power/comm tiles are accepted only on a Symmetric add-on level, and no
                        ' message is shown.
                        Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm, TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW, TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW, TLEPAD.TileTypes.Metal_PowerComm_CW
                            If cPanel(SL).Type = cTLEPanel.PanelTypes.Symmetric Then
                                Return True
                            Else
                                Return False
                            End If
                        Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed
                            ' Glazed fronts with tile frame style W need a Symmetric level. With
                            ' any other frame style they are accepted; the result is assigned, the
                            ' Select ends, and True is returned.
                            If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then
                                If cPanel(SL).Type = cTLEPanel.PanelTypes.Symmetric Then
                                    Check24HeightTilePlacement = True
                                Else
                                    Status_Text_Icon(StatusBar, "Only can be applied to 24 height Symmetric Add-On Panel(KPOW).", My.Resources.Button_Red, 0)
                                    Return False
                                End If
                            Else
                                Check24HeightTilePlacement = True
                            End If
                        Case TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                            ' Corridor glazed types fail on a Non_Symmetric level with a message.
                            ' On a Symmetric level they pass, and on any other level type they
                            ' fall through to False.
                            If cPanel(SL).Type = cTLEPanel.PanelTypes.Non_Symmetric Then
                                Status_Text_Icon(StatusBar, "Only can be applied to 24 height Symmetric Add-On Panel(KPOW).", My.Resources.Button_Red, 0)
                                Return False
                            ElseIf cPanel(SL).Type = cTLEPanel.PanelTypes.Symmetric Then
                                Return True
                            End If
                        Case Else
                            Return True
                    End Select
                Else
                    Return False
                End If
            End If
        Else
            'Floor Standing
            If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                If cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Glazed Or cTile(index).Type = TLEPAD.TileTypes.Glazed_Corridor Then
                    Return False
                End If
                If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                    Return False
                End If
                If cTile(index).Top >= Tile_Level1 Then
                    Return True
                Else
                    Return False
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                ' Standard panels apply rules only at height 30; any other height returns False.
                ' Architectural and double glazed types and whiteboards are excluded, but plain
                ' Glazed and Glazed_Corridor are not in this list.
                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                    If cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                        Return False
                    End If
                    If cTile(index).Top >= Tile_Level1 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                    If cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                        Return False
                    ElseIf cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 - 9.0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Floor-level tiles only. The rule depends on panel type and height. Standard 51 needs a Top
    ''' strictly below Tile_Level2. Semi_Segmented needs Tile_Level2 or below at any height.
    ''' Segmented needs strictly below Tile_Level3 at 51 and below Tile_Level4 at 66. SegmentedRail
    ''' needs a band from Tile_Level3 to three units above Tile_Level2.
    ''' </summary>
    Private Function Check45HeightTilePlacement(ByVal index As Integer) As Boolean

        If cTile(index).StackOnLevel = 0 Then
            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                    If cTile(index).Top > Tile_Level2 Then
                        Check45HeightTilePlacement = True
                    Else
                        Check45HeightTilePlacement = False
                    End If
                Else
                    Check45HeightTilePlacement = False
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                If cTile(index).Top >= Tile_Level2 Then
                    Check45HeightTilePlacement = True
                Else
                    Check45HeightTilePlacement = False
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                    If cTile(index).Top > Tile_Level3 Then
                        Check45HeightTilePlacement = True
                    Else
                        Check45HeightTilePlacement = False
                    End If
                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                    If cTile(index).Top > Tile_Level4 Then
                        Check45HeightTilePlacement = True
                    Else
                        Check45HeightTilePlacement = False
                    End If
                Else
                    Check45HeightTilePlacement = False
                End If

            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                ' A numeric comparison on the height enum. For heights below 135 no result is
                ' assigned, so False is returned; unlisted panel types also return False.
                If cPanel(0).pHeight >= 135 Then
                    If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                        Check45HeightTilePlacement = True
                    Else
                        Check45HeightTilePlacement = False
                    End If
                End If
            End If
        Else
            Check45HeightTilePlacement = False
        End If

    End Function

    ''' <summary>
    ''' Floor-level tiles on 66-high panels only. The Top must be strictly below a type-dependent
    ''' line: Tile_Level4 for Segmented and SegmentedRail, Tile_Level3 for Semi_Segmented,
    ''' Tile_Level2 for Standard. Any other height or type returns False.
    ''' </summary>
    Private Function Check60HeightTilePlacement(ByVal index As Integer) As Boolean
        If cTile(index).StackOnLevel = 0 Then
            Select Case cPanel(0).Type
                Case cTLEPanel.PanelTypes.Segmented
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_66
                            If cTile(index).Top > Tile_Level4 Then
                                Return True
                            Else
                                Return False
                            End If
                    End Select
                    Return False
                Case cTLEPanel.PanelTypes.Semi_Segmented
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_66
                            If cTile(index).Top > Tile_Level3 Then
                                Return True
                            Else
                                Return False
                            End If
                    End Select
                    Return False
                Case cTLEPanel.PanelTypes.Standard
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_66
                            If cTile(index).Top > Tile_Level2 Then
                                Return True
                            Else
                                Return False
                            End If
                    End Select
                    Return False
                Case cTLEPanel.PanelTypes.SegmentedRail
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_66
                            If cTile(index).Top > Tile_Level4 Then
                                Return True
                            Else
                                Return False
                            End If
                    End Select
                    Return False
            End Select
            Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Floor-level tiles only, on 42-high or 66-high panels. The checks combine a vertical band,
    ''' panel type, tile type and frame style. Paths that assign nothing, such as other heights or
    ''' non-rail 66 panels, return False.
    ''' </summary>
    Private Function Check36HeightTilePlacement(ByVal index As Integer) As Boolean

        If cTile(index).StackOnLevel = 0 Then
            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                    ' On a standard 42-high panel the band runs from Tile_Level2 to strictly less
                    ' than three units above Tile_Level1.
                    If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 - 3 Then
                        Check36HeightTilePlacement = True
                    Else
                        Check36HeightTilePlacement = False
                    End If
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                        If cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Fabric_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Then
                            ' Power/comm tiles on a 42-high rail panel pass only with frame style
                            ' E, W, U or X. Other tile types need only the band from Tile_Level3
                            ' to three units above Tile_Level2.
                            If Not cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E And Not cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W And Not cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U And Not cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                                Check36HeightTilePlacement = False
                            Else
                                Check36HeightTilePlacement = True
                            End If
                        Else
                            Check36HeightTilePlacement = True
                        End If
                    Else
                        Check36HeightTilePlacement = False
                    End If
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then

                    'Acoustic, Fabric and For Conv and unmatched configurations,3 levels
                    If cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Fabric_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Laminate_Power Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Metal_Power Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Wood_Power Or cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Laminate_Power_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Metal_Power_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Wood_Power_CW Then
                        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W Or cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Or cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U Or cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                            If cTile(index).Top < Tile_Level2 - 3 Then
                                Check36HeightTilePlacement = True
                            Else
                                Check36HeightTilePlacement = False
                            End If
                        Else
                            Check36HeightTilePlacement = False
                        End If
                    Else
                        If cTile(index).Top < Tile_Level2 - 3 Then
                            Check36HeightTilePlacement = True
                        Else
                            Check36HeightTilePlacement = False
                        End If
                    End If

                Else
                    Check36HeightTilePlacement = False
                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    ' On a 66-high rail panel the band runs from Tile_Level4 to three units above
                    ' Tile_Level3. The listed acoustic, fabric and monolithic power types are
                    ' refused there even inside the band.
                    If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level3 - 3 Then
                        If cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Fabric_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power Or cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Laminate_Power_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Metal_Power_CW Or cTile(index).Type = TLEPAD.TileTypes.Monolithic_Wood_Power_CW Then
                            Check36HeightTilePlacement = False
                        Else
                            Check36HeightTilePlacement = True
                        End If
                    Else
                        Check36HeightTilePlacement = False
                    End If
                End If
            End If
        Else
            ' Tiles stacked on an add-on level (StackOnLevel not 0) are always refused by this
            ' check.
            Check36HeightTilePlacement = False
        End If
    End Function

#End Region

End Class
