' Decides whether a tile may stay where it has been placed on an elevated panel, returning True to
' accept it and False to reject it. The tile is looked up by index in mDeclare.cTile and judged by
' its type, its height, its StackOnLevel and its vertical position Top, together with the type and
' height of mDeclare.cPanel(0). Eight of the ten handled tile heights are passed to
' height-specific helper methods, while 15 and 30 height tiles are judged inline by comparing Top
' with the shared Tile_Level1 to Tile_Level4 values. Some rejecting branches also post a red
' status bar message through mPanelBuilder.Status_Text_Icon, while others reject silently, so a
' caller cannot count on a message accompanying every False.
Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' index must be a valid position in mDeclare.cTile. Only the first panel, cPanel(0), is ever
    ''' consulted for panel type and height. The method itself assigns nothing to the tile or panel;
    ''' its only direct side effect is the status bar text that some rejections write.
    ''' </summary>
    Private Function CheckTilePlacedOnElevatedPanel(ByVal index As Integer) As Boolean
        ' Left uninitialised, so it starts as False by Visual Basic default; several branches
        ' below reject only by never assigning it.
        Dim isValid As Boolean
        ' Baseboard and floor-flush tiles, including their corridor variants, are rejected
        ' outright before height is examined, and no status message is shown for them. Every other
        ' type goes on to the height checks.
        If Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.BaseBoard) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.Architectural_FloorFlush) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.Fabric_FloorFlush) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.Acoustic_FloorFlush) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.BaseBoard_Corridor) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.Architectural_FloorFlush_Corridor) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.Fabric_FloorFlush_Corridor) And Not (mDeclare.cTile(index).Type = TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor) Then
            ' Each case leaves its verdict in isValid. Heights 6, 36, 45 and 60 go to helpers with
            ' the index alone, and heights 12, 21 and 24 also pass StackOnLevel. Heights 9, 15 and
            ' 30 switch to an _AddOn helper whenever StackOnLevel is above zero, so the inline
            ' rules for 15 and 30 apply only to tiles not stacked on another level.
            Select Case mDeclare.cTile(index).TileHeight
                Case TLEPAD.TileHeights.TH_6
                    isValid = Check6HeightTilePlacement(index)

                Case TLEPAD.TileHeights.TH_9
                    If mDeclare.cTile(index).StackOnLevel > 0 Then
                        isValid = Check9HeightTilePlacement_AddOn(index, mDeclare.cTile(index).StackOnLevel)
                    Else
                        isValid = Check9HeightTilePlacement(index)
                    End If

                Case TLEPAD.TileHeights.TH_12
                    isValid = Check12HeightTilePlacement(index, mDeclare.cTile(index).StackOnLevel)

                Case TLEPAD.TileHeights.TH_15
                    If mDeclare.cTile(index).StackOnLevel > 0 Then
                        isValid = Check15HeightTilePlacement_AddOn(index, mDeclare.cTile(index).StackOnLevel)
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                            ' Accepts Top from Tile_Level2 up to, but not including, 18 short of
                            ' Tile_Level1. For example, with Tile_Level2 = 100 and Tile_Level1 =
                            ' 200, Top 100 and Top 181 pass while Top 182 fails.
                            If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 18 Then
                                isValid = True
                            Else
                                isValid = False
                            End If
                        Else
                            isValid = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        ' Segmented rail panels take the tile only at PH_51 or PH_66. Both ranges
                        ' end 18 short of Tile_Level2, and the taller panel lets the range start
                        ' one level higher, at Tile_Level4 instead of Tile_Level3.
                        Select Case mDeclare.cPanel(0).pHeight
                            Case cTLEPanel.PanelHeights.PH_51
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level2 - 18 Then
                                    isValid = True
                                Else
                                    isValid = False
                                End If
                            Case cTLEPanel.PanelHeights.PH_66
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level4 And mDeclare.cTile(index).Top < mDeclare.Tile_Level2 - 18 Then
                                    isValid = True
                                Else
                                    isValid = False
                                End If
                            Case Else
                                isValid = False
                        End Select
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                        ' Both bounds are strict here, so a tile exactly at Tile_Level3 is
                        ' refused, unlike the >= lower bounds used for the other panel types.
                        ' Every rejection on this panel type shows the same level message,
                        ' whichever bound failed.
                        If mDeclare.cTile(index).Top > mDeclare.Tile_Level3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 18 Then
                            isValid = True
                        Else
                            mPanelBuilder.Status_Text_Icon(StatusBar, "Only can be placed at level 2 or 3", My.Resources.Button_Red, 0)
                            isValid = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ' Segmented panels branch first on panel height and then on whether the
                        ' tile is a whiteboard. A pHeight matched by none of these branches leaves
                        ' isValid at its default False, without a message.
                        If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                            ' At PH_30 whiteboards are refused at any position, with a message.
                            ' Any other type needs a Top of at least Tile_Level1, which means the
                            ' level 1 position or lower.
                            Select Case mDeclare.cTile(index).Type
                                Case TLEPAD.TileTypes.Whiteboard, TLEPAD.TileTypes.Whiteboard_CW
                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Cannot be placed at level 1.", My.Resources.Button_Red, 0)
                                    isValid = False
                                Case Else
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                            End Select
                        ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                            ' At PH_36 a whiteboard is refused, with a message, once its Top
                            ' reaches 3 short of Tile_Level1, and is accepted anywhere above that.
                            ' Other types need a Top of at least Tile_Level2.
                            If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                    isValid = False
                                Else
                                    isValid = True
                                End If
                            Else
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 Then
                                    isValid = True
                                Else
                                    isValid = False
                                End If
                            End If
                        ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                            If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                ' At PH_42 a whiteboard must lie in the band from 3 short of
                                ' Tile_Level2 to just before 3 short of Tile_Level1; with levels
                                ' 100 and 200 that band is [97, 197). Unlike the neighbouring
                                ' heights, this refusal posts no message. Other types need a Top
                                ' of at least Tile_Level2.
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 - 3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                                    isValid = True
                                Else
                                    isValid = False
                                End If
                            Else
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 Then
                                    isValid = True
                                Else
                                    isValid = False
                                End If
                            End If
                        ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                            ' PH_51 and PH_66 apply the same whiteboard rule as PH_36, but accept
                            ' every other tile type at any Top.
                            If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                    isValid = False
                                Else
                                    isValid = True
                                End If
                            Else
                                isValid = True
                            End If
                        ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                            If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                    mPanelBuilder.Status_Text_Icon(StatusBar, "Whiteboard tile can not be placed at level 1.", My.Resources.Button_Red, 0)
                                    isValid = False
                                Else
                                    isValid = True
                                End If
                            Else
                                isValid = True
                            End If
                        End If
                    End If

                Case TLEPAD.TileHeights.TH_21
                    isValid = Check21HeightTilePlacement(index, mDeclare.cTile(index).StackOnLevel)

                Case TLEPAD.TileHeights.TH_24
                    isValid = Check24HeightTilePlacement(index, mDeclare.cTile(index).StackOnLevel)

                Case TLEPAD.TileHeights.TH_30
                    ' 30 height tiles follow the same shape as 15 height ones: stacked tiles go to
                    ' the add-on helper, and otherwise the panel type, the panel height and
                    ' whether the tile is one of the eight glazed types choose the rule. A panel
                    ' type not matched below leaves isValid False.
                    If mDeclare.cTile(index).StackOnLevel > 0 Then
                        isValid = Check30HeightTilePlacement_AddOn(index, mDeclare.cTile(index).StackOnLevel)
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                            ' On a standard PH_66 panel, glazed tiles must sit above 3 short of
                            ' Tile_Level1, and other tiles must sit at 3 short of Tile_Level2 or
                            ' lower. With Tile_Level2 = 300, a non-glazed Top of 297 passes and
                            ' 296 fails. Standard heights other than PH_66, PH_36, PH_42 and PH_51
                            ' leave isValid False.
                            Select Case mDeclare.cTile(index).Type
                                Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                    If mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                                Case Else
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 - 3 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                            End Select
                        ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                            ' Lower standard panels (PH_36, PH_42 and PH_51 follow the same rule)
                            ' refuse glazed tiles outright, without a message, and accept other
                            ' types only from 3 short of Tile_Level1 downward.
                            Select Case mDeclare.cTile(index).Type
                                Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                    isValid = False
                                Case Else
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                            End Select
                        ElseIf mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Or mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                            Select Case mDeclare.cTile(index).Type
                                Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                    isValid = False
                                Case Else
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 - 3 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                            End Select
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                        ' The glazed test comes first, so a glazed tile is refused with the
                        ' message wherever it sits, before its position is looked at.
                        If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Glazed_Corridor Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Double_Glazed_Corridor Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Glazed Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Double_Glazed Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Then
                            mPanelBuilder.Status_Text_Icon(StatusBar, "30'' Glazed Elements cannot be placed on the Elevated Panel.", My.Resources.Button_Red, 0)
                            isValid = False
                        ElseIf mDeclare.cTile(index).Top >= mDeclare.Tile_Level1 Then
                            If mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard Or mDeclare.cTile(index).Type = TLEPAD.TileTypes.Whiteboard_CW Then
                                isValid = False
                            Else
                                isValid = True
                            End If
                        ElseIf mDeclare.cTile(index).Top >= mDeclare.Tile_Level3 And mDeclare.cTile(index).Top < mDeclare.Tile_Level2 - 22.5 Then
                            isValid = True
                        Else
                            isValid = False
                        End If
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        Select Case mDeclare.cTile(index).Type
                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                isValid = False
                            Case Else
                                ' Only True is ever assigned in these height cases, so a Top out
                                ' of range, or a pHeight not listed, leaves isValid at False. The
                                ' highest allowed position rises with panel height: Tile_Level2
                                ' for PH_36 and PH_42, Tile_Level3 for PH_51 and Tile_Level4 for
                                ' PH_66. PH_30 refuses every non-glazed type.
                                Select Case mDeclare.cPanel(0).pHeight
                                    Case cTLEPanel.PanelHeights.PH_30
                                        isValid = False
                                    Case cTLEPanel.PanelHeights.PH_36
                                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 Then
                                            isValid = True
                                        End If
                                    Case cTLEPanel.PanelHeights.PH_42
                                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level2 Then
                                            isValid = True
                                        End If
                                    Case cTLEPanel.PanelHeights.PH_51
                                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level3 Then
                                            isValid = True
                                        End If
                                    Case cTLEPanel.PanelHeights.PH_66
                                        If mDeclare.cTile(index).Top >= mDeclare.Tile_Level4 Then
                                            isValid = True
                                        End If
                                End Select
                        End Select
                    ElseIf mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        Select Case mDeclare.cTile(index).Type
                            ' Power-comm tiles on a segmented rail panel are accepted at any panel
                            ' height when Top is strictly greater than Tile_Level2. On PH_66 they
                            ' are also accepted in the band from Tile_Level4 to just before 3
                            ' short of Tile_Level3.
                            Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm, TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW, TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW, TLEPAD.TileTypes.Metal_PowerComm_CW
                                If mDeclare.cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                                    If mDeclare.cTile(index).Top >= mDeclare.Tile_Level4 And mDeclare.cTile(index).Top < mDeclare.Tile_Level3 - 3 Then
                                        isValid = True
                                    ElseIf mDeclare.cTile(index).Top > mDeclare.Tile_Level2 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                                Else
                                    If mDeclare.cTile(index).Top > mDeclare.Tile_Level2 Then
                                        isValid = True
                                    Else
                                        isValid = False
                                    End If
                                End If
                            ' Glazed tiles are refused on segmented rail panels at every height,
                            ' without a message.
                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                isValid = False
                            Case Else
                                ' Other types get two bands, checked regardless of panel height:
                                ' strictly past Tile_Level2 up to just before 3 short of
                                ' Tile_Level1, or from Tile_Level4 up to just before 3 short of
                                ' Tile_Level3. With levels 1 to 4 at 400, 300, 200 and 100, Top
                                ' 350 and Top 150 pass, while Top 250, 397 and 300 fail.
                                If mDeclare.cTile(index).Top > mDeclare.Tile_Level2 And mDeclare.cTile(index).Top < mDeclare.Tile_Level1 - 3 Then
                                    isValid = True
                                ElseIf mDeclare.cTile(index).Top >= mDeclare.Tile_Level4 And mDeclare.cTile(index).Top < mDeclare.Tile_Level3 - 3 Then
                                    isValid = True
                                Else
                                    isValid = False
                                End If
                        End Select
                    End If

                Case TLEPAD.TileHeights.TH_36
                    isValid = Check36HeightTilePlacement(index)

                Case TLEPAD.TileHeights.TH_45
                    isValid = Check45HeightTilePlacement(index)

                Case TLEPAD.TileHeights.TH_60
                    isValid = Check60HeightTilePlacement(index)

                ' A tile height with no case here is refused, without a message.
                Case Else
                    isValid = False
            End Select
        Else
            isValid = False
        End If
        ' Any path that assigned nothing returns False here, since isValid kept its default value.
        Return isValid
    End Function
End Class
