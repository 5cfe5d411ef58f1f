Imports WELVOVO.v8.cTLEPanel
Imports WELVOVO.v8.Manager
Imports WELVOVO.v8.TLEPAD

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Signals and States of Tiles"

#Region "Placement Signal"
    ''' <summary>
    ''' Decides whether the tile at cTile(index) may stay where it was dropped. Only the first panel
    ''' entry, cPanel(0), is read. The result is assigned to the function name, so any path that
    ''' assigns nothing returns the Boolean default, False. For example, a TH_15 tile on a Standard
    ''' panel whose height is not PH_51 is refused, as is a tile on a Segmented panel whose height
    ''' is not one of the four tested below. Some refusals also write a red message to StatusBar, so
    ''' the call has a visible side effect; the other refusals are silent.
    ''' </summary>
    Private Function CheckTilePlacedOnUnversal(ByVal index As Integer) As Boolean
        ' Only U-frame panels are handled here. Any other frame style returns False at once, with
        ' no message.
        If cPanel(0).panelFrameStyle <> PanelFrameStyles.U Then
            ' Exit Function is the only early return in the method. Every other path falls out of
            ' the nested Select Case blocks to End Function, so the last value assigned to the
            ' function name is returned. The frame test must stay first so that non-U panels skip
            ' every type and height rule below.
            CheckTilePlacedOnUnversal = False
            Exit Function
        End If
        ' Baseboard and floor-flush tiles, including their corridor variants, are refused on this
        ' frame at every height and level, silently.
        Select Case cTile(index).Type
            ' This type test runs before the height dispatch, so baseboard and floor-flush tiles
            ' never reach any height helper from this method, whatever TileHeight or StackOnLevel
            ' they carry. Adding a type to this list removes it from every height rule below at
            ' once.
            Case TileTypes.BaseBoard, TileTypes.Architectural_FloorFlush, TileTypes.Fabric_FloorFlush, TileTypes.Acoustic_FloorFlush,
            TileTypes.BaseBoard_Corridor, TileTypes.Architectural_FloorFlush_Corridor, TileTypes.Fabric_FloorFlush_Corridor, TileTypes.Acoustic_FloorFlush_Corridor
                ' The type overrides the height. A TH_9 baseboard, for example, is refused here
                ' before any TH_9 rule or helper is considered.
                CheckTilePlacedOnUnversal = False
            Case Else
                ' Every remaining type is routed by TileHeight. Unstacked TH_15 and TH_30 tiles
                ' are judged inline in this method. Every other listed height, and stacked TH_15
                ' and TH_30 tiles, go to a helper whose Boolean is returned unchanged.
                Select Case cTile(index).TileHeight
                    Case TileHeights.TH_6
                        ' TH_6 has a single helper and no stacking split. Only the index is
                        ' passed, so StackOnLevel plays no part in the choice made here.
                        CheckTilePlacedOnUnversal = Check6HeightTilePlacement(index)
                    Case TileHeights.TH_9
                        ' A positive StackOnLevel sends the tile to the _AddOn check with that
                        ' level. Zero or a negative value uses the base check.
                        If cTile(index).StackOnLevel > 0 Then
                            ' Example: a TH_9 tile with StackOnLevel = 2 calls
                            ' Check9HeightTilePlacement_AddOn(index, 2). With StackOnLevel = 0 it
                            ' goes to Check9HeightTilePlacement(index) on the next branch instead.
                            CheckTilePlacedOnUnversal = Check9HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                        Else
                            CheckTilePlacedOnUnversal = Check9HeightTilePlacement(index)
                        End If
                    Case TileHeights.TH_12
                        ' StackOnLevel is passed whatever its value, zero included.
                        CheckTilePlacedOnUnversal = Check12HeightTilePlacement(index, cTile(index).StackOnLevel)
                    ' Only TH_15 and TH_30 carry inline rules for unstacked tiles. Their branches
                    ' are sorted first by panel type, then by pHeight where a height matters, then
                    ' by tile type.
                    Case TileHeights.TH_15
                        ' Same split as TH_9: a positive StackOnLevel goes to the _AddOn check,
                        ' and the rest are judged inline below.
                        If cTile(index).StackOnLevel > 0 Then
                            ' Example: a TH_15 tile with StackOnLevel = 1 is decided entirely by
                            ' Check15HeightTilePlacement_AddOn. None of the panel-type rules
                            ' written below apply to it.
                            CheckTilePlacedOnUnversal = Check15HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                        Else
                            ' Panel types are tried in the order Standard, SegmentedRail,
                            ' Semi_Segmented, Segmented. A panel of any other type matches none of
                            ' these branches, assigns nothing and so returns False with no
                            ' message.
                            If cPanel(0).Type = PanelTypes.Standard Then
                                If cPanel(0).pHeight = PanelHeights.PH_51 Then
                                    ' On a Standard PH_51 panel, power/comm and corridor glazed
                                    ' tiles are refused outright. Other types must sit in the
                                    ' level 2 window.
                                    Select Case cTile(index).Type
                                        ' This group holds thirteen types: four power/comm, four
                                        ' corridor glazed and five more power/comm variants. The
                                        ' same group appears again in several branches below, and
                                        ' each copy would need the same change if the group grows.
                                        Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                        TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor,
                                        TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                            ' No Top is consulted, so the refusal holds at every
                                            ' level and shows no message.
                                            CheckTilePlacedOnUnversal = False
                                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                            ' W-frame glazed tiles are refused on this panel.
                                            ' Other frame styles use the same window as the
                                            ' remaining types.
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                CheckTilePlacedOnUnversal = False
                                            Else
                                                ' Each level window has an inclusive lower bound and
                                                ' an exclusive upper bound, with 3 taken off the
                                                ' upper bound. With Tile_Level2 = 100 and
                                                ' Tile_Level1 = 160, a Top from 100 up to but not
                                                ' including 157 passes, and 157 fails.
                                                If cTile(index).Top >= Tile_Level2 And cTile(index).Top < (Tile_Level1 - 3) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    ' No refusal in this Standard PH_51 branch calls
                                                    ' Status_Text_Icon, so the user is given no reason.
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            End If
                                        Case Else
                                            ' This test is identical to the non-W glazed test
                                            ' above, so whiteboards and every type not named in
                                            ' this Select share that window. With Tile_Level2 =
                                            ' 100, a Top of exactly 100 passes because the lower
                                            ' bound is inclusive, and 99 fails.
                                            If cTile(index).Top >= Tile_Level2 And cTile(index).Top < (Tile_Level1 - 3) Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                    End Select
                                End If
                            ElseIf cPanel(0).Type = PanelTypes.SegmentedRail Then
                                ' On SegmentedRail panels, the tile group decides which windows
                                ' apply, and pHeight matters only through the numeric threshold of
                                ' 135. For the examples below, take Tile_Level1 = 160, Tile_Level2
                                ' = 100, Tile_Level3 = 40 and Tile_Level4 = 10. A window such as
                                ' Tile_Level3 to Tile_Level2 - 3 has room only when Tile_Level3 is
                                ' below Tile_Level2.
                                Select Case cTile(index).Type
                                    Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                    TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor,
                                    TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                        ' pHeight is compared as a plain number here, so the
                                        ' outcome depends on the numeric values behind
                                        ' PanelHeights rather than on a named member. On panels at
                                        ' or under 135, these tiles are refused outright with no
                                        ' message.
                                        If cPanel(0).pHeight <= 135 Then
                                            CheckTilePlacedOnUnversal = False
                                        Else
                                            ' With the sample values, a Top from 37 up to but not
                                            ' including 97 passes. Taking 3 off both bounds shifts
                                            ' the whole window down rather than widening it.
                                            If cTile(index).Top >= (Tile_Level3 - 3) And cTile(index).Top < (Tile_Level2 - 3) Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                ' Only a position refusal on a panel above 135
                                                ' produces this message. The height refusal just
                                                ' above stays silent, so a user on a short panel
                                                ' sees no reason.
                                                Status_Text_Icon(StatusBar, "Only can be placed at level 3.", My.Resources.Button_Red, 0)
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                        End If
                                    ' Glazed tiles follow one of three rules: one for short
                                    ' panels, split by frame style, one for W-frame tiles on tall
                                    ' panels, and one for non-W tiles on tall panels.
                                    Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                        If cPanel(0).pHeight <= 135 Then
                                            ' On panels at or under 135, W-frame glazed tiles are
                                            ' refused and other frame styles get the level 3
                                            ' window.
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                CheckTilePlacedOnUnversal = False
                                            Else
                                                ' Unlike the power/comm window, the lower bound here
                                                ' is Tile_Level3 itself. With the sample values, a
                                                ' Top of 37 fails, and 40 up to but not including 97
                                                ' passes. The refusal is silent.
                                                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < (Tile_Level2 - 3) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            End If
                                        Else
                                            ' On tall panels, only W-frame glazed tiles get a
                                            ' status message when refused. Non-W glazed refusals
                                            ' below stay silent.
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                ' For W-frame glazed tiles, the lower bound is also
                                                ' lowered by 3, so a Top from Tile_Level3 - 3
                                                ' passes.
                                                If cTile(index).Top >= (Tile_Level3 - 3) And cTile(index).Top < (Tile_Level2 - 3) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 3.", My.Resources.Button_Red, 0)
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            Else
                                                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < (Tile_Level2 - 3) Then
                                                    ' Non-W glazed tiles on a tall SegmentedRail panel
                                                    ' get two windows. One runs from Tile_Level3, the
                                                    ' other from Tile_Level4, and both stop short of
                                                    ' Tile_Level2.
                                                    CheckTilePlacedOnUnversal = True
                                                ElseIf cTile(index).Top >= Tile_Level4 And cTile(index).Top < (Tile_Level2 - 18) Then
                                                    ' With the sample values, the two windows are 40 up
                                                    ' to 97 and 10 up to 82, so together they accept any
                                                    ' Top from 10 up to but not including 97. The first
                                                    ' test runs first, so a Top such as 50, which fits
                                                    ' both, passes through it.
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            End If
                                        End If
                                    ' Whiteboards and every type not matched above land here on
                                    ' tall and short SegmentedRail panels alike, since this case
                                    ' does not read pHeight.
                                    Case Else
                                        ' Same two windows for every other type, except that the
                                        ' first stops 18 short of Tile_Level2 instead of 3.
                                        If cTile(index).Top >= Tile_Level3 And cTile(index).Top < (Tile_Level2 - 18) Then
                                            CheckTilePlacedOnUnversal = True
                                        ElseIf cTile(index).Top >= Tile_Level4 And cTile(index).Top < (Tile_Level2 - 18) Then
                                            CheckTilePlacedOnUnversal = True
                                        Else
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                End Select
                            ElseIf cPanel(0).Type = PanelTypes.Semi_Segmented Then
                                ' On Semi_Segmented panels, power/comm and corridor tiles are
                                ' allowed from 3 short of Tile_Level2 up to 3 short of
                                ' Tile_Level1.
                                Select Case cTile(index).Type
                                    ' With Tile_Level2 = 100 and Tile_Level1 = 160, a Top from 97
                                    ' up to but not including 157 passes. pHeight is not read
                                    ' anywhere in this Semi_Segmented branch, and no refusal here
                                    ' shows a message.
                                    Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                           TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor,
                                           TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                        If cTile(index).Top >= (Tile_Level2 - 3) And cTile(index).Top < (Tile_Level1 - 3) Then
                                            CheckTilePlacedOnUnversal = True
                                        Else
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                    Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                        ' W-frame glazed tiles share the power/comm window
                                        ' exactly. The frame style only moves the lower bound,
                                        ' from Tile_Level2 - 3 down to Tile_Level3 for other
                                        ' styles.
                                        If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                            If cTile(index).Top >= (Tile_Level2 - 3) And cTile(index).Top < (Tile_Level1 - 3) Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                        Else
                                            ' Non-W glazed tiles and the remaining types get a
                                            ' wider window that reaches down to Tile_Level3.
                                            If cTile(index).Top >= Tile_Level3 And cTile(index).Top < (Tile_Level1 - 3) Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                        End If
                                    ' Whiteboards fall into this Case Else too, so on
                                    ' Semi_Segmented panels they may sit anywhere from Tile_Level3
                                    ' up to 3 short of Tile_Level1. With the sample values, that
                                    ' is 40 up to but not including 157.
                                    Case Else
                                        If cTile(index).Top >= Tile_Level3 And cTile(index).Top < (Tile_Level1 - 3) Then
                                            CheckTilePlacedOnUnversal = True
                                        Else
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                End Select
                            ElseIf cPanel(0).Type = PanelTypes.Segmented Then
                                ' Each of the four matched heights has its own type rules. Many
                                ' refusals in this branch report the permitted levels through
                                ' Status_Text_Icon.
                                Select Case cPanel(0).pHeight
                                    Case PanelHeights.PH_36
                                        Select Case cTile(index).Type
                                            ' On PH_36, corridor glazed tiles, W-frame glazed
                                            ' tiles and power/comm tiles share one test: Top must
                                            ' be at least Tile_Level1. With Tile_Level1 = 160, a
                                            ' Top of 160 passes, and 159 is refused with the level
                                            ' 1 message.
                                            Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                                ' Top must reach Tile_Level1 itself. No 3-unit
                                                ' allowance applies, unlike the whiteboard test
                                                ' below.
                                                If cTile(index).Top < Tile_Level1 Then
                                                    ' The result is assigned before the message is
                                                    ' written. Nothing returns until the Select ends, so
                                                    ' the order of these two lines does not change the
                                                    ' result.
                                                    CheckTilePlacedOnUnversal = False
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                                ' On Segmented panels, only W-frame glazed tiles are
                                                ' held to a level. Other frame styles are accepted
                                                ' at any position.
                                                If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                    If cTile(index).Top < Tile_Level1 Then
                                                        CheckTilePlacedOnUnversal = False
                                                        Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                                    Else
                                                        CheckTilePlacedOnUnversal = True
                                                    End If
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            ' The power/comm list here holds nine types. The four
                                            ' corridor glazed types are matched in the earlier
                                            ' case, so on PH_36 both groups end up under the same
                                            ' level 1 rule.
                                            Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                                TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                                If cTile(index).Top < Tile_Level1 Then
                                                    CheckTilePlacedOnUnversal = False
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 1.", My.Resources.Button_Red, 0)
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                                                ' Whiteboards are refused within 3 of Tile_Level1
                                                ' and show a message saying why.
                                                If cTile(index).Top >= (Tile_Level1 - 3) Then
                                                    Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                                    CheckTilePlacedOnUnversal = False
                                                Else
                                                    ' A whiteboard on a PH_36 Segmented panel passes
                                                    ' only with Top strictly above Tile_Level2 and below
                                                    ' Tile_Level1 - 3. Only the level 1 refusal shows a
                                                    ' message.
                                                    If cTile(index).Top <= Tile_Level2 Then
                                                        CheckTilePlacedOnUnversal = False
                                                    Else
                                                        CheckTilePlacedOnUnversal = True
                                                    End If
                                                End If
                                            ' Every type not named above is accepted on PH_36 at
                                            ' any Top, with no level test.
                                            Case Else
                                                CheckTilePlacedOnUnversal = True
                                        End Select
                                    ' PH_42 has no case of its own for power/comm tiles. They
                                    ' reach the Case Else at the end and get the same lower bound
                                    ' as corridor tiles, but are refused silently instead of with
                                    ' the level 1, 2 message.
                                    Case PanelHeights.PH_42
                                        Select Case cTile(index).Type
                                            ' With Tile_Level2 = 100, corridor glazed tiles pass
                                            ' from a Top of 97 upward. There is no upper bound, so
                                            ' any higher Top passes, level 1 included.
                                            Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                                ' On PH_42 and PH_51, the lowest accepted Top is 3
                                                ' short of Tile_Level2. The message names levels 1
                                                ' and 2.
                                                If cTile(index).Top < (Tile_Level2 - 3) Then
                                                    CheckTilePlacedOnUnversal = False
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                                If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                    If cTile(index).Top < (Tile_Level2 - 3) Then
                                                        CheckTilePlacedOnUnversal = False
                                                        Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                    Else
                                                        CheckTilePlacedOnUnversal = True
                                                    End If
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                                                ' On PH_42, whiteboards must sit between 3 short of
                                                ' Tile_Level2 and 3 short of Tile_Level1.
                                                If cTile(index).Top >= (Tile_Level2 - 3) And cTile(index).Top < (Tile_Level1 - 3) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            Case Else
                                                ' Other types on PH_42 use the same lower bound as
                                                ' corridor tiles but are refused without a message.
                                                If cTile(index).Top >= (Tile_Level2 - 3) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    CheckTilePlacedOnUnversal = False

                                                End If
                                        End Select
                                    ' PH_51 matches PH_42 for corridor glazed and W-frame glazed
                                    ' tiles. It differs in giving power/comm tiles their own case
                                    ' with a message, and in letting whiteboards and all other
                                    ' types through more freely.
                                    Case PanelHeights.PH_51
                                        Select Case cTile(index).Type
                                            Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                                If cTile(index).Top < (Tile_Level2 - 3) Then
                                                    CheckTilePlacedOnUnversal = False
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                                If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                    If cTile(index).Top < (Tile_Level2 - 3) Then
                                                        CheckTilePlacedOnUnversal = False
                                                        Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                    Else
                                                        CheckTilePlacedOnUnversal = True
                                                    End If
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            ' Power/comm tiles need levels 1 or 2.
                                            Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                                TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                                ' With Tile_Level2 = 100, a power/comm Top of 97 or
                                                ' more passes, and 96 is refused with the level 1, 2
                                                ' message. No upper bound applies.
                                                If cTile(index).Top < (Tile_Level2 - 3) Then
                                                    CheckTilePlacedOnUnversal = False
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2.", My.Resources.Button_Red, 0)
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                                                ' On PH_51 and PH_66, whiteboards are refused only
                                                ' near level 1. Any position below that is accepted.
                                                If cTile(index).Top >= (Tile_Level1 - 3) Then
                                                    Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                                    CheckTilePlacedOnUnversal = False
                                                Else
                                                    ' Example with Tile_Level1 = 160: a whiteboard at a
                                                    ' Top of 156 reaches this line and passes, while a
                                                    ' Top of 157 took the refusal above.
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            ' Every other type is accepted on PH_51, whatever its
                                            ' Top.
                                            Case Else
                                                CheckTilePlacedOnUnversal = True
                                        End Select
                                    ' For power/comm and corridor glazed tiles, PH_66 ties the
                                    ' lower bound to Tile_Level3 rather than to Tile_Level1 or
                                    ' Tile_Level2. It keeps the same whiteboard rule as PH_51.
                                    Case PanelHeights.PH_66
                                        Select Case cTile(index).Type
                                            Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                                TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor,
                                                TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                                ' Inclusive refusal: a Top exactly at Tile_Level3 -
                                                ' 3 is rejected, and only a Top above that value
                                                ' passes.
                                                If cTile(index).Top <= (Tile_Level3 - 3) Then
                                                    ' With Tile_Level3 = 40, a Top of 37 is refused with
                                                    ' this message, and any Top above 37 passes. No
                                                    ' upper bound applies.
                                                    Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2,3", My.Resources.Button_Red, 0)
                                                    CheckTilePlacedOnUnversal = False
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                                ' W-frame glazed tiles get the same exclusive
                                                ' Tile_Level3 - 3 bound and message as the
                                                ' power/comm group. Other frame styles pass at any
                                                ' Top.
                                                If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                    If cTile(index).Top <= (Tile_Level3 - 3) Then
                                                        Status_Text_Icon(StatusBar, "Only can be placed at level 1, 2, 3", My.Resources.Button_Red, 0)
                                                        CheckTilePlacedOnUnversal = False
                                                    Else
                                                        CheckTilePlacedOnUnversal = True
                                                    End If
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                                                ' Same test and message as the PH_51 whiteboard
                                                ' case: only a Top at or above Tile_Level1 - 3 is
                                                ' refused.
                                                If cTile(index).Top >= (Tile_Level1 - 3) Then
                                                    Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                                    CheckTilePlacedOnUnversal = False
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Case Else
                                                ' Any other type is accepted on PH_66 with no
                                                ' position test.
                                                CheckTilePlacedOnUnversal = True
                                        End Select
                                End Select
                            End If
                        End If
                    ' TH_21 and TH_24 hand StackOnLevel to their helpers on every call, zero
                    ' included, in the same way as TH_12. No base or _AddOn split is made here.
                    Case TileHeights.TH_21
                        CheckTilePlacedOnUnversal = Check21HeightTilePlacement(index, cTile(index).StackOnLevel)
                    Case TileHeights.TH_24
                        CheckTilePlacedOnUnversal = Check24HeightTilePlacement(index, cTile(index).StackOnLevel)
                    Case TileHeights.TH_30
                        ' Stacked TH_30 tiles go to the _AddOn check. Base tiles are judged by
                        ' panel type and height below.
                        If cTile(index).StackOnLevel > 0 Then
                            ' Example: a TH_30 tile with StackOnLevel = 3 is judged only by
                            ' Check30HeightTilePlacement_AddOn(index, 3), and the panel rules
                            ' below are skipped.
                            CheckTilePlacedOnUnversal = Check30HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                        Else
                            ' Panel types are tried here in the order Standard, Semi_Segmented,
                            ' Segmented, SegmentedRail. A panel type outside these four assigns
                            ' nothing and returns False.
                            If cPanel(0).Type = PanelTypes.Standard Then
                                ' Standard heights are matched as PH_66, PH_51, PH_42 and PH_36,
                                ' and any other height reaches the final Else and is refused. No
                                ' refusal in this Standard branch writes a status message.
                                If cPanel(0).pHeight = PanelHeights.PH_66 Then
                                    Select Case cTile(index).Type
                                        Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                                TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor,
                                                TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                            ' TH_30 tiles get a 6-unit allowance around
                                            ' Tile_Level1 instead of 3.
                                            If cTile(index).Top >= (Tile_Level1 - 6) Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                            ' W-frame glazed tiles share the power/comm Top test.
                                            ' Other frame styles also get the Bottom test below.
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                If cTile(index).Top >= (Tile_Level1 - 6) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            Else
                                                ' The tile can pass either by its bottom edge or by
                                                ' its top edge. Bottom must be at most Tile_Level1 +
                                                ' 6, or Top at least Tile_Level1 - 6. With
                                                ' Tile_Level1 = 160, a Bottom of 166 passes, and so
                                                ' does a Top of 154.
                                                If cTile(index).Bottom <= (Tile_Level1 + 6) Then
                                                    CheckTilePlacedOnUnversal = True
                                                ElseIf cTile(index).Top >= (Tile_Level1 - 6) Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    ' A tile is refused only when both tests fail. With
                                                    ' Tile_Level1 = 160, a tile with a Bottom of 170 and
                                                    ' a Top of 150 reaches this line.
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            End If
                                        ' Apart from the whiteboard exception, every type reaching
                                        ' this case uses the same two tests as non-W glazed tiles.
                                        Case Else
                                            ' A whiteboard can pass only through the Bottom test.
                                            ' If it reaches the Top test, it is refused.
                                            If cTile(index).Bottom <= (Tile_Level1 + 6) Then
                                                CheckTilePlacedOnUnversal = True
                                            ElseIf cTile(index).Top >= (Tile_Level1 - 6) Then
                                                ' Whiteboard and Whiteboard_CW are the only types
                                                ' refused by this inner check. Any other type with a
                                                ' Top this high passes.
                                                If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                                    CheckTilePlacedOnUnversal = False
                                                Else
                                                    CheckTilePlacedOnUnversal = True
                                                End If
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                    End Select
                                ElseIf cPanel(0).pHeight = PanelHeights.PH_51 Then
                                    ' On PH_51, the Top must reach Tile_Level1. Whiteboards are
                                    ' refused even there.
                                    If cTile(index).Top >= Tile_Level1 Then
                                        ' The type check runs only after the Top test passes, so
                                        ' every type is refused below Tile_Level1. With
                                        ' Tile_Level1 = 160, a non-whiteboard at a Top of 160
                                        ' passes, and at 159 it is refused.
                                        If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                            CheckTilePlacedOnUnversal = False
                                        Else
                                            CheckTilePlacedOnUnversal = True
                                        End If
                                    Else
                                        CheckTilePlacedOnUnversal = False
                                    End If
                                ElseIf cPanel(0).pHeight = PanelHeights.PH_42 Then
                                    ' Strict comparison: on PH_42, a Top exactly on Tile_Level1 is
                                    ' refused, while the PH_51 branch accepts it.
                                    If cTile(index).Top > Tile_Level1 Then
                                        ' Example with Tile_Level1 = 160: a glazed or power/comm
                                        ' tile at a Top of 161 passes and at 160 is refused. A
                                        ' whiteboard is refused at both.
                                        If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                            CheckTilePlacedOnUnversal = False
                                        Else
                                            CheckTilePlacedOnUnversal = True
                                        End If
                                    Else
                                        CheckTilePlacedOnUnversal = False
                                    End If
                                ElseIf cPanel(0).pHeight = PanelHeights.PH_36 Then
                                    Select Case cTile(index).Type
                                        Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                            CheckTilePlacedOnUnversal = False
                                        ' On PH_36, corridor glazed tiles, W-frame glazed tiles,
                                        ' Wood power/comm tiles and whiteboards are refused at any
                                        ' level.
                                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                                CheckTilePlacedOnUnversal = False
                                            Else
                                                ' Non-W glazed tiles use the same strict Tile_Level1
                                                ' test as the Case Else types, so a Top exactly on
                                                ' Tile_Level1 is refused.
                                                If cTile(index).Top > Tile_Level1 Then
                                                    CheckTilePlacedOnUnversal = True
                                                Else
                                                    CheckTilePlacedOnUnversal = False
                                                End If
                                            End If
                                        ' Wood_PowerComm is the only power/comm type refused
                                        ' outright here. The other power/comm types fall to Case
                                        ' Else and pass above Tile_Level1.
                                        Case TileTypes.Wood_PowerComm, TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                                            CheckTilePlacedOnUnversal = False
                                        Case Else
                                            If cTile(index).Top > Tile_Level1 Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                    End Select
                                Else
                                    ' Standard panel heights not tested above refuse TH_30 tiles.
                                    CheckTilePlacedOnUnversal = False
                                End If
                            ElseIf cPanel(0).Type = PanelTypes.Semi_Segmented Then
                                Select Case cTile(index).Type
                                    ' On Semi_Segmented panels, glazed tiles of every frame style
                                    ' are held to the level 1 rule; no W-frame distinction applies
                                    ' here.
                                    Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                       TileTypes.Glazed, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed, TileTypes.Double_Architectural_Glazed_Corridor,
                                       TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                        ' With Tile_Level1 = 160, any of these types passes at a
                                        ' Top of 160 or above and is refused silently below it. No
                                        ' lower window applies to them.
                                        If cTile(index).Top >= Tile_Level1 Then
                                            CheckTilePlacedOnUnversal = True
                                        Else
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                    Case Else
                                        ' Other types have two routes. One is at or above
                                        ' Tile_Level1, where whiteboards are still refused. The
                                        ' other is the lower window tested next.
                                        If cTile(index).Top >= Tile_Level1 Then
                                            If cTile(index).Type = TileTypes.Whiteboard Or cTile(index).Type = TileTypes.Whiteboard_CW Then
                                                CheckTilePlacedOnUnversal = False
                                            Else
                                                CheckTilePlacedOnUnversal = True
                                            End If
                                        ElseIf cTile(index).Top >= Tile_Level3 And cTile(index).Top < (Tile_Level2 - 22.5) Then
                                            CheckTilePlacedOnUnversal = True
                                        Else
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                End Select
                            ElseIf cPanel(0).Type = PanelTypes.Segmented Then
                                Select Case cTile(index).Type
                                    ' On Segmented panels, every glazed type is refused for TH_30,
                                    ' whatever the frame style.
                                    Case TileTypes.Glazed, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed, TileTypes.Double_Glazed_Corridor,
                                         TileTypes.Architectural_Glazed, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed, TileTypes.Double_Architectural_Glazed_Corridor
                                        ' No Top is tested and no message is shown.
                                        CheckTilePlacedOnUnversal = False
                                    Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                       TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                        ' Power/comm tiles need a Top of at least Tile_Level2,
                                        ' with no 3-unit allowance and no upper bound. With
                                        ' Tile_Level2 = 100, a Top of 100 passes and 99 fails
                                        ' silently. pHeight is not read for this group.
                                        If cTile(index).Top >= Tile_Level2 Then
                                            CheckTilePlacedOnUnversal = True
                                        Else
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                    Case Else
                                        ' Another numeric comparison on pHeight. At or under 108,
                                        ' the tile's Top must reach Tile_Level2. Above it, any
                                        ' position is accepted.
                                        If cPanel(0).pHeight <= 108 Then
                                            ' Example: on a panel whose pHeight compares at or
                                            ' under 108, with Tile_Level2 = 100, a whiteboard at a
                                            ' Top of 99 is refused. On a taller panel the same
                                            ' tile passes.
                                            If cTile(index).Top >= Tile_Level2 Then
                                                CheckTilePlacedOnUnversal = True
                                            Else
                                                CheckTilePlacedOnUnversal = False
                                            End If
                                        Else
                                            CheckTilePlacedOnUnversal = True
                                        End If
                                End Select
                            ElseIf cPanel(0).Type = PanelTypes.SegmentedRail Then
                                Select Case cTile(index).Type
                                    ' This refusal list is narrower than the usual power/comm
                                    ' group. Acoustic, Fabric, Wood and International power/comm
                                    ' tiles are not in it, so they reach the level windows below.
                                    Case TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm, TileTypes.Metal_PowerComm_CW, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                                        ' The eight types above are refused at any Top with no
                                        ' message.
                                        CheckTilePlacedOnUnversal = False
                                    Case Else
                                        ' The lower bound is strict here. A Top exactly on
                                        ' Tile_Level2 falls outside this window.
                                        If cTile(index).Top > Tile_Level2 And cTile(index).Top < (Tile_Level1 - 3) Then
                                            ' With the sample values Tile_Level1 = 160,
                                            ' Tile_Level2 = 100, Tile_Level3 = 40 and Tile_Level4
                                            ' = 10, any type reaching this case passes with a Top
                                            ' from just above 100 up to but not including 157.
                                            CheckTilePlacedOnUnversal = True
                                        ElseIf cTile(index).Top >= Tile_Level4 And cTile(index).Top < (Tile_Level3 - 3) Then
                                            ' Power/comm tiles are accepted in the Tile_Level2
                                            ' window above but refused in this Tile_Level4 window.
                                            ' All other types are accepted in both.
                                            Select Case cTile(index).Type
                                                ' With the sample values, this lower window runs
                                                ' from 10 up to but not including 37. Glazed,
                                                ' whiteboard and other non-power/comm tiles pass
                                                ' here, while the power/comm types listed are
                                                ' refused.
                                                Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm,
                                         TileTypes.Metal_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW, TileTypes.Metal_PowerComm_CW
                                                    CheckTilePlacedOnUnversal = False
                                                Case Else
                                                    CheckTilePlacedOnUnversal = True
                                            End Select
                                        Else
                                            ' Positions between or beyond the two windows are
                                            ' refused for every type. With the sample values, a
                                            ' Top from 37 through 100 fails, as does any Top at or
                                            ' above 157 or below 10.
                                            CheckTilePlacedOnUnversal = False
                                        End If
                                End Select
                            End If
                        End If
                    ' These helpers take only the index. StackOnLevel is not passed to them from
                    ' here.
                    Case TileHeights.TH_36
                        ' Whatever StackOnLevel is set on a TH_36, TH_45 or TH_60 tile, this
                        ' method makes no stacking split, and the helper's result is returned as
                        ' it stands.
                        CheckTilePlacedOnUnversal = Check36HeightTilePlacement(index)
                    Case TileHeights.TH_45
                        CheckTilePlacedOnUnversal = Check45HeightTilePlacement(index)
                    Case TileHeights.TH_60
                        CheckTilePlacedOnUnversal = Check60HeightTilePlacement(index)
                    ' Tile heights not listed are refused.
                    Case Else
                        CheckTilePlacedOnUnversal = False
                End Select
        End Select
    End Function

#End Region

#End Region

End Class
