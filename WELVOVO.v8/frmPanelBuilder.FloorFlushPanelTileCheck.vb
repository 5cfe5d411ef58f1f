' Decides whether the tile at a given index of mDeclare.cTile sits in an allowed vertical
' position, by branching on that tile's TileHeight. Most heights hand the decision to a
' height-specific Check...Placement function, passing the tile's StackOnLevel where that checker
' takes it. Unstacked 15- and 30-height tiles are judged inline instead. The inline rules read
' only the first panel, mDeclare.cPanel(0), for its Type and pHeight. They compare the tile's Top,
' and once its Bottom, against the shared marks mDeclare.Tile_Level1 to Tile_Level4 with fixed
' offsets.
Imports System.Drawing.Drawing2D
Imports JALMEVOv8
Imports PBCOMMv8
Imports PBPRINTv8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the tile's current position is allowed for its height and for the first
    ''' panel's type and height. index has to be a valid position in mDeclare.cTile, and the inline
    ''' branches read cPanel(0), so a first panel has to be present.
    ''' </summary>
    Private Function CheckTilePlacedOnFloorFlushPanel(ByVal index As Integer) As Boolean
        Select Case mDeclare.cTile(index).TileHeight
            Case TLEPAD.TileHeights.TH_5
                CheckTilePlacedOnFloorFlushPanel = CheckBaseboardPlacement(index)
            Case TLEPAD.TileHeights.TH_6
                CheckTilePlacedOnFloorFlushPanel = Check6HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_9
                ' For 9-, 15- and 30-height tiles, a StackOnLevel above zero sends the tile to the
                ' add-on checker with that level, and zero takes the base path.
                If mDeclare.cTile(index).StackOnLevel > 0 Then
                    CheckTilePlacedOnFloorFlushPanel = Check9HeightTilePlacement_AddOn(index, mDeclare.cTile(index).StackOnLevel)
                Else
                    CheckTilePlacedOnFloorFlushPanel = Check9HeightTilePlacement(index)
                End If
            Case TLEPAD.TileHeights.TH_12
                ' StackOnLevel is passed here whether or not it is zero, so this checker and those
                ' for heights 21 and 24 cover stacked and unstacked tiles alike.
                CheckTilePlacedOnFloorFlushPanel = Check12HeightTilePlacement(index, mDeclare.cTile(index).StackOnLevel)
            Case TLEPAD.TileHeights.TH_15
                If mDeclare.cTile(index).StackOnLevel > 0 Then
                    CheckTilePlacedOnFloorFlushPanel = Check15HeightTilePlacement_AddOn(index, mDeclare.cTile(index).StackOnLevel)
                Else
                    ' The rule for an unstacked 15-height tile depends on the first panel's type.
                    ' Panel types not matched by this chain assign nothing, so the function
                    ' returns the Boolean default, False.
                    If mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                            ' Standard panels accept this tile only at PH_51, and only when Top is
                            ' at least Tile_Level2 and less than Tile_Level1 minus 3. For example,
                            ' with Tile_Level2 at 100 and Tile_Level1 at 150, Top 146 passes and
                            ' Top 147 fails.
                            If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                                CheckTilePlacedOnFloorFlushPanel = True
                            Else
                                CheckTilePlacedOnFloorFlushPanel = False
                            End If
                        Else
                            CheckTilePlacedOnFloorFlushPanel = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        ' The first window accepts a Top from Tile_Level3 up to, but not
                        ' including, Tile_Level2 minus 3.
                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level2 - 3 Then
                            CheckTilePlacedOnFloorFlushPanel = True
                        ElseIf mDeclare.cTile(index).Top >= mDeclare.Tile_Level4 And mDeclare.cTile(index).Top < mDeclare.Tile_Level2 - 3 Then
                            CheckTilePlacedOnFloorFlushPanel = True 'tile can be placed in upper and lower range
                        Else
                            CheckTilePlacedOnFloorFlushPanel = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                        ' Semi-segmented panels allow a single window, from Tile_Level3 to below
                        ' Tile_Level1 minus 3, whatever the panel height or tile type.
                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                            CheckTilePlacedOnFloorFlushPanel = True
                        Else
                            CheckTilePlacedOnFloorFlushPanel = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ' Segmented panels treat both whiteboard types differently from every
                        ' other tile type, and the panel height then picks the rule.
                        Select Case mDeclare.cTile(index).Type
                            Case TLEPAD.TileTypes.Whiteboard, TLEPAD.TileTypes.Whiteboard_CW
                                If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                    ' At PH_42 a whiteboard needs Top from Tile_Level2 minus 3 to
                                    ' below Tile_Level1 minus 3. At PH_30 it is always rejected.
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 - 3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                                        CheckTilePlacedOnFloorFlushPanel = True
                                    Else
                                        CheckTilePlacedOnFloorFlushPanel = False
                                    End If
                                ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                                    CheckTilePlacedOnFloorFlushPanel = False
                                Else
                                    ' Any other panel height accepts the whiteboard unless Top
                                    ' reaches Tile_Level1 minus 3 or more.
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                        CheckTilePlacedOnFloorFlushPanel = False
                                    Else
                                        CheckTilePlacedOnFloorFlushPanel = True
                                    End If
                                End If
                            Case Else
                                If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                    ' Non-whiteboard tiles at PH_42 need only a Top of at least
                                    ' Tile_Level2 minus 3, with no upper bound.
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 - 3 Then
                                        CheckTilePlacedOnFloorFlushPanel = True
                                    Else
                                        CheckTilePlacedOnFloorFlushPanel = False
                                    End If
                                ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                                    ' At PH_30, non-whiteboard tiles pass only when Top is at
                                    ' least Tile_Level1 minus 3, while whiteboards are never
                                    ' accepted at that height.
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                        CheckTilePlacedOnFloorFlushPanel = True
                                    Else
                                        CheckTilePlacedOnFloorFlushPanel = False
                                    End If
                                Else
                                    ' Other panel heights put no limit on non-whiteboard tiles.
                                    CheckTilePlacedOnFloorFlushPanel = True
                                End If
                        End Select

                    End If
                End If
            Case TLEPAD.TileHeights.TH_20
                CheckTilePlacedOnFloorFlushPanel = Check20HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_21
                CheckTilePlacedOnFloorFlushPanel = Check21HeightTilePlacement(index, mDeclare.cTile(index).StackOnLevel)
            Case TLEPAD.TileHeights.TH_24
                CheckTilePlacedOnFloorFlushPanel = Check24HeightTilePlacement(index, mDeclare.cTile(index).StackOnLevel)
            Case TLEPAD.TileHeights.TH_29
                CheckTilePlacedOnFloorFlushPanel = Check29HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_30
                ' Unstacked 30-height tiles are judged inline by the first panel's type. Panel
                ' types outside this chain leave the result at False.
                If mDeclare.cTile(index).StackOnLevel > 0 Then
                    CheckTilePlacedOnFloorFlushPanel = Check30HeightTilePlacement_AddOn(index, mDeclare.cTile(index).StackOnLevel)
                Else
                    If mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                            ' On a PH_66 Standard panel, the tile is accepted when its Bottom is
                            ' no more than 6 past Tile_Level1 or its Top is at least Tile_Level1
                            ' minus 6. If neither holds, nothing is assigned and the result is
                            ' False.
                            If mDeclare.cTile(index).Bottom <= mDeclare.Tile_Level1 + 6 Then
                                CheckTilePlacedOnFloorFlushPanel = True
                            ElseIf mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 6 Then
                                CheckTilePlacedOnFloorFlushPanel = True
                            End If
                        ElseIf mDeclare.cPanel(0).pHeight > 73 Then
                            If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 6 Then
                                CheckTilePlacedOnFloorFlushPanel = True
                            End If
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                        ' At or beyond Tile_Level1, every type except the two whiteboard types is
                        ' accepted.
                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 Then
                            If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                CheckTilePlacedOnFloorFlushPanel = False
                            Else
                                CheckTilePlacedOnFloorFlushPanel = True
                            End If
                        ElseIf mDeclare.cTile(index).Top >= mDeclare.Tile_Level3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level2 - 22.5 Then
                            Select Case mDeclare.cTile(index).Type
                                Case TLEPAD.TileTypes.ClothHanger_SG To TLEPAD.TileTypes.StickyNote_CW
                                    CheckTilePlacedOnFloorFlushPanel = False
                                Case Else
                                    CheckTilePlacedOnFloorFlushPanel = True
                            End Select
                        Else
                            CheckTilePlacedOnFloorFlushPanel = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ' Segmented PH_30 panels reject every unstacked 30-height tile before the
                        ' tile type is looked at.
                        If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                            CheckTilePlacedOnFloorFlushPanel = False
                        Else
                            Select Case mDeclare.cTile(index).Type
                                ' The To range matches on underlying enum values, so any tile type
                                ' declared between these two is rejected as well.
                                Case TLEPAD.TileTypes.ClothHanger_SG To TLEPAD.TileTypes.StickyNote_CW
                                    CheckTilePlacedOnFloorFlushPanel = False
                                Case Else
                                    Select Case mDeclare.cPanel(0).pHeight
                                        Case cTLEPanel.PanelHeights.PH_36, cTLEPanel.PanelHeights.PH_42
                                            ' Each height needs a Top strictly greater than its
                                            ' own mark: Tile_Level2 for PH_36 and PH_42,
                                            ' Tile_Level3 for PH_51 and Tile_Level4 for PH_66. A
                                            ' Top exactly on the mark fails.
                                            If mDeclare.cTile(index).Top > mDeclare.Tile_Level2 Then
                                                CheckTilePlacedOnFloorFlushPanel = True
                                            Else
                                                CheckTilePlacedOnFloorFlushPanel = False
                                            End If
                                        Case cTLEPanel.PanelHeights.PH_51
                                            If mDeclare.cTile(index).Top > mDeclare.Tile_Level3 Then
                                                CheckTilePlacedOnFloorFlushPanel = True
                                            Else
                                                CheckTilePlacedOnFloorFlushPanel = False
                                            End If
                                        Case cTLEPanel.PanelHeights.PH_66
                                            If mDeclare.cTile(index).Top > mDeclare.Tile_Level4 Then
                                                CheckTilePlacedOnFloorFlushPanel = True
                                            Else
                                                CheckTilePlacedOnFloorFlushPanel = False
                                            End If
                                        ' Segmented heights not listed above reject the tile.
                                        Case Else
                                            CheckTilePlacedOnFloorFlushPanel = False
                                    End Select
                            End Select
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        Select Case mDeclare.cTile(index).Type
                            Case TLEPAD.TileTypes.ClothHanger_SG To TLEPAD.TileTypes.StickyNote_CW
                                CheckTilePlacedOnFloorFlushPanel = False
                            Case Else
                                ' Segmented-rail panels offer two windows, both with strict
                                ' bounds: above Tile_Level2 and below Tile_Level1 minus 3, or
                                ' above Tile_Level4 and below Tile_Level3 minus 18.
                                If mDeclare.cTile(index).Top > mDeclare.Tile_Level2 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                                    CheckTilePlacedOnFloorFlushPanel = True
                                ElseIf mDeclare.cTile(index).Top > mDeclare.Tile_Level4 And mDeclare.cTile(index).Top < mDeclare.Tile_Level3 - 18 Then
                                    CheckTilePlacedOnFloorFlushPanel = True
                                Else
                                    CheckTilePlacedOnFloorFlushPanel = False
                                End If
                        End Select
                    End If
                End If
            Case TLEPAD.TileHeights.TH_35
                CheckTilePlacedOnFloorFlushPanel = Check35HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_36
                CheckTilePlacedOnFloorFlushPanel = Check36HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_41
                CheckTilePlacedOnFloorFlushPanel = Check41HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_45
                CheckTilePlacedOnFloorFlushPanel = Check45HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_50
                CheckTilePlacedOnFloorFlushPanel = Check50HeightTilePlacement(index)
            Case TLEPAD.TileHeights.TH_60
                CheckTilePlacedOnFloorFlushPanel = Check60HeightTilePlacement(index)
            ' Any tile height without its own case is rejected.
            Case Else
                CheckTilePlacedOnFloorFlushPanel = False
        End Select

    End Function

End Class
