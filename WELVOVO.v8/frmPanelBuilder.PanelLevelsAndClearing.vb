' Computes y-coordinates for BaseBoardLevel and Tile_Level1 to Tile_Level6 from the base frame
' Outsidepanel(0), the type and height of cPanel(0), and each visible add-on frame stacked above
' it. It also resets panel, tile, option and thumbnail state when a frame is cleared or a base
' frame is configured. CheckTileStackOnLevel maps a tile back to an inside frame index by
' comparing positions. ClearFrame chains the tile, add-on, thumbnail, special and property-grid
' resets. SetBaseFrameInfo prepares cPanel(0) from its type and height, looks up its part number,
' then refreshes the type label and options. All of these work on shared form fields such as
' cPanel, Outsidepanel, Insidepanel and the Tile_Level values.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each control Top is offset by panelTop plus one pixel, and smaller values lie higher on
    ''' screen. So every step up the stack subtracts either a fixed interval of the base frame (18,
    ''' 45, 72 or 90) or the Height of the next visible add-on frame. Each chain stops at the first
    ''' hidden Outsidepanel, and levels it does not reach keep the value they had after
    ''' ClearTileLevel.
    ''' </summary>
    Private Sub SetupPanelLevel()
        ClearTileLevel()
        ' The base board level is just below the bottom edge of the base frame (Top + Height).
        BaseBoardLevel = Outsidepanel(0).Top + Outsidepanel(0).Height + panelTop + 1

        If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then

            ' Standard frames 30 or 36 high have a single level at the frame's top edge, and each
            ' visible add-on frame above adds one more level by subtracting its height.
            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Or cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                Tile_Level1 = Outsidepanel(0).Top + panelTop + 1
                If Outsidepanel(1).Visible = True Then
                    Tile_Level2 = Tile_Level1 - Outsidepanel(1).Height
                    If Outsidepanel(2).Visible = True Then
                        Tile_Level3 = Tile_Level2 - Outsidepanel(2).Height
                        If Outsidepanel(3).Visible = True Then
                            Tile_Level4 = Tile_Level3 - Outsidepanel(3).Height
                        End If
                    End If

                End If
            Else ' 42 , 51 and 66
                ' For 42, 51 and 66 the top edge becomes Tile_Level2, and Tile_Level1 sits 18, 45
                ' or 90 below it. Example: with Outsidepanel(0).Top 100 and panelTop 10, a 51
                ' frame gives Tile_Level1 = 156 and Tile_Level2 = 111.
                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                    Tile_Level2 = Outsidepanel(0).Top + panelTop + 1
                    Tile_Level1 = Outsidepanel(0).Top + panelTop + 18 + 1
                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                    Tile_Level1 = Outsidepanel(0).Top + panelTop + 45 + 1
                    Tile_Level2 = Tile_Level1 - 45
                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                    Tile_Level1 = Outsidepanel(0).Top + panelTop + 90 + 1
                    Tile_Level2 = Tile_Level1 - 90
                End If

                ' Add-on levels start at Tile_Level3 here because the base frame already uses two.
                If Outsidepanel(1).Visible = True Then
                    Tile_Level3 = Tile_Level2 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level4 = Tile_Level3 - Outsidepanel(2).Height

                        If Outsidepanel(3).Visible = True Then
                            Tile_Level5 = Tile_Level4 - Outsidepanel(3).Height
                        End If

                    End If
                End If
            End If
        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
            ' Segmented frames start 45 above the frame's bottom edge (Top + Height - 45).
            Tile_Level1 = Outsidepanel(0).Top + Outsidepanel(0).Height - 45 + panelTop + 1

            ' A 30 high segmented frame puts its second level at the top edge instead of another
            ' 45 up.
            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                Tile_Level2 = Outsidepanel(0).Top + panelTop + 1
            Else
                Tile_Level2 = Tile_Level1 - 45
            End If

            ' Only the 30 and 36 cases allow a third add-on frame; the 42, 51 and 66 cases check
            ' Outsidepanel(1) and (2) only.
            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Or cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                If Outsidepanel(1).Visible = True Then
                    Tile_Level3 = Tile_Level2 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level4 = Tile_Level3 - Outsidepanel(2).Height

                        If Outsidepanel(3).Visible = True Then
                            Tile_Level5 = Tile_Level4 - Outsidepanel(3).Height
                        End If

                    End If
                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                ' For 42 the third level is pinned to the frame's top edge rather than derived
                ' from Tile_Level2.
                Tile_Level3 = Outsidepanel(0).Top + panelTop + 1

                If Outsidepanel(1).Visible = True Then
                    Tile_Level4 = Tile_Level3 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level5 = Tile_Level4 - Outsidepanel(2).Height
                    End If

                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                Tile_Level3 = Tile_Level2 - 45

                If Outsidepanel(1).Visible = True Then
                    Tile_Level4 = Tile_Level3 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level5 = Tile_Level4 - Outsidepanel(2).Height
                    End If

                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                ' A 66 segmented frame has four levels spaced 45 apart before any add-on, so
                ' add-ons start at Tile_Level5 and can reach Tile_Level6.
                Tile_Level3 = Tile_Level2 - 45
                Tile_Level4 = Tile_Level3 - 45

                If Outsidepanel(1).Visible = True Then
                    Tile_Level5 = Tile_Level4 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level6 = Tile_Level5 - Outsidepanel(2).Height
                    End If

                End If
            End If

        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
            ' Semi-segmented frames get three levels spaced 45 apart, starting 90 above the bottom
            ' edge, and the height is not consulted. Example: a bottom edge at 300 with panelTop 0
            ' gives 211, 166 and 121.
            Tile_Level1 = Outsidepanel(0).Top + Outsidepanel(0).Height + panelTop - 90 + 1
            Tile_Level2 = Tile_Level1 - 45
            Tile_Level3 = Tile_Level2 - 45

            If Outsidepanel(1).Visible = True Then
                Tile_Level4 = Tile_Level3 - Outsidepanel(1).Height

                If Outsidepanel(2).Visible = True Then
                    Tile_Level5 = Tile_Level4 - Outsidepanel(2).Height
                End If

            End If
        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
            ' Segmented-rail frames start 72 above the bottom edge, with a second level 18 higher;
            ' the height then adds fixed levels as in the segmented branch.
            Tile_Level1 = Outsidepanel(0).Top + Outsidepanel(0).Height - 72 + panelTop + 1
            Tile_Level2 = Tile_Level1 - 18

            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                If Outsidepanel(1).Visible = True Then
                    Tile_Level3 = Tile_Level2 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level4 = Tile_Level3 - Outsidepanel(2).Height

                        If Outsidepanel(3).Visible = True Then
                            Tile_Level5 = Tile_Level4 - Outsidepanel(3).Height
                        End If

                    End If
                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                ' As in the segmented branch, a 42 frame pins Tile_Level3 to the top edge.
                Tile_Level3 = Outsidepanel(0).Top + panelTop + 1

                If Outsidepanel(1).Visible = True Then
                    Tile_Level4 = Tile_Level3 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level5 = Tile_Level4 - Outsidepanel(2).Height
                    End If

                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                Tile_Level3 = Tile_Level2 - 45

                If Outsidepanel(1).Visible = True Then
                    Tile_Level4 = Tile_Level3 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level5 = Tile_Level4 - Outsidepanel(2).Height
                    End If

                End If
            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                Tile_Level3 = Tile_Level2 - 45
                Tile_Level4 = Tile_Level3 - 45

                If Outsidepanel(1).Visible = True Then
                    Tile_Level5 = Tile_Level4 - Outsidepanel(1).Height

                    If Outsidepanel(2).Visible = True Then
                        Tile_Level6 = Tile_Level5 - Outsidepanel(2).Height
                    End If

                End If
            End If

        Else
            ' Any other type, such as Door, gets no base-frame levels: Tile_Level1 is the top of
            ' Outsidepanel(1), and nothing is set when that frame is hidden.
            If Outsidepanel(1).Visible = True Then
                Tile_Level1 = Outsidepanel(1).Top + panelTop + 1

                If Outsidepanel(2).Visible = True Then
                    Tile_Level2 = Tile_Level1 - Outsidepanel(2).Height

                    If Outsidepanel(3).Visible = True Then
                        Tile_Level3 = Tile_Level2 - Outsidepanel(3).Height
                    End If

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first visible inside frame, checked from 0 to 3, whose Top plus
    ''' panelTop is at or above the tile's Top. A tile lying below several frame tops therefore gets
    ''' the lowest index. When none matches, the Int16 default 0 is returned, the same value as the
    ''' first branch.
    ''' </summary>
    Public Function CheckTileStackOnLevel(ByVal index As Integer) As Int16

        If cTile(index).Top >= Insidepanel(0).Top + panelTop And Insidepanel(0).Visible = True Then
            CheckTileStackOnLevel = 0
        ElseIf cTile(index).Top >= Insidepanel(1).Top + panelTop And Insidepanel(1).Visible = True Then
            CheckTileStackOnLevel = 1
        ElseIf cTile(index).Top >= Insidepanel(2).Top + panelTop And Insidepanel(2).Visible = True Then
            CheckTileStackOnLevel = 2
        ElseIf cTile(index).Top >= Insidepanel(3).Top + panelTop And Insidepanel(3).Visible = True Then
            CheckTileStackOnLevel = 3
        End If

    End Function

    ''' <summary>
    ''' Resets the special add-on data of panel I. The "xx" width is the same placeholder that
    ''' SetBaseFrameInfo passes to FindPartNumber_Panel, and the list price is kept as a string.
    ''' </summary>
    Private Sub ClearAddOnSpecials(ByVal I As Integer)
        cPanel(I).Special.sWidth = "xx"
        cPanel(I).Special.sPartnumber = ""
        cPanel(I).Special.sPartDescription = ""
        cPanel(I).Special.sSIFNote = ""
        cPanel(I).Special.sReportNote = ""
        cPanel(I).Special.sListPrice = "0.00"
        cPanel(I).Special.special = False
    End Sub
    ''' <summary>
    ''' Same reset as ClearAddOnSpecials, but for the top-trim special, which is only kept on
    ''' cPanel(0).
    ''' </summary>
    Private Sub ClearTopTrimSpecials()
        cPanel(0).SpecialTopTrim.sWidth = "xx"
        cPanel(0).SpecialTopTrim.sPartnumber = ""
        cPanel(0).SpecialTopTrim.sPartDescription = ""
        cPanel(0).SpecialTopTrim.sSIFNote = ""
        cPanel(0).SpecialTopTrim.sReportNote = ""
        cPanel(0).SpecialTopTrim.sListPrice = "0.00"
        cPanel(0).SpecialTopTrim.special = False
    End Sub

    ''' <summary>
    ''' Returns the form to an empty frame in this order: tiles and their grid, then add-ons and
    ''' thumbnails, then flags, the four cPanel entries and the top-trim special.
    ''' ClearPanelPropertyGrid runs last, so the docking tab ends on the panel-types page.
    ''' </summary>
    Private Sub ClearFrame()
        ClearAllTiles()
        RemoveAllAddOns()
        ClearExFrameImage()
        Stack_Ok = True
        FileOpened = False
        bool24inchadded = False
        bool30inchadded = False
        bool21inchadded = False
        bool12inchadded = False
        bmpPanelType = Nothing
        txtPanelTypeDescription.Text = ""
        lblPanelType.Visible = False
        pnlTopTrim.Visible = False
        ' Each of the four cPanel entries is hidden and loses its part number and TFR.
        ' ClearAddOnSpecials runs for every index, including the base panel 0.
        For I As Integer = 0 To 3
            cPanel(I).Visible = False
            cPanel(I).PartNumber = ""
            cPanel(I).TFR = ""
            ClearAddOnSpecials(I)
        Next
        ClearTopTrimSpecials()
        lblTopTrim.ForeColor = Color.Black
        ClearPanelPropertyGrid()
    End Sub

    ''' <summary>
    ''' Detaching the selected object empties the element grid, and the docking tab returns to the
    ''' panel-types page.
    ''' </summary>
    Private Sub ClearelementPropertyGrid()
        ElementPropertyGrid.SelectedObject = Nothing
        C1DockingTab.SelectedTab = c1dtpPanelTypes
    End Sub

    ''' <summary>
    ''' Both the panel grid and the top-trim grid are detached, with the same tab switch as
    ''' ClearelementPropertyGrid.
    ''' </summary>
    Private Sub ClearPanelPropertyGrid()
        PanelPropertyGrid.SelectedObject = Nothing
        ToptrimPropertyGrid.SelectedObject = Nothing
        C1DockingTab.SelectedTab = c1dtpPanelTypes
    End Sub

    ''' <summary>
    ''' Both flags default to True, so a call with no arguments clears the frame options of all four
    ''' panels and the top-trim options of cPanel(0); pass False to keep one group. Each cleared
    ''' group is marked not complete, and its picture shows the Incomplete image.
    ''' </summary>
    Private Sub ClearFrameOptions(Optional ByVal toptrim As Boolean = True, Optional ByVal frame As Boolean = True)
        If frame = True Then
            For m As Integer = 0 To 3
                With cPanel(m)
                    .FrameON_Counter = 0
                    .GTable_Counter = 0
                    .FrameON_Level = Nothing
                    .FrameOptions = ""
                    .FrameOptionDescriptions = ""
                    .Complete = False
                    outsidePic(m).Image = My.Resources.Incomplete
                End With
            Next
        End If
        If toptrim = True Then
            With cPanel(0)
                .TopTrimON_Counter = 0
                .TopTrim_Gtable_Counter = 0
                .TopTrimON_Level = Nothing
                .TopTrimOptions = ""
                .TopTrimOptiondescriptions = ""
                .TopTrimOptionComplete = False
                picTopTrimOption.Image = My.Resources.Incomplete
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clears the fifteen tile slots 0 to 14, then empties the element grid and shows the
    ''' panel-types tab.
    ''' </summary>
    Private Sub ClearAllTiles()
        For index As Int16 = 0 To 14
            ClearTile(index)
        Next
        ClearelementPropertyGrid()
    End Sub

    ''' <summary>
    ''' Reads cPanel(0).Type and pHeight, so both must be set before the call. The total height
    ''' starts as the base height, and the part number is looked up with the "xx" width placeholder.
    ''' Backgrounds follow cPanel(0).Type, while the example thumbnails follow selectedType. The
    ''' label and SwitchBaseFrameOptions(0) run last on every path.
    ''' </summary>
    Private Sub SetBaseFrameInfo(ByVal selectedType As cTLEPanel.PanelTypes, Optional ByVal newPanel As Boolean = False)

        cPanel(0).Index = 0
        cPanel(0).pHeightTotal = cPanel(0).pHeight

        setBasePanelTypes(cPanel(0).Type)
        SetExFrameImage(selectedType)
        SetPanelFrameHeights(0, cPanel(0).pHeight)

        cPanel(0).Flattened = boolFlattened

        cPanel(0).PartNumber = FindPartNumber_Panel(cPanel(0).Type, ConvertPanelHeight_PH_STR(cPanel(0).pHeight, cPanel(0).Type), "xx")
        ' For an existing panel, the type combo takes the total-height label text. With
        ' ShowOptionWindow on, the option window opens, and TFR and part-number assignment are not
        ' done here. A new panel only gets its TFR, without AssignPanelPartnumber.
        If newPanel = False Then
            cboTypes.Text = lblTotalHeight.Text
            If ShowOptionWindow = True Then
                ShowPanelOption(True, False, False)
            Else
                cPanel(0).TFR = LN_Value_TFR(0)
                AssignPanelPartnumber(0)
            End If
        Else
            cPanel(0).TFR = LN_Value_TFR(0)
        End If

        SetPanelTypeLabel()

        SwitchBaseFrameOptions(0)

    End Sub

    ''' <summary>
    ''' Builds the caption from the frame style text plus a code made of the style value and a
    ''' letter per type (T, C, L or S). Door and add-on types get fixed text, and any other type
    ''' leaves the label empty.
    ''' </summary>
    Private Sub SetPanelTypeLabel()
        lblPanelType.Text = ""
        Select Case cPanel(0).Type
            Case cTLEPanel.PanelTypes.Standard
                lblPanelType.Text = ConvertPanelFrameStyle_Str(cPanel(0).panelFrameStyle) & " Panel - Standard (KP" & cPanel(0).panelFrameStyle.ToString & "T)"
            Case cTLEPanel.PanelTypes.Segmented
                lblPanelType.Text = ConvertPanelFrameStyle_Str(cPanel(0).panelFrameStyle) & " Panel - Segmented (KP" & cPanel(0).panelFrameStyle.ToString & "C)"
            Case cTLEPanel.PanelTypes.SegmentedRail
                lblPanelType.Text = ConvertPanelFrameStyle_Str(cPanel(0).panelFrameStyle) & " Panel - Segmented-30''-Rail  (KP" & cPanel(0).panelFrameStyle.ToString & "L)"
            Case cTLEPanel.PanelTypes.Semi_Segmented
                lblPanelType.Text = ConvertPanelFrameStyle_Str(cPanel(0).panelFrameStyle) & " Panel - Semi-Segmented (KP" & cPanel(0).panelFrameStyle.ToString & "S)"
            Case cTLEPanel.PanelTypes.Door
                lblPanelType.Text = "Door Panel"
            Case cTLEPanel.PanelTypes.Non_Symmetric
                lblPanelType.Text = "Non Symmetric Add-On Panel"
            Case cTLEPanel.PanelTypes.Symmetric
                lblPanelType.Text = "Symmetric Add-On Panel"
            Case Else
                lblPanelType.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' The four framed types share the frame background and show both raceways. Door swaps in door
    ''' images, hides the raceways and shows the door-swing label. Any other type matches no case
    ''' and leaves these controls as they were.
    ''' </summary>
    Private Sub setBasePanelTypes(ByVal pnlType As cTLEPanel.PanelTypes)

        Select Case pnlType
            Case cTLEPanel.PanelTypes.Standard, cTLEPanel.PanelTypes.Semi_Segmented, cTLEPanel.PanelTypes.Segmented, cTLEPanel.PanelTypes.SegmentedRail


                Outsidepanel(0).BackgroundImage = My.Resources.Frame
                Insidepanel(0).BackgroundImage = My.Resources.Frame

                OutsidePanel_raceway.Visible = True
                InsidePanel_raceway.Visible = True

                lblPanelType.Visible = True
                pnlTopTrim.Visible = True
                lblDoorSwing.Visible = False
                mnuCPanel.Enabled = True
                mnuPanelOptions.Enabled = True
            Case cTLEPanel.PanelTypes.Door
                Outsidepanel(0).BackgroundImage = My.Resources.DoorOut
                Insidepanel(0).BackgroundImage = My.Resources.DoorIn
                OutsidePanel_raceway.Visible = False
                InsidePanel_raceway.Visible = False

                lblPanelType.Visible = True
                pnlTopTrim.Visible = True
                lblDoorSwing.Visible = True
                mnuCPanel.Enabled = True
                mnuPanelOptions.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Restores each example picture to its default image. In the Standard and Segmented arrays,
    ''' indices 0 to 4 show heights 36, 42, 51, 66 and 30, while SegmentedRail has no 30 entry. Only
    ''' Ex_AddFrame indices 0 to 5, 10 and 11 are set.
    ''' </summary>
    Private Sub ClearExFrameImage()
        Ex_Standard(0).Image = My.Resources.Standard36
        Ex_Standard(1).Image = My.Resources.Standard42
        Ex_Standard(2).Image = My.Resources.Standard51
        Ex_Standard(3).Image = My.Resources.Standard66
        Ex_Standard(4).Image = My.Resources.Standard30

        Ex_AddFrame(0).Image = My.Resources.Add_On_15
        Ex_AddFrame(1).Image = My.Resources.Add_On_24
        Ex_AddFrame(2).Image = My.Resources.Add_On_30
        Ex_AddFrame(3).Image = My.Resources.Add_On_15
        Ex_AddFrame(4).Image = My.Resources.Add_On_24
        Ex_AddFrame(5).Image = My.Resources.Add_On_30
        Ex_AddFrame(10).Image = My.Resources.Add_On_6
        Ex_AddFrame(11).Image = My.Resources.Add_On_6

        Ex_Segmented(0).Image = My.Resources.Segmented36
        Ex_Segmented(1).Image = My.Resources.Segmented42
        Ex_Segmented(2).Image = My.Resources.Segmented51
        Ex_Segmented(3).Image = My.Resources.Segmented66
        Ex_Segmented(4).Image = My.Resources.Segmented30

        Ex_SegmentedRail(0).Image = My.Resources.SegmentedRail36
        Ex_SegmentedRail(1).Image = My.Resources.SegmentedRail42
        Ex_SegmentedRail(2).Image = My.Resources.SegmentedRail51
        Ex_SegmentedRail(3).Image = My.Resources.SegmentedRail66

        Ex_Semi_Segmented3.Image = My.Resources.Semi_Segmented66

        Ex_Door.Image = My.Resources.door_81
        ' All five PanelOptions pictures go back to the page-corner image.
        For x As Int16 = 0 To 4
            PanelOptions(x).Image = My.Resources.Page_Corner1
        Next

    End Sub
End Class
