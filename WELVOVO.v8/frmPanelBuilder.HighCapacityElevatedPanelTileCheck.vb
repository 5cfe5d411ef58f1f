' Decides whether a tile on the panel builder form may stay at its current position on an elevated
' panel. It reads the tile from cTile and the panel from cPanel(0), and compares the tile's Top
' with the form's Tile_Level1 to Tile_Level4 marks. One entry function first screens out baseboard
' and floor-flush tiles, then branches on the tile's height. Most heights, and every stacked tile,
' are handed to the per-height Check…Placement helpers. The 15 and 30 height cases are worked out
' inline from panel type, panel height, tile type, frame style and the Top range. Some rejections
' also post a red message to StatusBar through Status_Text_Icon, while others return False
' silently, so the caller cannot rely on a message being shown.
Imports System.Data.OleDb
Imports WELVOVO.v8.PPTLEPROPOSAL
Imports WELVOVO.v8.TLEPAD

Partial Public Class frmPanelBuilder
    Inherits Form


#Region "Tile Simulation Elements Checking"

    ''' <summary>
    ''' Returns True when tile index may stay where it is and False otherwise. It reads cTile(index)
    ''' and cPanel(0) only, changes no tile or panel data, and its one side effect is the status-bar
    ''' message some rejections post. The index must be valid for cTile. Any path that ends without
    ''' a Return statement yields False, which is Boolean's default in Visual Basic.
    ''' </summary>
    Private Function CheckTilePlacedOnHightCapacityElevatedPanel(ByVal index As Integer) As Boolean

        ' Baseboard and floor-flush tiles, in both plain and corridor forms, are never accepted
        ' here. All eight of these types go straight to the Else branch near the end of the
        ' function and return False without a status message.
        If cTile(index).Type <> TileTypes.BaseBoard And
            cTile(index).Type <> TileTypes.Architectural_FloorFlush And
            cTile(index).Type <> TileTypes.Fabric_FloorFlush And
            cTile(index).Type <> TileTypes.Acoustic_FloorFlush And
            cTile(index).Type <> TileTypes.BaseBoard_Corridor And
            cTile(index).Type <> TileTypes.Architectural_FloorFlush_Corridor And
            cTile(index).Type <> TileTypes.Fabric_FloorFlush_Corridor And
            cTile(index).Type <> TileTypes.Acoustic_FloorFlush_Corridor Then

            ' Branches on tile height. TH_6, TH_9, TH_12, TH_21, TH_24, TH_36, TH_45 and TH_60 are
            ' delegated to helper methods, and TH_15 and TH_30 are checked inline. A height with
            ' no Case here leaves the Select without a Return, so the result is False.
            Select Case cTile(index).TileHeight
                Case TileHeights.TH_6
                    ' A 6-height tile is checked by its helper whether or not it is stacked, and
                    ' only the index is passed.
                    Return Check6HeightTilePlacement(index)

                Case TileHeights.TH_9
                    ' A StackOnLevel above zero marks the tile as stacked on another one, so the
                    ' add-on check is used and is given the stack level. A level of zero or less
                    ' uses the plain 9-height check.
                    If cTile(index).StackOnLevel > 0 Then
                        Return Check9HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                    Else
                        Return Check9HeightTilePlacement(index)
                    End If

                Case TileHeights.TH_12
                    ' The 12-height helper always receives StackOnLevel, including zero, so it
                    ' must handle stacked and unstacked tiles itself.
                    Return Check12HeightTilePlacement(index, cTile(index).StackOnLevel)

                Case TileHeights.TH_15
                    ' A stacked 15-height tile goes to the add-on helper. All the inline rules
                    ' below apply only to tiles whose StackOnLevel is zero or less.
                    If cTile(index).StackOnLevel > 0 Then

                        Return Check15HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)

                    Else

                        ' The inline rules for an unstacked 15-height tile differ by the type of
                        ' the first panel, cPanel(0). A panel type that matches none of the four
                        ' branches is rejected at the final Else.
                        If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                            Select Case cTile(index).Type
                                ' On a Standard panel, power/comm tiles and all four glazed
                                ' corridor types are refused outright, whatever the panel height
                                ' or position, and no message is shown.
                                Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                    TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor,
                                    TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW

                                    Return False

                                Case Else

                                    ' On a Standard panel only the PH_51 height accepts any
                                    ' remaining tile. Every other height falls to the Else below
                                    ' and returns False.
                                    If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                                        Select Case cTile(index).Type
                                            Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                                ' Glazed tiles with frame style W are refused on a
                                                ' Standard PH_51 panel. Other frame styles go on to
                                                ' the position test.
                                                If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                    Return False
                                                Else
                                                    ' Top must be strictly above Tile_Level2 and at most
                                                    ' 18 below Tile_Level1. For example, with
                                                    ' Tile_Level2 = 40 and Tile_Level1 = 100, a Top of
                                                    ' 82 passes, 83 fails, and 40 fails because the
                                                    ' lower bound is strict.
                                                    If cTile(index).Top > Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                                        Return True
                                                    Else
                                                        Return False
                                                    End If
                                                End If
                                            Case Else
                                                ' All other tile types on a Standard PH_51 panel use
                                                ' the same window as non-W glazed tiles. The only
                                                ' extra rule for glazed tiles is the W frame
                                                ' refusal.
                                                If cTile(index).Top > Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                        End Select
                                    Else
                                        Return False
                                    End If
                            End Select

                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                            ' A SegmentedRail panel branches on its height. Only PH_51 and PH_66
                            ' can accept a tile, and every other height returns False in the Case
                            ' Else.
                            Select Case cPanel(0).pHeight
                                Case cTLEPanel.PanelHeights.PH_51

                                    Select Case cTile(index).Type
                                        ' Glazed corridor tiles are refused on a SegmentedRail
                                        ' PH_51 panel, and no message is shown.
                                        Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                            Return False
                                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                Return False
                                            Else
                                                ' This window is half-open: Top may equal
                                                ' Tile_Level3 but must stay strictly below
                                                ' Tile_Level2 - 18. For example, with Tile_Level3 =
                                                ' 10 and Tile_Level2 = 60, Tops 10 through just
                                                ' under 42 pass, and 42 fails.
                                                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 18 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                            End If
                                        Case Else
                                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 18 Then
                                                Return True
                                            Else
                                                Return False
                                            End If

                                    End Select

                                ' A SegmentedRail PH_66 panel uses two different windows. Some
                                ' tiles have an upper bound 3 short of Tile_Level2, and the rest
                                ' have a bound 18 short, which reaches down to Tile_Level4.
                                Case cTLEPanel.PanelHeights.PH_66

                                    Select Case cTile(index).Type

                                        Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                            ' Glazed corridor tiles are allowed here, unlike at
                                            ' PH_51. Their window runs from Tile_Level3 inclusive
                                            ' up to, but not including, Tile_Level2 - 3.
                                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                                                Return True
                                            Else
                                                Return False
                                            End If

                                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                            ' On PH_66 a W frame uses the narrower Tile_Level3
                                            ' window with the 3 margin. Other frame styles use a
                                            ' window that starts lower, at Tile_Level4, but stops
                                            ' 18 short of Tile_Level2.
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                            Else
                                                If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level2 - 18 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                            End If

                                        Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm, TileTypes.Metal_PowerComm,
                                             TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW

                                            ' Power/comm tiles are accepted on a SegmentedRail
                                            ' PH_66 panel without any check of Top.
                                            Return True

                                        Case Else
                                            ' All remaining types on SegmentedRail PH_66 use the
                                            ' same Tile_Level4 to Tile_Level2 - 18 window as non-W
                                            ' glazed tiles.
                                            If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level2 - 18 Then
                                                Return True
                                            Else
                                                Return False
                                            End If

                                    End Select

                                Case Else
                                    Return False
                            End Select

                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                            ' On a Semi_Segmented panel the four glazed types are checked first,
                            ' then the glazed corridor types, then power/comm tiles. Anything else
                            ' falls to a generic window. Unlike the Standard and SegmentedRail
                            ' branches, most failures here post a red status message.
                            If cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed _
                            Or cTile(index).Type = TileTypes.Architectural_Glazed Or cTile(index).Type = TileTypes.Double_Architectural_Glazed Then

                                ' W-framed glazed tiles may sit only in the level-2 band. Both
                                ' ends are inclusive: Top from Tile_Level2 through Tile_Level1 -
                                ' 18.
                                If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                    If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                        Return True
                                    Else
                                        Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                        Return False
                                    End If
                                Else
                                    ' Non-W glazed tiles get a band that reaches down to
                                    ' Tile_Level3, matching the "level 2 or 3" message. The upper
                                    ' end is exclusive here (< Tile_Level1 - 18), whereas the W
                                    ' branch uses <=.
                                    If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level1 - 18 Then
                                        Return True
                                    Else
                                        Status_Text_Icon(StatusBar, "Only can be placed at level 2 or 3.", My.Resources.Button_Red, 0)
                                        Return False
                                    End If
                                End If
                            ElseIf cTile(index).Type = TileTypes.Glazed_Corridor Or cTile(index).Type = TileTypes.Double_Glazed_Corridor _
                            Or cTile(index).Type = TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TileTypes.Architectural_Glazed_Corridor Then
                                ' Glazed corridor tiles share the W-framed glazed band, with
                                ' Tile_Level2 through Tile_Level1 - 18 inclusive at both ends.
                                If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                    Return True
                                Else
                                    Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                    Return False
                                End If
                            ElseIf cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm _
                                        Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm _
                                        Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Metal_PowerComm_CW _
                                        Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                                ' Power/comm tiles use the level-2 band, but with an exclusive
                                ' upper end. A Top exactly at Tile_Level1 - 18 is refused here,
                                ' while a corridor tile at the same Top is accepted.
                                If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 - 18 Then
                                    Return True
                                Else
                                    Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                    Return False
                                End If
                            Else
                                ' Other tile types are accepted strictly between Tile_Level3 and
                                ' Tile_Level1, with both ends excluded. A failure here returns
                                ' False without a message.
                                If cTile(index).Top > Tile_Level3 And cTile(index).Top < Tile_Level1 Then
                                    Return True
                                Else
                                    Return False
                                End If
                            End If
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                            ' A Segmented panel has separate rules for PH_36, PH_42, PH_51 and
                            ' PH_66. There is no Case Else, so any other panel height leaves the
                            ' Select without a Return and yields False.
                            Select Case cPanel(0).pHeight
                                Case cTLEPanel.PanelHeights.PH_36
                                    ' On a PH_36 Segmented panel, glazed corridor tiles are
                                    ' refused wherever they are, with the "base" message.
                                    If cTile(index).Type = TileTypes.Architectural_Glazed_Corridor _
                                        Or cTile(index).Type = TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TileTypes.Double_Glazed_Corridor _
                                        Or cTile(index).Type = TileTypes.Glazed_Corridor Then
                                        Status_Text_Icon(StatusBar, "Cannot be placed at the base of Segmented Height-Capacity Panel.", My.Resources.Button_Red, 0)
                                        Return False
                                    ElseIf cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed _
                                        Or cTile(index).Type = TileTypes.Architectural_Glazed Or cTile(index).Type = TileTypes.Double_Architectural_Glazed Then
                                        ' Non-W glazed tiles are accepted on PH_36 with no
                                        ' position check at all. W-framed ones are refused
                                        ' silently.
                                        If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                            Return False
                                        Else
                                            Return True
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm _
                                    Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm_CW _
                                    Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Or cTile(index).Type = TileTypes.Fabric_PowerComm Then
                                        ' Power/comm tiles need Top strictly greater than
                                        ' Tile_Level1 - 3. Whiteboards below are refused at Top >=
                                        ' Tile_Level1 - 3, so a Top exactly equal to Tile_Level1 -
                                        ' 3 is refused for both kinds.
                                        If cTile(index).Top > Tile_Level1 - 3 Then
                                            Return True
                                        Else
                                            Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then

                                        ' Whiteboards are the mirror case of power/comm tiles. Any
                                        ' Top at or beyond Tile_Level1 - 3 counts as level 1 and
                                        ' is refused with a message, and anything lower is
                                        ' accepted.
                                        If cTile(index).Top >= Tile_Level1 - 3 Then
                                            Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                            Return False
                                        Else
                                            Return True
                                        End If

                                    Else
                                        ' Other tiles on PH_36 need only Top strictly above
                                        ' Tile_Level2. No upper bound is applied, and a failure
                                        ' gives no message.
                                        If cTile(index).Top > Tile_Level2 Then
                                            Return True
                                        Else
                                            Return False
                                        End If

                                    End If
                                Case cTLEPanel.PanelHeights.PH_42
                                    ' On a Segmented PH_42 panel, all eight glazed types, corridor
                                    ' or not, share the level-2 band regardless of frame style.
                                    If cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed Or cTile(index).Type = TileTypes.Architectural_Glazed _
                                         Or cTile(index).Type = TileTypes.Architectural_Glazed_Corridor Or cTile(index).Type = TileTypes.Double_Architectural_Glazed Or cTile(index).Type = TileTypes.Double_Architectural_Glazed_Corridor _
                                         Or cTile(index).Type = TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TileTypes.Glazed_Corridor Then
                                        If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                            Return True
                                        Else
                                            Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then

                                        ' Whiteboards on PH_42 use a half-open window shifted down
                                        ' by 3: from Tile_Level2 - 3 inclusive to Tile_Level1 - 3
                                        ' exclusive. For example, with levels 40 and 100 that is
                                        ' 37 up to, but not including, 97.
                                        If (cTile(index).Top >= Tile_Level2 - 3 And cTile(index).Top < Tile_Level1 - 3) Then
                                            Return True
                                        Else
                                            Return False
                                        End If

                                    Else
                                        ' Remaining types on PH_42 need Top strictly above
                                        ' Tile_Level2 - 3, with no upper bound.
                                        If cTile(index).Top > Tile_Level2 - 3 Then
                                            Return True
                                        Else
                                            Return False
                                        End If

                                    End If
                                Case cTLEPanel.PanelHeights.PH_51
                                    ' Power/comm tiles on a Segmented PH_51 panel need only Top at
                                    ' or above Tile_Level2. There is no upper limit, which is why
                                    ' the message names both level 1 and level 2.
                                    If cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm _
                                            Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW _
                                            Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                                        If cTile(index).Top >= Tile_Level2 Then
                                            Return True
                                        Else
                                            Status_Text_Icon(StatusBar, "Only can be placed at level 1 or 2.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TileTypes.Glazed_Corridor _
                                    Or cTile(index).Type = TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TileTypes.Architectural_Glazed_Corridor Then
                                        ' Glazed corridor tiles on PH_51 are limited to the
                                        ' inclusive level-2 band.
                                        If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                            Return True
                                        Else
                                            Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed _
                                    Or cTile(index).Type = TileTypes.Architectural_Glazed Or cTile(index).Type = TileTypes.Double_Architectural_Glazed Then
                                        ' On PH_51, W-framed glazed tiles keep to the level-2
                                        ' band. Other frame styles may go down to Tile_Level3, and
                                        ' the upper bound of Tile_Level1 - 18 stays inclusive.
                                        If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                            If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                                Return True
                                            Else
                                                Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                                Return False
                                            End If
                                        Else
                                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top <= Tile_Level1 - 18 Then
                                                Return True
                                            Else
                                                Status_Text_Icon(StatusBar, "Only can be placed at level 2 or 3.", My.Resources.Button_Red, 0)
                                                Return False
                                            End If
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                        ' Whiteboard handling on PH_51 is the same as on PH_36:
                                        ' refuse at or beyond Tile_Level1 - 3 with a message, and
                                        ' accept everywhere else.
                                        If cTile(index).Top >= Tile_Level1 - 3 Then
                                            Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                            Return False
                                        Else
                                            Return True
                                        End If
                                    Else
                                        ' Other tiles on PH_51 need Top strictly above
                                        ' Tile_Level3, with no upper bound and no message.
                                        If cTile(index).Top > Tile_Level3 Then
                                            Return True
                                        Else
                                            Return False
                                        End If
                                    End If
                                Case cTLEPanel.PanelHeights.PH_66
                                    ' Power/comm tiles on a Segmented PH_66 panel use the same Top
                                    ' >= Tile_Level2 test as on PH_51. A failure here returns
                                    ' False without the status message PH_51 shows.
                                    If cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm _
                                    Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Metal_PowerComm_CW _
                                    Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                                        If cTile(index).Top >= Tile_Level2 Then
                                            Return True
                                        Else
                                            Return False
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed Or cTile(index).Type = TileTypes.Architectural_Glazed _
                                    Or cTile(index).Type = TileTypes.Double_Architectural_Glazed Then
                                        ' On PH_66, W-framed glazed tiles stay in the level-2
                                        ' band. Other frame styles reach down to Tile_Level4, the
                                        ' widest glazed band in this method.
                                        If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                            If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 - 18 Then
                                                Return True
                                            Else
                                                Status_Text_Icon(StatusBar, "Only can be placed at level 2.", My.Resources.Button_Red, 0)
                                                Return False
                                            End If
                                        Else
                                            If cTile(index).Top >= Tile_Level4 And cTile(index).Top <= Tile_Level1 - 18 Then
                                                Return True
                                            Else
                                                Status_Text_Icon(StatusBar, "Only can be placed at level 2, 3 or 4.", My.Resources.Button_Red, 0)
                                                Return False
                                            End If
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TileTypes.Glazed_Corridor _
                                    Or cTile(index).Type = TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TileTypes.Architectural_Glazed_Corridor Then
                                        ' Glazed corridor tiles on PH_66 may go down to
                                        ' Tile_Level3, inclusive at both ends, one level lower
                                        ' than on PH_51.
                                        If cTile(index).Top >= Tile_Level3 And cTile(index).Top <= Tile_Level1 - 18 Then
                                            Return True
                                        Else
                                            Status_Text_Icon(StatusBar, "Only can be placed at level 2 or 3.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If
                                    ElseIf cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                        ' Whiteboards on PH_66 follow the same level-1 refusal as
                                        ' on PH_36 and PH_51.
                                        If cTile(index).Top >= Tile_Level1 - 3 Then
                                            Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                            Return False
                                        Else
                                            Return True
                                        End If
                                    Else
                                        ' Any other tile type on a Segmented PH_66 panel is
                                        ' accepted with no position check.
                                        Return True
                                    End If
                            End Select
                        Else
                            ' A panel type that is not Standard, SegmentedRail, Semi_Segmented or
                            ' Segmented cannot hold an unstacked 15-height tile.
                            Return False
                        End If
                    End If

                Case TileHeights.TH_21
                    ' The 21-height helper always receives the stack level, including zero, in the
                    ' same way as the 12-height check.
                    Return Check21HeightTilePlacement(index, cTile(index).StackOnLevel)

                Case TileHeights.TH_24
                    ' The 24-height helper likewise receives StackOnLevel unconditionally and
                    ' handles both the stacked and the unstacked case.
                    Return Check24HeightTilePlacement(index, cTile(index).StackOnLevel)

                Case TileHeights.TH_30
                    ' A stacked 30-height tile is passed to its add-on helper. The inline rules
                    ' below cover only unstacked 30-height tiles, and a panel type outside the
                    ' four branches ends the If without a Return, giving False.
                    If cTile(index).StackOnLevel > 0 Then
                        Return Check30HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                    Else
                        If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                            Select Case cTile(index).Type
                                ' On a Standard panel, glazed corridor tiles of height 30 are
                                ' refused outright.
                                Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                    Return False
                                Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                    ' W-framed glazed tiles are refused. For other frames, PH_36,
                                    ' PH_42 and PH_51 are refused, and any height not listed
                                    ' leaves the Select and yields False, so only PH_66 can pass.
                                    If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                        Return False
                                    Else
                                        Select Case cPanel(0).pHeight
                                            Case cTLEPanel.PanelHeights.PH_36, cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                                                Return False
                                            Case cTLEPanel.PanelHeights.PH_66
                                                ' On Standard PH_66 both bounds are strict: Top must
                                                ' lie above Tile_Level2 and below Tile_Level1 - 18.
                                                ' This is tighter than the 15-height rule, which
                                                ' allows Top to equal Tile_Level1 - 18.
                                                If cTile(index).Top > Tile_Level2 And cTile(index).Top < Tile_Level1 - 18 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                        End Select
                                    End If

                                Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm, TileTypes.Metal_PowerComm,
                                     TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                    ' The panel height is compared numerically with 91, so the
                                    ' result depends on the values behind the PanelHeights
                                    ' members. When the height is above 91, a power/comm tile
                                    ' passes only at or beyond Tile_Level1.
                                    If cPanel(0).pHeight <= 91 Then
                                        Return False
                                    Else
                                        If cTile(index).Top < Tile_Level1 Then
                                            Return False
                                        Else
                                            Return True
                                        End If
                                    End If

                                Case Else
                                    ' The other tiles on a Standard panel are split by a numeric
                                    ' height test against 135. At or below it, a tile must be
                                    ' strictly beyond Tile_Level1 and must not be a whiteboard.
                                    If cPanel(0).pHeight <= 135 Then
                                        If cTile(index).Top > Tile_Level1 Then
                                            If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                                Return False
                                            Else
                                                Return True
                                            End If
                                        Else
                                            Return False
                                        End If

                                    Else
                                        ' On taller Standard panels, whiteboards are refused at or
                                        ' beyond Tile_Level1 - 3 and accepted below it. Other
                                        ' types need only Top strictly above Tile_Level2 - 3.
                                        If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                            If cTile(index).Top >= Tile_Level1 - 3 Then
                                                Return False
                                            Else
                                                Return True
                                            End If

                                        Else
                                            If cTile(index).Top > Tile_Level2 - 3 Then
                                                Return True
                                            Else
                                                Return False
                                            End If
                                        End If
                                    End If
                            End Select
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                            ' A Semi_Segmented panel refuses every glazed 30-height tile, corridor
                            ' or not, and shows the message naming 30'' glazed elements.
                            If cTile(index).Type = TileTypes.Double_Architectural_Glazed Or cTile(index).Type = TileTypes.Double_Architectural_Glazed_Corridor _
                            Or cTile(index).Type = TileTypes.Glazed_Corridor Or cTile(index).Type = TileTypes.Double_Glazed_Corridor Or cTile(index).Type = TileTypes.Glazed _
                            Or cTile(index).Type = TileTypes.Double_Glazed Or cTile(index).Type = TileTypes.Architectural_Glazed Or cTile(index).Type = TileTypes.Architectural_Glazed_Corridor Then
                                Status_Text_Icon(StatusBar, "30'' Glazed Elements cannot be placed on the Elevated Panel.", My.Resources.Button_Red, 0)
                                Return False
                            ElseIf cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm _
                              Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW _
                              Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                                ' Power/comm tiles on a Semi_Segmented panel are accepted only at
                                ' Top >= Tile_Level1. Anything lower gets the "upper level"
                                ' message.
                                If cTile(index).Top >= Tile_Level1 Then
                                    Return True
                                Else
                                    Status_Text_Icon(StatusBar, "Power Elements cannot be placed on the upper level of Elevated Panel.", My.Resources.Button_Red, 0)
                                    Return False
                                End If
                            Else
                                ' Other tiles at or beyond Tile_Level1 are accepted unless they
                                ' are whiteboards. A whiteboard there is refused without a
                                ' message.
                                If cTile(index).Top >= Tile_Level1 Then
                                    If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                        Return False
                                    Else
                                        Return True
                                    End If
                                Else
                                    ' Below Tile_Level1 there is a second window, from Tile_Level3
                                    ' inclusive to Tile_Level2 - 22.5 exclusive. For example, with
                                    ' Tile_Level3 = 10 and Tile_Level2 = 60, Tops from 10 up to
                                    ' just under 37.5 pass.
                                    If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 22.5 Then
                                        Return True
                                    Else
                                        Return False
                                    End If
                                End If
                            End If
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                            ' A Segmented PH_30 panel refuses every unstacked 30-height tile
                            ' before the tile type is examined.
                            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                                Return False
                            Else
                                Select Case cTile(index).Type
                                    ' On other Segmented heights, every glazed 30-height tile is
                                    ' refused outright.
                                    Case TileTypes.Glazed, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed,
                                         TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed,
                                         TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed,
                                         TileTypes.Double_Architectural_Glazed_Corridor
                                        Return False

                                    Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm, TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                        ' Power/comm tiles need the panel height value to be at
                                        ' least 108 and Top at or above Tile_Level2. If either
                                        ' test fails, the result is False.
                                        If cPanel(0).pHeight >= 108 Then
                                            If cTile(index).Top >= Tile_Level2 Then
                                                Return True
                                            Else
                                                Return False
                                            End If
                                        Else
                                            Return False
                                        End If

                                    Case Else
                                        ' Remaining types on a PH_42 panel need Top at or above
                                        ' Tile_Level2.
                                        If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                            If cTile(index).Top >= Tile_Level2 Then
                                                Return True
                                            Else
                                                Return False
                                            End If
                                        Else
                                            ' Other heights of 135 and above accept the tile with
                                            ' no position check. Heights below 135, other than
                                            ' PH_42, reach End If without a Return, so the
                                            ' function yields False.
                                            If cPanel(0).pHeight >= 135 Then
                                                Return True
                                            End If

                                        End If

                                End Select
                            End If
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                            ' A SegmentedRail panel with an unstacked 30-height tile is judged by
                            ' tile type alone, and the panel height plays no part.
                            Select Case cTile(index).Type
                                Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm,
                                    TileTypes.International_PowerComm, TileTypes.Metal_PowerComm,
                                    TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW,
                                    TileTypes.Metal_PowerComm_CW

                                    ' Power/comm tiles must sit from Tile_Level4 inclusive up to,
                                    ' but not including, Tile_Level3 - 3.
                                    If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level3 - 3 Then
                                        Return True
                                    Else
                                        Return False
                                    End If

                                Case TileTypes.Glazed, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed,
                                    TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed,
                                    TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed,
                                    TileTypes.Double_Architectural_Glazed_Corridor
                                    ' Every glazed type, corridor or not, is refused on a
                                    ' SegmentedRail panel at this height.
                                    Return False

                                Case Else
                                    ' Other tiles may use either of two windows: strictly between
                                    ' Tile_Level2 and Tile_Level1 - 3, or the same Tile_Level4 to
                                    ' Tile_Level3 - 3 window used by power/comm tiles. A Top
                                    ' outside both is refused silently.
                                    If cTile(index).Top > Tile_Level2 And cTile(index).Top < Tile_Level1 - 3 Then
                                        Return True
                                    ElseIf cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level3 - 3 Then
                                        Return True
                                    Else
                                        Return False
                                    End If

                            End Select

                        End If
                    End If

                Case TileHeights.TH_36
                    ' A 36-height tile is delegated with only its index, so any stack level must
                    ' be read inside the helper.
                    Return Check36HeightTilePlacement(index)

                Case TileHeights.TH_45
                    ' A 45-height tile is likewise delegated with only its index.
                    Return Check45HeightTilePlacement(index)

                Case TileHeights.TH_60
                    ' A 60-height tile is delegated with only its index, and this is the last
                    ' height this method handles.
                    Return Check60HeightTilePlacement(index)

            End Select
        Else
            ' This branch is reached only for the eight baseboard and floor-flush types screened
            ' out at the top. It rejects them without checking height or position.
            Return False
        End If

    End Function

#End Region

End Class
