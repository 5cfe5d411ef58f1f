' Works out tile heights for each level of the panel being built, the height label shown for each
' item, and the hidden filler rows that sit above tall tiles. TheLevelHeight maps a level number
' to a TLEPAD.TileHeights value. Level 1 depends only on the type and height of cPanel(0). Higher
' levels also read the add-on height of later cPanel entries, but only when the matching
' Outsidepanel entry is visible. ItemHeight turns a tile height into a label string, and
' LoadPlaceHoldItem calls typeItem.LoadItemType to fill the rows above a cTile entry. All three
' read the shared cPanel array, so cPanel(0) must be set up before any of them is called.
Imports C1.Win.Command
Imports JalmeVo

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'Put all the outside rails for each pannel in an array

    'This function determines a single row of items height based on a whole panel height.
    'It is based on total number of rows on the panel and def certain item could only Hold certain
    'Type of items but not other type of items.
    Private Function TheLevelHeight(ByVal L As Integer) As TLEPAD.TileHeights

        ' Level 1 ignores the other panel entries. Segmented gives TH_15 and SegmentedRail gives
        ' TH_24. Standard gives TH_24 at PH_30 and TH_30 at any other height. Any other type gives
        ' TH_30.
        If L = 1 Then 'the first level of the panel
            Select Case cPanel(0).Type 'this determines the maximum height of an item in the panel
                Case cTLEPanel.PanelTypes.Segmented
                    TheLevelHeight = TLEPAD.TileHeights.TH_15
                Case cTLEPanel.PanelTypes.SegmentedRail
                    TheLevelHeight = TLEPAD.TileHeights.TH_24
                Case cTLEPanel.PanelTypes.Standard
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_30
                            TheLevelHeight = TLEPAD.TileHeights.TH_24
                        Case Else
                            TheLevelHeight = TLEPAD.TileHeights.TH_30
                    End Select
                Case Else
                    TheLevelHeight = TLEPAD.TileHeights.TH_30
            End Select

        ElseIf L = 2 Then 'the second level of the panel
            ' For a Standard panel at PH_42, PH_51 or PH_66, level 2 has a fixed height. At PH_30
            ' or PH_36 it is read from the second panel entry. Standard heights not listed here
            ' leave the result unassigned, so the function returns the default value of
            ' TLEPAD.TileHeights.
            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                'Select Case PO of standard panel
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36
                        ' This pattern repeats through the rest of the function. When the outside
                        ' rail entry is visible, its add-on height PHA_15, PHA_24 or PHA_30 maps
                        ' to TH_15, TH_24 or TH_30. If the rail is hidden, or the add-on height is
                        ' something else, no value is assigned.
                        If Outsidepanel(1).Visible Then
                            If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    ' A Standard PH_42 panel has a level-2 height of TH_6, whatever the other
                    ' entries hold.
                    Case cTLEPanel.PanelHeights.PH_42
                        TheLevelHeight = TLEPAD.TileHeights.TH_6
                    Case cTLEPanel.PanelHeights.PH_51
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                    Case cTLEPanel.PanelHeights.PH_66
                        TheLevelHeight = TLEPAD.TileHeights.TH_30
                End Select
            Else
                ' The non-Standard types are split three ways at level 2. Segmented gives TH_6 at
                ' PH_30 and TH_15 otherwise. SegmentedRail always gives TH_6. Every remaining
                ' type, including Semi_Segmented, gives TH_15.
                If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                    If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_6
                    Else
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                    End If
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    TheLevelHeight = TLEPAD.TileHeights.TH_6
                Else
                    TheLevelHeight = TLEPAD.TileHeights.TH_15
                End If
            End If
        ElseIf L = 3 Then
            'get the panel level height of the thirdh level of the panel
            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                ' At level 3, a Standard PH_36 panel reads the third entry (index 2). Every other
                ' Standard height reads the second entry (index 1).
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_36
                        If Outsidepanel(2).Visible Then
                            If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case Else
                        If Outsidepanel(1).Visible Then
                            If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                End Select
            Else
                ' At level 3, a Segmented panel reads the second entry at PH_30 or PH_36. PH_42
                ' gives TH_6, and PH_51 or PH_66 gives TH_15. Other heights are left unassigned.
                If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36
                            If Outsidepanel(1).Visible Then
                                If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                    TheLevelHeight = TLEPAD.TileHeights.TH_15
                                ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                    TheLevelHeight = TLEPAD.TileHeights.TH_24
                                ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                    TheLevelHeight = TLEPAD.TileHeights.TH_30
                                End If
                            End If
                        Case cTLEPanel.PanelHeights.PH_42
                            TheLevelHeight = TLEPAD.TileHeights.TH_6
                        Case cTLEPanel.PanelHeights.PH_51, cTLEPanel.PanelHeights.PH_66
                            TheLevelHeight = TLEPAD.TileHeights.TH_15
                    End Select
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    ' At level 3, SegmentedRail reads the second entry only at PH_36. PH_42 gives
                    ' TH_6 and every other height gives TH_15.
                    Select Case cPanel(0).pHeight
                        Case cTLEPanel.PanelHeights.PH_36
                            ' This visibility test reads cPanel(1).Visible itself, not the
                            ' Outsidepanel entry that the Standard and Segmented branches check.
                            If cPanel(1).Visible Then
                                If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                    TheLevelHeight = TLEPAD.TileHeights.TH_15
                                ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                    TheLevelHeight = TLEPAD.TileHeights.TH_24
                                ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                    TheLevelHeight = TLEPAD.TileHeights.TH_30
                                End If
                            End If
                        Case cTLEPanel.PanelHeights.PH_42
                            TheLevelHeight = TLEPAD.TileHeights.TH_6
                        Case Else
                            TheLevelHeight = TLEPAD.TileHeights.TH_15
                    End Select
                Else
                    ' At level 3, any type other than Standard, Segmented or SegmentedRail gets
                    ' TH_15.
                    TheLevelHeight = TLEPAD.TileHeights.TH_15
                End If
            End If
        ElseIf L = 4 Then
            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                ' The pHeight enum is compared numerically with 108 here. A Standard panel below
                ' that value gets no level-4 height assigned; at or above it, the fourth level
                ' comes from the third entry.
                If cPanel(0).pHeight >= 108 Then
                    If Outsidepanel(2).Visible Then
                        If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                            TheLevelHeight = TLEPAD.TileHeights.TH_15
                        ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                            TheLevelHeight = TLEPAD.TileHeights.TH_24
                        ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                            TheLevelHeight = TLEPAD.TileHeights.TH_30
                        End If
                    End If
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                ' A Semi_Segmented panel takes level 4 from the second entry, whatever its own
                ' height.
                If Outsidepanel(1).Visible Then
                    If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                    ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_24
                    ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_30
                    End If
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                ' At level 4, SegmentedRail reads the third entry at PH_36 and the second entry at
                ' PH_42 or PH_51. Any other height gives TH_15. Here too the visibility test reads
                ' cPanel itself rather than Outsidepanel.
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_36
                        If cPanel(2).Visible Then
                            If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                        If cPanel(1).Visible Then
                            If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case Else
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                End Select
            Else
                ' This branch covers Segmented and any type not tested above. It matches the
                ' SegmentedRail branch at PH_36, PH_42 and PH_51, and PH_66 gives TH_15. The empty
                ' Case Else leaves the result unassigned for any other height.
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_36
                        If cPanel(2).Visible Then
                            If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                        If cPanel(1).Visible Then
                            If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case cTLEPanel.PanelHeights.PH_66
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                    Case Else
                End Select
            End If
        ElseIf L = 5 Then
            ' At level 5, a Standard panel reads the fourth entry (index 3) and a Semi_Segmented
            ' panel reads the third entry (index 2). So the Outsidepanel and cPanel arrays must
            ' hold at least four entries before level 5 is asked for on a Standard panel.
            If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                If Outsidepanel(3).Visible Then
                    If cPanel(3).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                    ElseIf cPanel(3).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_24
                    ElseIf cPanel(3).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_30
                    End If
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                If Outsidepanel(2).Visible Then
                    If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_15
                    ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_24
                    ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                        TheLevelHeight = TLEPAD.TileHeights.TH_30
                    End If
                End If
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                ' At level 5, SegmentedRail reads a lower entry as the base panel gets taller.
                ' PH_36 reads index 3, PH_42 or PH_51 reads index 2, and any other height reads
                ' index 1. For example, a PH_42 rail panel whose visible third entry is PHA_24
                ' gives TH_24.
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_36
                        If Outsidepanel(3).Visible Then
                            If cPanel(3).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(3).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(3).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                        If Outsidepanel(2).Visible Then
                            If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case Else
                        If Outsidepanel(1).Visible Then
                            If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                End Select
            ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                ' At level 5, Segmented reads index 2 at PH_42 or PH_51 and index 1 at PH_66.
                ' Other heights are left unassigned, and so is any type not handled by the four
                ' branches at this level.
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                        If Outsidepanel(2).Visible Then
                            If cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(2).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case cTLEPanel.PanelHeights.PH_66
                        If Outsidepanel(1).Visible Then
                            If cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_15
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_24
                            ElseIf cPanel(1).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                                TheLevelHeight = TLEPAD.TileHeights.TH_30
                            End If
                        End If
                    Case Else
                End Select
            End If
        ElseIf L = 6 Then
            ' Level 6 is always TH_15, with no lookup.
            TheLevelHeight = TLEPAD.TileHeights.TH_15
        Else
            ' Any other level number falls through to TH_5, including 0, negative numbers and
            ' anything above 6.
            TheLevelHeight = TLEPAD.TileHeights.TH_5
        End If
    End Function

    ''' <summary>
    ''' Returns the height label shown for an item. The label starts as "0" and stays "0" for any
    ''' tile height, or type and height combination, that no case assigns. A positive stacking value
    ''' overrides everything else. The labels here pair with the filler rows added by
    ''' LoadPlaceHoldItem, as traced in the comments on that method.
    ''' </summary>
    Private Function ItemHeight(ByVal level_count As Integer, ByVal H As TLEPAD.TileHeights, Optional ByVal stacking As Integer = 0) As String

        'Do not display the height for those blocked out areas
        'the stacking parameter is used to determine if the panel has been stack together. If 0 there is no stacking and if greater than 0 then there is stacking.
        'stacking parameter returns the level number where the stack started
        ItemHeight = "0"
        ' When stacking is positive, H and level_count are ignored. The label comes from
        ' ConvertPanelHeight_PH_STR on the panel entry at that index, so stacking must be a valid
        ' index into cPanel.
        If stacking > 0 Then
            ItemHeight = ConvertPanelHeight_PH_STR(cPanel(stacking).pHeight, cPanel(stacking).Type)
        Else
            Select Case H
                Case TLEPAD.TileHeights.TH_9
                    ItemHeight = "9"
                Case TLEPAD.TileHeights.TH_12
                    ItemHeight = "6"
                ' For TH_21 the label depends on the panel type: "15" on SegmentedRail and "6" on
                ' Segmented. Any other type keeps "0".
                Case TLEPAD.TileHeights.TH_21
                    If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        ItemHeight = "15"
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ItemHeight = "6"
                    End If
                Case TLEPAD.TileHeights.TH_29

                    ' For TH_29, a level count of 2 gives "9" and every other count gives "24".
                    If level_count = 2 Then
                        ItemHeight = "9"
                    Else
                        ItemHeight = "24"
                    End If
                Case TLEPAD.TileHeights.TH_15
                    ItemHeight = "15"
                Case TLEPAD.TileHeights.TH_20 'place holder for 2 shelve bracket
                    ItemHeight = "15"
                ' For TH_24, a Segmented panel gives "9" and SegmentedRail gives "24". A Standard
                ' panel gives "24" only when cPanel(0) is PH_30. Any other Standard height, and
                ' any other type, keeps "0".
                Case TLEPAD.TileHeights.TH_24
                    If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ItemHeight = "9"
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                            ItemHeight = "24"
                        End If
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        ItemHeight = "24"
                    End If

                ' For TH_30, a level count of 2 gives "15" on Segmented, "6" on SegmentedRail and
                ' "30" on any other type. Counts 3 and 4 give "15" and all other counts give "30".
                ' For example, level_count 4 on a Standard panel gives "15".
                Case TLEPAD.TileHeights.TH_30
                    If level_count = 2 Then
                        If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                            ItemHeight = "15"
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                            ItemHeight = "6"
                        Else

                            ItemHeight = "30"
                        End If
                    ElseIf level_count = 3 Or level_count = 4 Then
                        ItemHeight = "15"
                    Else
                        ItemHeight = "30"
                    End If

                ' For TH_35, only a level count of 2 shortens the label. SegmentedRail gives "6"
                ' and other types give "15". Any other count gives "30".
                Case TLEPAD.TileHeights.TH_35
                    If level_count = 2 Then
                        If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                            ItemHeight = "6"
                        Else
                            ItemHeight = "15"
                        End If
                    Else
                        ItemHeight = "30"
                    End If
                ' For TH_36, a level count of 4 gives "15" and any other count gives "6".
                Case TLEPAD.TileHeights.TH_36
                    If level_count = 4 Then
                        ItemHeight = "15"
                    Else
                        ItemHeight = "6"
                    End If

                Case TLEPAD.TileHeights.TH_41
                    ItemHeight = "6"

                Case TLEPAD.TileHeights.TH_45
                    ItemHeight = "15"

                Case TLEPAD.TileHeights.TH_5
                    ItemHeight = "5"

                Case TLEPAD.TileHeights.TH_6
                    ItemHeight = "6"

            End Select
        End If


    End Function
    ''' <summary>
    ''' Adds one to three filler rows directly above the tile at index, using the offsets −1, −2 and
    ''' −3 from its VeritcalPosition. Each row goes through typeItem.LoadItemType with the same
    ''' index, PanelLocation, "^" marker, "Above Element" text and flag values; only the height
    ''' string changes. The tile's TileHeight picks the pattern, which is then refined by
    ''' LevelCount, the panel type, the tile's Level and its StackOnLevel. A TileHeight with no
    ''' branch here, such as TH_15, TH_6, TH_5 or TH_9, adds no rows.
    ''' </summary>
    Private Sub LoadPlaceHoldItem(ByVal index As Integer, ByVal LevelCount As Integer)


        'This place-holder item should be invisible on the screen
        With cTile(index)
            ' For TH_36 with three levels, the two rows add up to 30: 24 + 6 on SegmentedRail, 15
            ' + 15 otherwise. Four levels give 6 + 15, and any other count gives a single 30. If
            ' ItemHeight gets the same count, its "6" or (at 4) "15" brings each case to 36.
            If .TileHeight = TLEPAD.TileHeights.TH_36 Then
                If LevelCount = 3 Then
                    If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "24", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False, False)
                    Else
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "15", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    End If
                ElseIf LevelCount = 4 Then
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "6", True, False, False, False)
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                Else
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "30", True, False, False, False)
                End If
            ' For TH_35 with two levels, a 5 row sits at −2 and a row at −1 of 24 on SegmentedRail
            ' or 15 otherwise. Any other count gives a single 5 row. With the matching ItemHeight
            ' labels ("6", "15" or "30") each case totals 35, for example 6 + 5 + 24 on a rail
            ' panel.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_35 Then
                If LevelCount = 2 Then
                    If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then

                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "5", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "24", True, False, False, False)
                    Else
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "5", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    End If
                Else
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "5", True, False, False, False)
                End If
            ' For TH_45 with three levels, the rows are 24 + 6 on SegmentedRail and 15 + 15
            ' otherwise. Any other count gives a single 30. ItemHeight labels TH_45 "15", so each
            ' case adds up to 45.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_45 Then
                If LevelCount = 3 Then
                    If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "24", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False, False)
                    Else
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "15", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)

                    End If
                Else
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "30", True, False, False, False)
                End If
            ' For TH_41, three levels give three rows (5, then 24 + 6 on SegmentedRail or 15 + 15
            ' otherwise) and two levels give 5 + 30. Any other level count adds nothing. With
            ' ItemHeight's "6", both the three-level and two-level cases reach 41.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_41 Then

                If LevelCount = 3 Then
                    If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 3, .PanelLocation, "5", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "24", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False, False)
                    Else
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 3, .PanelLocation, "5", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "15", True, False, False, False)
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    End If
                ElseIf LevelCount = 2 Then
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "5", True, False, False, False)
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "30", True, False, False, False)
                End If
            ' TH_20 always gets a single 5 row. Together with the "15" that ItemHeight gives
            ' TH_20, the total is 20.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_20 Then
                'place holder for a tile that hangs only from above 5 pockets above is needed
                Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "5", True, False, False, False)
            ' TH_30 gets a filler only when StackOnLevel is zero or negative. A stacked tile takes
            ' its label from the stacked panel instead. The row height depends on the type and the
            ' tile's own Level rather than LevelCount. Segmented always adds 15, SegmentedRail
            ' adds 15 at Level 4 and 24 otherwise, and other types add 15 only at Level 3.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_30 Then
                If .StackOnLevel <= 0 Then
                    If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        If .Level = 4 Then
                            Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                        Else
                            Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "24", True, False, False, False)
                        End If
                    ElseIf .Level = 3 Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    End If
                End If
            ' TH_12 gets one 6 row only when StackOnLevel is exactly 0; ItemHeight's "6" for TH_12
            ' makes 12. A negative StackOnLevel adds nothing here, unlike the TH_30 branch above.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_12 Then
                If .StackOnLevel = 0 Then
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False, False)
                End If
            ' For TH_21, a filler is added only on SegmentedRail at Level 3 (6, next to the label
            ' "15") or on Segmented at Level 2 (15, next to the label "6"). Both reach 21; any
            ' other type or level adds nothing.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_21 Then
                If cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    If .Level = 3 Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False, False)
                    End If
                ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                    If .Level = 2 Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    End If
                End If
            ' TH_24 gets a 15 row only when it is not stacked and sits above the first level. A
            ' Level-1 TH_24 tile has no filler row above it.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_24 Then

                If .StackOnLevel = 0 Then
                    If .Level > 1 Then
                        Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    End If
                End If
            ' TH_29 at Level 1 gets a 5 row, which with ItemHeight's "24" makes 29. At Level 2 it
            ' gets 15 at −1 and 5 at −2, which with the label "9" also makes 29. This is the only
            ' branch that adds the nearer row before the farther one. Other levels add nothing.
            ElseIf .TileHeight = TLEPAD.TileHeights.TH_29 Then
                If .Level = 1 Then

                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "5", True, False, False, False)
                ElseIf .Level = 2 Then
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "15", True, False, False, False)
                    Call typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "5", True, False, False, False)
                End If
            End If

        End With
    End Sub
End Class
