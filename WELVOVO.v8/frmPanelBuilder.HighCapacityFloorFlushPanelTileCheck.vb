' Decides whether the tile at cTile(index) may stay where it sits on the panel, returning True to
' accept the placement and False to refuse it. The tile's height picks the path. Most heights go
' to a per-height Check helper, and stacked 9-, 15- and 30-height tiles go to their _AddOn
' variants. Unstacked 15- and 30-height tiles are judged here from the first panel's type and
' height, the tile's type and frame style, and where its Top falls against the Tile_Level marks.
' Some refusals also post a red status message; any branch that ends without a Return yields
' False, the default for a Boolean function.
#Region "Imports"


Imports Microsoft.VisualBasic.Devices
Imports WELVOVO.v8.frmPanelBuilder
Imports JalmeVo

#End Region 'Imports

Partial Public Class frmPanelBuilder
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' Reads only cTile(index) and cPanel(0), so every panel-dependent rule here is decided by the
    ''' first panel alone. The caller gets a plain True or False. Where the reason is worth showing,
    ''' a refusal also sends text with the red button resource to mPanelBuilder.Status_Text_Icon
    ''' before returning. Many refusals return False without any message, so callers should not
    ''' assume the status bar always explains a False.
    ''' </summary>
    Private Function CheckTilePlacedOnHighCapacityFloorFlushPanel(index As Integer) As Boolean

        ' TileHeight is the only first-level switch. Heights with a helper return that helper's
        ' answer unchanged. Only TH_15 and TH_30 carry their own inline rules, and any height not
        ' listed reaches Case Else and is refused.
        Select Case cTile(index).TileHeight

            Case TLEPAD.TileHeights.TH_5
                ' A 5-height tile is checked only by CheckBaseboardPlacement. Neither StackOnLevel
                ' nor the panel type is looked at here.
                Return CheckBaseboardPlacement(index)

            Case TLEPAD.TileHeights.TH_6
                Return Check6HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_9

                ' A positive StackOnLevel sends the tile to the add-on check together with that
                ' level. Zero or a negative value is treated as an unstacked tile placed directly
                ' on the panel.
                If cTile(index).StackOnLevel > 0 Then
                    Return Check9HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                Else
                    Return Check9HeightTilePlacement(index)
                End If

            Case TLEPAD.TileHeights.TH_12
                ' Unlike the 9- and 15-height cases, 12-, 21- and 24-height tiles always pass
                ' StackOnLevel through, even when it is zero. Their helpers therefore handle both
                ' the stacked and the unstacked case.
                Return Check12HeightTilePlacement(index, cTile(index).StackOnLevel)

            Case TLEPAD.TileHeights.TH_15

                If cTile(index).StackOnLevel > 0 Then
                    ' Stacked 15-height tiles skip every panel-type rule below. The add-on
                    ' helper's answer is final.
                    Return Check15HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                Else

                    ' Unstacked 15-height rules split first by the panel type of cPanel(0). A
                    ' panel type not named in this Select ends the Select without a Return, so the
                    ' function yields False with no message.
                    Select Case cPanel(0).Type

                        Case cTLEPanel.PanelTypes.Standard

                            ' For a Standard panel, only the PH_51 height has placement rules.
                            ' Every other height falls to Case Else and is refused silently.
                            Select Case cPanel(0).pHeight

                                Case cTLEPanel.PanelHeights.PH_51
                                    ' On a Standard PH_51 panel, power/comm tiles (plain and _CW)
                                    ' and all corridor glazed tiles are refused outright with the
                                    ' floor-flush message. This happens before any position is
                                    ' looked at, so moving such a tile cannot make it valid.
                                    If cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Fabric_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.International_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or
                                            cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or
                                            cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Or
                                            cTile(index).Type = TLEPAD.TileTypes.Glazed_Corridor Or
                                            cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or
                                            cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or
                                            cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Then

                                        mPanelBuilder.Status_Text_Icon(StatusBar, "Cannot be applied to High-Capacity Floor-Flush Panel.", My.Resources.Button_Red, 0)

                                        Return False

                                    Else

                                        ' Non-corridor glazed tiles get one extra gate. A W frame
                                        ' style is refused with the same message, and any other
                                        ' frame style goes on to the same position band as
                                        ' ordinary tiles.
                                        If cTile(index).Type = TLEPAD.TileTypes.Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or
                                            cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Then

                                            If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then

                                                mPanelBuilder.Status_Text_Icon(StatusBar, "Cannot be applied to High-Capacity Floor-Flush Panel.", My.Resources.Button_Red, 0)

                                                Return False
                                            Else
                                                ' The accepted band runs from Tile_Level2 inclusive
                                                ' up to, but not including, Tile_Level1 + 18. A Top
                                                ' exactly equal to Tile_Level1 + 18 is refused,
                                                ' while a Top just below it passes. A refusal here
                                                ' posts no message.
                                                If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 + 18 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                            End If
                                        Else
                                            ' Same band as for non-W glazed tiles. Every tile type
                                            ' not refused above lands here, so on Standard PH_51
                                            ' the only thing that matters for them is position.
                                            If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 + 18 Then
                                                Return True
                                            Else
                                                Return False
                                            End If
                                        End If
                                    End If

                                Case Else

                                    Return False

                            End Select

                        ' SegmentedRail panels switch on tile type instead of panel height. The
                        ' panel height is still compared numerically against 135 inside some
                        ' cases.
                        Case cTLEPanel.PanelTypes.SegmentedRail

                            Select Case cTile(index).Type

                                ' Power/comm tiles and all corridor glazed tiles form one group
                                ' here. They share a single rule that depends on panel height and
                                ' then on a band below Tile_Level2.
                                Case TLEPAD.TileTypes.Acoustic_PowerComm,
                                    TLEPAD.TileTypes.Fabric_PowerComm,
                                    TLEPAD.TileTypes.Wood_PowerComm,
                                    TLEPAD.TileTypes.International_PowerComm,
                                    TLEPAD.TileTypes.Glazed_Corridor,
                                    TLEPAD.TileTypes.Double_Glazed_Corridor,
                                    TLEPAD.TileTypes.Architectural_Glazed_Corridor,
                                    TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor,
                                    TLEPAD.TileTypes.Metal_PowerComm,
                                    TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                                    TLEPAD.TileTypes.Laminate_PowerComm,
                                    TLEPAD.TileTypes.Laminate_PowerComm_CW,
                                    TLEPAD.TileTypes.Metal_PowerComm_CW

                                    ' A panel height of 135 or less refuses this group outright.
                                    ' Only taller SegmentedRail panels can take these tiles, and
                                    ' the refusal carries no message.
                                    If cPanel(0).pHeight <= 135 Then
                                        Return False
                                    Else
                                        ' On a taller panel, the tile must start at or above
                                        ' Tile_Level3 and below Tile_Level2 - 3. When it misses,
                                        ' the If ends without a Return and the function falls
                                        ' through to False.
                                        If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                                            Return True
                                        End If
                                    End If

                                Case TLEPAD.TileTypes.Glazed,
                                    TLEPAD.TileTypes.Double_Glazed,
                                    TLEPAD.TileTypes.Architectural_Glazed,
                                    TLEPAD.TileTypes.Double_Architectural_Glazed

                                    ' On a low panel (height 135 or less), non-corridor glazed
                                    ' tiles are allowed only when their frame style is not W. For
                                    ' those tiles, the band is Tile_Level3 up to Tile_Level2 - 3.
                                    ' A W frame on a low panel, or a position outside the band,
                                    ' falls through to False silently.
                                    If cPanel(0).pHeight <= 135 Then
                                        If cTile(index).TileFrameStyle <> TLEPAD.TileFrameStyles.W Then
                                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                                                Return True
                                            End If
                                        End If
                                    Else
                                        ' On taller panels the W frame is allowed, and its band
                                        ' starts 3 below Tile_Level3. For example, a Top of
                                        ' Tile_Level3 - 2 passes for a W frame, but the same Top
                                        ' would fail the non-W check just below. A W frame outside
                                        ' its band gets the "level 3" message.
                                        If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then
                                            If cTile(index).Top >= Tile_Level3 - 3 And cTile(index).Top < Tile_Level2 - 3 Then
                                                Return True
                                            Else
                                                mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 3.", My.Resources.Button_Red, 0)
                                                Return False
                                            End If
                                        Else
                                            ' Non-W glazed tiles on taller panels may sit in
                                            ' either of two bands. The first is Tile_Level3 to
                                            ' Tile_Level2 - 3. The second is Tile_Level4 to
                                            ' Tile_Level2 - 18. Either match accepts the tile.
                                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                                                Return True
                                            Else
                                                If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level2 - 18 Then
                                                    Return True
                                                Else
                                                    Return False
                                                End If
                                            End If
                                        End If
                                    End If

                                Case Else

                                    ' Every other tile type on a SegmentedRail panel uses the same
                                    ' two bands as non-W glazed tiles on tall panels, but with no
                                    ' panel-height condition. A miss on both bands returns False
                                    ' without a message.
                                    If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                                        Return True
                                    Else
                                        If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level2 - 18 Then
                                            Return True
                                        Else
                                            Return False
                                        End If
                                    End If

                            End Select

                        Case cTLEPanel.PanelTypes.Semi_Segmented

                            ' Semi_Segmented panels switch on tile type only; panel height plays
                            ' no part for 15-height tiles here. Every refusal in this block is
                            ' silent and comes from falling off the end of the function.
                            Select Case cTile(index).Type

                                Case TLEPAD.TileTypes.Acoustic_PowerComm,
                                    TLEPAD.TileTypes.Fabric_PowerComm,
                                    TLEPAD.TileTypes.Wood_PowerComm,
                                    TLEPAD.TileTypes.International_PowerComm,
                                    TLEPAD.TileTypes.Glazed_Corridor,
                                    TLEPAD.TileTypes.Double_Glazed_Corridor,
                                    TLEPAD.TileTypes.Architectural_Glazed_Corridor,
                                    TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor,
                                    TLEPAD.TileTypes.Metal_PowerComm,
                                    TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                                    TLEPAD.TileTypes.Laminate_PowerComm,
                                    TLEPAD.TileTypes.Laminate_PowerComm_CW,
                                    TLEPAD.TileTypes.Metal_PowerComm_CW

                                    ' Power/comm and corridor glazed tiles must lie between
                                    ' Tile_Level2 and Tile_Level1. Both ends are inclusive here,
                                    ' so a Top exactly at Tile_Level1 passes, unlike the other
                                    ' Semi_Segmented bands, which stop 3 short of Tile_Level1.
                                    If cTile(index).Top >= Tile_Level2 And cTile(index).Top <= Tile_Level1 Then
                                        Return True
                                    End If

                                Case TLEPAD.TileTypes.Glazed,
                                    TLEPAD.TileTypes.Double_Glazed,
                                    TLEPAD.TileTypes.Architectural_Glazed,
                                    TLEPAD.TileTypes.Double_Architectural_Glazed

                                    ' For non-corridor glazed tiles, the frame style moves the
                                    ' lower bound. A W frame must start at Tile_Level2 or above,
                                    ' while other frames may start as low as Tile_Level3. Both
                                    ' stop below Tile_Level1 - 3.
                                    If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then
                                        If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 - 3 Then
                                            Return True
                                        End If
                                    Else
                                        If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level1 - 3 Then
                                            Return True
                                        End If
                                    End If

                                Case Else

                                    ' All remaining tile types use the wider band, from
                                    ' Tile_Level3 up to just under Tile_Level1 - 3.
                                    If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level1 - 3 Then
                                        Return True
                                    End If

                            End Select

                        Case cTLEPanel.PanelTypes.Segmented

                            ' Segmented panels switch on the first panel's height. Only PH_36,
                            ' PH_42, PH_51 and PH_66 have rules; any other height ends the Select
                            ' and the tile is refused.
                            Select Case cPanel(0).pHeight

                                Case cTLEPanel.PanelHeights.PH_36

                                    ' On PH_36, corridor glazed tiles need a Top at or above
                                    ' Tile_Level1 and otherwise get the "level 1" message. No
                                    ' upper limit is checked.
                                    If cTile(index).Type = TLEPAD.TileTypes.Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or
                                      cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Then

                                        If cTile(index).Top >= Tile_Level1 Then
                                            Return True
                                        Else
                                            mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If

                                    Else
                                        If cTile(index).Type = TLEPAD.TileTypes.Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or
                                            cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Then
                                            ' Non-corridor glazed tiles with a W frame follow the
                                            ' same level-1 rule. Any other frame style is accepted
                                            ' at any Top.
                                            If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then
                                                If cTile(index).Top >= Tile_Level1 Then
                                                    Return True
                                                Else
                                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                                    Return False
                                                End If
                                            Else
                                                Return True
                                            End If
                                        Else

                                            ' The listed power/comm tiles also need Tile_Level1 or
                                            ' above on PH_36, and get the level-1 message when
                                            ' lower.
                                            If cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or
                                            cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm Or
                                            cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.International_PowerComm Then
                                                If cTile(index).Top >= Tile_Level1 Then
                                                    Return True
                                                Else
                                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                                    Return False
                                                End If
                                            Else
                                                ' Whiteboards must sit from Tile_Level2 - 3 up to
                                                ' just under Tile_Level1 - 3, and a miss gives no
                                                ' message. Any type not matched by the lists above
                                                ' is accepted with no position check at all.
                                                If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                                    If cTile(index).Top >= Tile_Level2 - 3 And cTile(index).Top < Tile_Level1 - 3 Then
                                                        Return True
                                                    Else
                                                        Return False
                                                    End If
                                                Else
                                                    Return True
                                                End If
                                            End If
                                        End If
                                    End If

                                Case cTLEPanel.PanelHeights.PH_42

                                    ' On PH_42, whiteboards use the same band as on PH_36. Every
                                    ' other type must have a Top of at least Tile_Level2, or it is
                                    ' refused silently.
                                    If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                        If cTile(index).Top >= Tile_Level2 - 3 And cTile(index).Top < Tile_Level1 - 3 Then
                                            Return True
                                        Else
                                            Return False
                                        End If
                                    Else
                                        If cTile(index).Top >= Tile_Level2 Then
                                            If cTile(index).Type = TLEPAD.TileTypes.Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or
                                                cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Then

                                                ' At or above Tile_Level2 on PH_42, non-corridor
                                                ' glazed tiles pass only with a W frame. This is the
                                                ' reverse of PH_36 and PH_66, where the W frame is
                                                ' the restricted one. Corridor glazed and power/comm
                                                ' tiles have no special case here and pass on
                                                ' position alone.
                                                If cTile(index).TileFrameStyle <> TLEPAD.TileFrameStyles.W Then
                                                    Return False
                                                Else
                                                    Return True
                                                End If
                                            Else
                                                Return True
                                            End If
                                        Else
                                            Return False
                                        End If
                                    End If

                                Case cTLEPanel.PanelHeights.PH_51

                                    If cTile(index).Type = TLEPAD.TileTypes.Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or
                                        cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Then

                                        ' On PH_51, the lower limit rises to Tile_Level2 for
                                        ' corridor glazed tiles, and the message names levels 1
                                        ' and 2 as the allowed places.
                                        If cTile(index).Top >= Tile_Level2 Then
                                            Return True
                                        Else
                                            mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                            Return False
                                        End If
                                    Else

                                        If cTile(index).Type = TLEPAD.TileTypes.Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or
                                            cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Then

                                            ' A W-framed glazed tile needs Tile_Level2 or above
                                            ' and gets the "level 1, 2" message otherwise. Other
                                            ' frame styles are accepted anywhere on PH_51.
                                            If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then

                                                If cTile(index).Top >= Tile_Level2 Then
                                                    Return True
                                                Else
                                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                    Return False
                                                End If
                                            Else
                                                Return True
                                            End If

                                        Else
                                            If cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW _
                                                Or cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm _
                                                Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm _
                                                Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.International_PowerComm Then

                                                ' The listed power/comm tiles share the Tile_Level2
                                                ' floor and the same message on PH_51.
                                                If cTile(index).Top >= Tile_Level2 Then
                                                    Return True
                                                Else
                                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                    Return False
                                                End If
                                            Else
                                                If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                                    ' Here the whiteboard rule is inverted compared with
                                                    ' PH_36 and PH_42: there is no lower band. Any Top
                                                    ' at or above Tile_Level1 - 3 is refused with a
                                                    ' message, and everything below is accepted. For
                                                    ' example, a Top of Tile_Level1 - 4 passes, while
                                                    ' Tile_Level1 - 3 fails.
                                                    If cTile(index).Top >= Tile_Level1 - 3 Then
                                                        mPanelBuilder.Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                                        Return False
                                                    Else
                                                        Return True
                                                    End If
                                                Else
                                                    Return True
                                                End If
                                            End If
                                        End If
                                    End If

                                Case cTLEPanel.PanelHeights.PH_66

                                    ' On PH_66, the corridor glazed tiles and the whole power/comm
                                    ' list (Fabric_PowerComm included this time) share one rule.
                                    If cTile(index).Type = TLEPAD.TileTypes.Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or
                                        cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Or
                                        cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Fabric_PowerComm Or
                                        cTile(index).Type = TLEPAD.TileTypes.Wood_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.International_PowerComm Or
                                        cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm Or cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm Or
                                        cTile(index).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or
                                        cTile(index).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Then

                                        ' The check is strictly greater than Tile_Level3, so a Top
                                        ' exactly at Tile_Level3 is refused. A refusal falls
                                        ' through to the end of the function and posts no message.
                                        If cTile(index).Top > Tile_Level3 Then Return True

                                    Else
                                        If cTile(index).Type = TLEPAD.TileTypes.Glazed Or cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or
                                            cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Then

                                            ' A W-framed glazed tile on PH_66 also needs Top
                                            ' strictly above Tile_Level3. Any other frame style is
                                            ' accepted without a position check.
                                            If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then
                                                If cTile(index).Top > Tile_Level3 Then
                                                    Return True
                                                End If
                                            Else
                                                Return True
                                            End If
                                        Else
                                            If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                                ' Whiteboards on PH_66 follow the PH_51 rule:
                                                ' refused with a message from Tile_Level1 - 3
                                                ' upward, accepted below it. All remaining types are
                                                ' accepted.
                                                If cTile(index).Top >= Tile_Level1 - 3 Then
                                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                                    Return False
                                                Else
                                                    Return True
                                                End If
                                            Else
                                                Return True
                                            End If
                                        End If
                                    End If

                            End Select

                    End Select

                End If

            Case TLEPAD.TileHeights.TH_20
                ' From here the heights 20, 24, 21 and 29 are delegated. The 24 and 21 helpers
                ' also receive StackOnLevel, while the 20 and 29 helpers get only the index.
                Return Check20HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_24
                Return Check24HeightTilePlacement(index, cTile(index).StackOnLevel)

            Case TLEPAD.TileHeights.TH_21
                Return Check21HeightTilePlacement(index, cTile(index).StackOnLevel)

            Case TLEPAD.TileHeights.TH_29
                Return Check29HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_30

                ' As with 15-height tiles, a positive StackOnLevel hands the whole decision to the
                ' add-on helper. The panel rules below apply only to tiles placed directly on the
                ' panel.
                If cTile(index).StackOnLevel > 0 Then
                    Return Check30HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                Else

                    ' Unstacked 30-height tiles branch on panel type through an If/ElseIf chain. A
                    ' panel type outside these four has no Else, so it ends with the default
                    ' False.
                    If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then

                        Select Case cTile(index).Type

                            Case TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed_Corridor,
                                TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor

                                ' Corridor glazed tiles are refused on PH_36 Standard panels. On
                                ' other heights they need Top strictly above Tile_Level1. The
                                ' empty Else does nothing, so a miss falls through to False.
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                                    Return False
                                Else
                                    If cTile(index).Top > Tile_Level1 Then
                                        Return True
                                    Else
                                    End If
                                End If

                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed,
                                TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Architectural_Glazed

                                ' W-framed glazed tiles follow the corridor rule: refused on
                                ' PH_36, and otherwise Top must be strictly above Tile_Level1.
                                If cTile(index).TileFrameStyle = TLEPAD.TileFrameStyles.W Then
                                    If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                                        Return False
                                    Else
                                        If cTile(index).Top > Tile_Level1 Then
                                            Return True
                                        Else
                                        End If
                                    End If
                                Else
                                    ' Non-W glazed tiles use >= Tile_Level1 on the three lower
                                    ' heights, so the exact level is allowed. On PH_66 the bar
                                    ' moves to strictly above Tile_Level2. Any other panel height
                                    ' ends the Select and yields False.
                                    Select Case cPanel(0).pHeight

                                        Case cTLEPanel.PanelHeights.PH_36, cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                                            If cTile(index).Top >= Tile_Level1 Then
                                                Return True
                                            Else
                                            End If

                                        Case cTLEPanel.PanelHeights.PH_66
                                            If cTile(index).Top > Tile_Level2 Then
                                                Return True
                                            Else
                                            End If

                                    End Select
                                End If

                            Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm,
                                TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm,
                                TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                                TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW,
                                TLEPAD.TileTypes.Metal_PowerComm_CW

                                ' Power/comm tiles on a Standard panel need Top at or above
                                ' Tile_Level1, whatever the panel height.
                                If cTile(index).Top >= Tile_Level1 Then
                                    Return True
                                Else
                                End If

                            Case Else

                                ' The remaining types use a strict comparison. Panels of height
                                ' 135 or less need Top above Tile_Level1, and taller panels need
                                ' Top above Tile_Level2.
                                If cPanel(0).pHeight <= 135 Then
                                    If cTile(index).Top > Tile_Level1 Then
                                        Return True
                                    Else
                                    End If
                                Else
                                    If cTile(index).Top > Tile_Level2 Then
                                        Return True
                                    Else
                                    End If
                                End If

                        End Select

                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then

                        ' On Semi_Segmented panels, a Top at or above Tile_Level1 accepts every
                        ' type except the whiteboards. Below that, only the band from Tile_Level3
                        ' to Tile_Level2 - 22.5 is considered.
                        If cTile(index).Top >= Tile_Level1 Then
                            If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                Return False
                            Else
                                Return True
                            End If
                        Else

                            ' The fractional offset means the upper bound can fall between whole
                            ' Top values. A tile just below Tile_Level2 - 22.5 is inside the band,
                            ' while one at that value is outside and refused.
                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 22.5 Then

                                Select Case cTile(index).Type

                                    ' Inside the lower band, power/comm and all glazed tiles,
                                    ' corridor or not, are refused. Every other type is accepted.
                                    Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm,
                                         TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm,
                                         TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor,
                                         TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor,
                                         TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor,
                                         TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor,
                                         TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                                         TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW,
                                         TLEPAD.TileTypes.Metal_PowerComm_CW
                                        Return False

                                    Case Else
                                        Return True

                                End Select
                            Else
                                Return False
                            End If
                        End If

                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ' changes for PH_30 Segmented Panel implementaion
                        If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                            Return False
                        End If


                        ' Past the PH_30 check, Segmented panels refuse every glazed type,
                        ' corridor or not, at any position.
                        Select Case cTile(index).Type

                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor,
                                TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor,
                                TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor,
                                TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                Return False


                            Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm,
                                TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm,
                                TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                                TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW,
                                TLEPAD.TileTypes.Metal_PowerComm_CW
                                ' Power/comm tiles need Top strictly above Tile_Level2, whatever
                                ' the panel height.
                                If cTile(index).Top > Tile_Level2 Then
                                    Return True
                                Else
                                    Return False
                                End If


                            Case Else

                                ' Other types depend on the numeric panel height. From 91 to 108
                                ' they need Top above Tile_Level2, and from 135 upward they are
                                ' accepted at any Top. Heights below 91 or between 109 and 134
                                ' match neither branch and yield False.
                                If cPanel(0).pHeight >= 91 And cPanel(0).pHeight <= 108 Then
                                    If cTile(index).Top > Tile_Level2 Then
                                        Return True
                                    Else
                                    End If

                                ElseIf cPanel(0).pHeight >= 135 Then
                                    Return True

                                End If
                        End Select

                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then

                        ' SegmentedRail panels also refuse every glazed type outright for
                        ' 30-height tiles.
                        Select Case cTile(index).Type

                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor,
                                 TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor,
                                 TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor,
                                 TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                Return False

                            Case Else

                                ' Other types are accepted in the upper band: strictly above
                                ' Tile_Level2 and below Tile_Level1 - 3. The lower band,
                                ' Tile_Level4 up to Tile_Level3 - 3, is tried only after the upper
                                ' one fails.
                                If cTile(index).Top > Tile_Level2 And cTile(index).Top < Tile_Level1 - 3 Then
                                    Return True

                                ElseIf cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level3 - 3 Then

                                    ' In the lower band, power/comm tiles are refused while other
                                    ' types pass. A Top in neither band falls through to False.
                                    Select Case cTile(index).Type

                                        Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm,
                                             TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm,
                                             TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                                             TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW,
                                             TLEPAD.TileTypes.Metal_PowerComm_CW
                                            Return False
                                        Case Else
                                            Return True
                                    End Select
                                End If
                        End Select
                    End If

                End If

            Case TLEPAD.TileHeights.TH_35
                ' Heights 35 through 60 are each delegated to their own helper with just the
                ' index. None of them receives StackOnLevel.
                Return Check35HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_36
                Return Check36HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_41
                Return Check41HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_45
                Return Check45HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_50
                Return Check50HeightTilePlacement(index)

            Case TLEPAD.TileHeights.TH_60
                Return Check60HeightTilePlacement(index)

            Case Else
                ' Any TileHeight value not matched above is refused without a message.
                Return False

        End Select

    End Function

#End Region 'Methods

End Class
