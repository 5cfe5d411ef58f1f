' Decides whether the tile at a given index in cTile may stay where it is on the panel held in
' cPanel(0). It returns True to accept the tile and False to reject it. The panel frame style must
' be W, and the tile must not be one of eight baseboard or floor-flush types; otherwise the tile
' is rejected at once. The result then depends on tile height: most heights, and tiles of heights
' 9, 15 and 30 with a StackOnLevel above zero, are handed to a matching height-specific helper.
' Unstacked 15 and 30 tiles are judged here by panel type, panel height, tile type and the tile's
' Top against the Tile_Level values, and some whiteboard rejections post a red-icon message to the
' form's status bar.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only cPanel(0) and cTile(index) are read, so index must be a valid cTile index. Any path
    ''' that never assigns the result returns False, the Boolean default. One example is an
    ''' unstacked 15 or 30 tile on a panel type that no branch names.
    ''' </summary>
    Private Function CheckTilePlacedOnConventionalPanel(ByVal index As Integer) As Boolean
        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W Then
            ' VB's And evaluates every operand, so all eight comparisons run each time. Every one
            ' of them must be true, meaning the type differs from all eight, for the tile to reach
            ' the height checks.
            If cTile(index).Type <> TLEPAD.TileTypes.BaseBoard And cTile(index).Type <> TLEPAD.TileTypes.Architectural_FloorFlush And cTile(index).Type <> TLEPAD.TileTypes.Fabric_FloorFlush And cTile(index).Type <> TLEPAD.TileTypes.Acoustic_FloorFlush And _
            cTile(index).Type <> TLEPAD.TileTypes.BaseBoard_Corridor And cTile(index).Type <> TLEPAD.TileTypes.Architectural_FloorFlush_Corridor And cTile(index).Type <> TLEPAD.TileTypes.Fabric_FloorFlush_Corridor And cTile(index).Type <> TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor Then
                ' The heights listed below are the only ones that can be accepted; any other
                ' TileHeights value falls to Case Else.
                Select Case cTile(index).TileHeight
                    Case TLEPAD.TileHeights.TH_6
                        CheckTilePlacedOnConventionalPanel = Check6HeightTilePlacement(index)
                    Case TLEPAD.TileHeights.TH_9
                        ' A StackOnLevel above zero sends the tile to the add-on helper with that
                        ' level. In that case Top is not examined here.
                        If cTile(index).StackOnLevel > 0 Then
                            'this can only be added on level 1
                            CheckTilePlacedOnConventionalPanel = Check9HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                        Else
                            'this can only be placed on level 4
                            CheckTilePlacedOnConventionalPanel = Check9HeightTilePlacement(index)
                        End If
                    Case TLEPAD.TileHeights.TH_12
                        ' Height 12 is not split on StackOnLevel here; the helper receives the
                        ' level, zero included, and handles both the stacked and the unstacked
                        ' case.
                        CheckTilePlacedOnConventionalPanel = Check12HeightTilePlacement(index, cTile(index).StackOnLevel)
                    Case TLEPAD.TileHeights.TH_15
                        If cTile(index).StackOnLevel > 0 Then
                            'this can only be added on level 2
                            CheckTilePlacedOnConventionalPanel = Check15HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                        Else
                            ' Standard, SegmentedRail, Semi_Segmented and Segmented are the only
                            ' panel types tested; any other type leaves the result at False.
                            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                                ' On a Standard panel, only height PH_51 can take an unstacked 15
                                ' tile.
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                                    'this can only be placed at level 3 or 4
                                    If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 - 3 Then
                                        CheckTilePlacedOnConventionalPanel = True
                                    Else
                                        CheckTilePlacedOnConventionalPanel = False
                                        ' This Exit Select sits in an If, so it leaves the outer
                                        ' Select on tile height; no statement follows that Select,
                                        ' so the function returns False at once.
                                        Exit Select
                                    End If
                                Else
                                    'this can only be placed at level 1 or 2
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                End If
                            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                                ' Only PH_51 and PH_66 segmented-rail panels accept an unstacked
                                ' 15 tile. Both use the upper bound Tile_Level2 - 18 and differ
                                ' only in the lower bound.
                                Select Case cPanel(0).pHeight
                                    Case cTLEPanel.PanelHeights.PH_51
                                        If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 18 Then
                                            CheckTilePlacedOnConventionalPanel = True
                                        Else
                                            CheckTilePlacedOnConventionalPanel = False
                                            ' Inside this nested Select, Exit Select leaves only
                                            ' the panel-height Select, but the result is already
                                            ' False and nothing later changes it.
                                            Exit Select
                                        End If
                                    Case cTLEPanel.PanelHeights.PH_66
                                        If cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level2 - 18 Then
                                            CheckTilePlacedOnConventionalPanel = True
                                        Else
                                            CheckTilePlacedOnConventionalPanel = False
                                            Exit Select
                                        End If
                                    Case Else
                                        CheckTilePlacedOnConventionalPanel = False
                                        Exit Select
                                End Select

                            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                                ' Semi-segmented panels use one window, [Tile_Level3, Tile_Level1
                                ' - 3), whatever the panel height.
                                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level1 - 3 Then
                                    CheckTilePlacedOnConventionalPanel = True
                                Else
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                End If
                            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                    ' On a PH_42 segmented panel, whiteboards need Top in
                                    ' [Tile_Level2 - 3, Tile_Level1 - 3), while other tile types
                                    ' only need the lower bound.
                                    If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                        If cTile(index).Top >= Tile_Level2 - 3 And cTile(index).Top < Tile_Level1 - 3 Then
                                            CheckTilePlacedOnConventionalPanel = True
                                        Else
                                            CheckTilePlacedOnConventionalPanel = False
                                            Exit Select
                                        End If
                                    Else
                                        If cTile(index).Top < Tile_Level2 - 3 Then
                                            CheckTilePlacedOnConventionalPanel = False
                                            Exit Select
                                        Else
                                            CheckTilePlacedOnConventionalPanel = True
                                        End If
                                    End If
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                                    ' On a PH_30 segmented panel a whiteboard is refused whatever
                                    ' its Top, and the reason is shown in the status bar before
                                    ' returning False.
                                    If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                        Call mPanelBuilder.Status_Text_Icon(Me.StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                        CheckTilePlacedOnConventionalPanel = False
                                        Exit Select
                                    Else
                                        ' On a PH_30 segmented panel, non-whiteboard tiles need a
                                        ' Top of at least Tile_Level1 - 3.
                                        If cTile(index).Top < Tile_Level1 - 3 Then
                                            CheckTilePlacedOnConventionalPanel = False
                                            Exit Select
                                        Else
                                            CheckTilePlacedOnConventionalPanel = True
                                        End If
                                    End If
                                Else
                                    ' For any other segmented panel height, a whiteboard passes
                                    ' only with Top less than Tile_Level1 - 3, and every other
                                    ' tile type passes with no position test.
                                    If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                        If cTile(index).Top < Tile_Level1 - 3 Then
                                            CheckTilePlacedOnConventionalPanel = True
                                        Else
                                            Call mPanelBuilder.Status_Text_Icon(Me.StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                            CheckTilePlacedOnConventionalPanel = False
                                            Exit Select
                                        End If
                                    Else
                                        CheckTilePlacedOnConventionalPanel = True
                                    End If
                                End If
                            End If
                        End If
                    Case TLEPAD.TileHeights.TH_21
                        ' Heights 21 and 24, like 12, pass StackOnLevel through, so their helpers
                        ' decide both the stacked and the unstacked case.
                        CheckTilePlacedOnConventionalPanel = Check21HeightTilePlacement(index, cTile(index).StackOnLevel)
                    Case TLEPAD.TileHeights.TH_24
                        CheckTilePlacedOnConventionalPanel = Check24HeightTilePlacement(index, cTile(index).StackOnLevel)
                    Case TLEPAD.TileHeights.TH_30
                        ' Stacked 30 tiles are delegated with their level, as stacked 9 and 15
                        ' tiles are.
                        If cTile(index).StackOnLevel > 0 Then
                            CheckTilePlacedOnConventionalPanel = Check30HeightTilePlacement_AddOn(index, cTile(index).StackOnLevel)
                        Else
                            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                                ' On a Standard panel, height PH_30 never takes an unstacked 30
                                ' tile.
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                                    If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 Then
                                        CheckTilePlacedOnConventionalPanel = True
                                    Else
                                        CheckTilePlacedOnConventionalPanel = True
                                    End If
                                Else
                                    ' Standard panel heights other than PH_30 and PH_66 accept the
                                    ' tile only when Top is at least Tile_Level1.
                                    If cTile(index).Top >= Tile_Level1 Then
                                        CheckTilePlacedOnConventionalPanel = True
                                    Else
                                        CheckTilePlacedOnConventionalPanel = False
                                    End If
                                End If
                            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                                'this can be placed at level 1 ansd level 2
                                If cTile(index).Top >= Tile_Level1 Then
                                    ' From Tile_Level1 upward in Top, every tile type except the
                                    ' two whiteboard types passes.
                                    If cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                        CheckTilePlacedOnConventionalPanel = False
                                    Else
                                        CheckTilePlacedOnConventionalPanel = True
                                    End If
                                ElseIf cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 22.5# Then
                                    ' The lower window is [Tile_Level3, Tile_Level2 - 22.5); the #
                                    ' suffix makes 22.5 a Double literal.
                                    Select Case cTile(index).Type
                                        ' Case A To B matches every TileTypes value numerically
                                        ' between the two members, both ends included. This
                                        ' rejects every glazed type only while they sit in one
                                        ' contiguous run of the enum, and any member declared
                                        ' inside that run is rejected too.
                                        Case TLEPAD.TileTypes.Glazed To TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                            CheckTilePlacedOnConventionalPanel = False
                                        Case Else
                                            CheckTilePlacedOnConventionalPanel = True
                                    End Select
                                Else
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                End If
                            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                                ' Segmented panels of height PH_30 take no unstacked 30 tile.
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                End If
                                Select Case cTile(index).Type
                                    Case TLEPAD.TileTypes.Glazed To TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                        CheckTilePlacedOnConventionalPanel = False
                                        ' Exit Function is needed here: Exit Select would leave
                                        ' only this type Select, fall through to the height checks
                                        ' below, and could set True.
                                        Exit Function
                                End Select
                                ' The minimum Top is Tile_Level2 for PH_36 and PH_42, Tile_Level3
                                ' for PH_51 and Tile_Level4 for every other height, with no upper
                                ' bound.
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Or cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                    If cTile(index).Top < Tile_Level2 Then
                                        CheckTilePlacedOnConventionalPanel = False
                                        Exit Select
                                    Else
                                        CheckTilePlacedOnConventionalPanel = True
                                    End If
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                                    If cTile(index).Top < Tile_Level3 Then
                                        CheckTilePlacedOnConventionalPanel = False
                                        Exit Select
                                    Else
                                        CheckTilePlacedOnConventionalPanel = True
                                    End If
                                ElseIf cTile(index).Top < Tile_Level4 Then
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                Else
                                    CheckTilePlacedOnConventionalPanel = True
                                End If
                            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                                'see if this a raised moving board
                                Select Case cTile(index).Type
                                    ' As on segmented panels, glazed types leave the whole
                                    ' function, so the window test below cannot overturn the
                                    ' rejection.
                                    Case TLEPAD.TileTypes.Glazed To TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                        CheckTilePlacedOnConventionalPanel = False
                                        Exit Function
                                End Select
                                ' Two windows pass, each ending 3 short of a level value:
                                ' [Tile_Level2, Tile_Level1 - 3) and [Tile_Level4, Tile_Level3 -
                                ' 3). A Top outside both is rejected.
                                If cTile(index).Top >= Tile_Level2 And cTile(index).Top < Tile_Level1 - 3 Then
                                    CheckTilePlacedOnConventionalPanel = True
                                ElseIf cTile(index).Top >= Tile_Level4 And cTile(index).Top < Tile_Level3 - 3 Then
                                    CheckTilePlacedOnConventionalPanel = True
                                Else
                                    CheckTilePlacedOnConventionalPanel = False
                                    Exit Select
                                End If
                            End If
                        End If
                    ' Heights 36, 45 and 60 go to their helpers with only the index. StackOnLevel
                    ' is not passed, unlike for heights 12, 21 and 24.
                    Case TLEPAD.TileHeights.TH_36
                        CheckTilePlacedOnConventionalPanel = Check36HeightTilePlacement(index)
                    Case TLEPAD.TileHeights.TH_45
                        CheckTilePlacedOnConventionalPanel = Check45HeightTilePlacement(index)
                    Case TLEPAD.TileHeights.TH_60
                        CheckTilePlacedOnConventionalPanel = Check60HeightTilePlacement(index)
                    ' A tile height not listed above is rejected.
                    Case Else
                        CheckTilePlacedOnConventionalPanel = False
                        Exit Select
                End Select
            Else
                ' Baseboard and floor-flush tiles, corridor variants included, are rejected
                ' whatever their height or position.
                CheckTilePlacedOnConventionalPanel = False
                Exit Function
            End If
        Else
            ' A panel whose frame style is not W rejects every tile without looking at it.
            CheckTilePlacedOnConventionalPanel = False
            Exit Function
        End If
    End Function

End Class
