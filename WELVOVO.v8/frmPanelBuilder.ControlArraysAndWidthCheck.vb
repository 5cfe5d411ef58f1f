' Builds indexed arrays over the form's designer controls and creates fifteen tile controls at
' runtime, then uses them to check whether a panel width suits the current panel and its placed
' tiles, to sort a tile's top into a level band, and to gather print data for a preview. The
' fifteen-entry cTile array filled by SetControlArray is read by ColorTextLabel and WidthOK, so
' SetControlArray must run before either. cPanel(0) holds the panel type loaded now, and
' SetPanelOptionLabel, WidthOK and SetPrintVariables all read it. SetPrintVariables loads each
' chosen panel type in turn, so the form's tiles and design panel show that type while its labels,
' image, legends and notes are captured into the shared print arrays.
Option Explicit On
Imports System.CodeDom.Compiler
Imports C1.Win.Command
Imports DragButtonLib.v8.PBDragButton
Imports MainFunctions.TLE.v8.Constants.File
Imports PBPrint.v8.ctlPanelTypeProperties
Imports SelreBex.v8
Imports JalmeVo.v8.cDeclarations
Imports personnelDB.v8
Imports SelreBex.v8.cPanelBuilder
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks all fifteen tiles and builds two comma-separated lists of colour labels, one for
    ''' placed outside tiles and one for placed inside tiles, returned as "outside|inside". For
    ''' example, tile 0 outside with label A, tile 2 inside with label B and tile 5 outside with
    ''' label C give "A,C|B". Placed tiles with any other location are skipped, and with no placed
    ''' tiles the result is just "|".
    ''' </summary>
    Private Function ColorTextLabel() As String
        ColorTextLabel = ""
        ' Both arrays have fifteen slots, one per tile, and their counters advance only on a
        ' matching location, so each array fills from slot 0 with no gaps.
        Dim FilterTextLabeltop(14) As String
        Dim TextLabeltopString As String = ""
        Dim FilterTextLabelinSide(14) As String
        Dim TextLabelInSideString As String = ""
        Dim LabelIndex As Integer
        Dim index As Integer = 0
        Dim Interior_index As Integer = 0
        For LabelIndex = 0 To 14
            If cTile(LabelIndex).Placed Then
                If cTile(LabelIndex).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                    FilterTextLabelinSide(Interior_index) = FindTileColorLabel(cTile(LabelIndex).ButtonColor, LabelIndex)
                    ' The first label starts the list without a leading comma, and each later one
                    ' is appended after a comma.
                    If TextLabelInSideString = "" Then
                        TextLabelInSideString = FilterTextLabelinSide(Interior_index)
                    Else
                        TextLabelInSideString += "," & FilterTextLabelinSide(Interior_index)
                    End If
                    Interior_index += 1
                End If
                If cTile(LabelIndex).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                    FilterTextLabeltop(index) = FindTileColorLabel(cTile(LabelIndex).ButtonColor, LabelIndex)
                    If TextLabeltopString = "" Then
                        TextLabeltopString = FilterTextLabeltop(index)
                    Else
                        TextLabeltopString += "," & FilterTextLabeltop(index)
                    End If
                    index += 1
                End If
            End If
        Next
        ' The pipe keeps the outside list first and the inside list second, so the two halves can
        ' be told apart.
        ColorTextLabel = TextLabeltopString & "|" & TextLabelInSideString
    End Function

    ''' <summary>
    ''' Resizes the print arrays, then loads each non-empty name in pnlTypeName(0..pnlIndex) and
    ''' records that type's file path, description, tile labels, design image, options, fabric
    ''' legends and notes. previewIndex packs the results, so names "A", "", "B" fill slots 1 and 2
    ''' and skip the empty entry. The number of non-empty names must not exceed SelectedListIndex or
    ''' the writes go past the arrays. If a load fails the sub leaves at once, so the INI flags are
    ''' not written and no preview is shown.
    ''' </summary>
    Public Sub SetPrintVariables(pnlIndex As Integer, pnlTypeName As String())
        ReDim PreviewPanelType(SelectedListIndex - 1)
        ' These two arrays get SelectedListIndex + 1 slots and are written at previewIndex, which
        ' starts at 1, so slot 0 stays unfilled; the other arrays are zero-based at previewIndex -
        ' 1.
        ReDim TileColorTextLabel(SelectedListIndex)
        ReDim TileColorTextLabelTop(SelectedListIndex)
        ReDim PanelTypeBitmap(SelectedListIndex - 1)
        ReDim strFabricLegend(SelectedListIndex - 1, 1)
        ReDim Text_Notes(SelectedListIndex - 1, 2)
        ReDim PreviewPanelTypeDescription(SelectedListIndex - 1)
        ReDim PanelOptionPreview(0)
        PrintPreview = True
        Dim previewIndex As Integer = 1
        Dim index As Integer
        For index = 0 To pnlIndex
            If pnlTypeName(index) = "" Then Continue For
            If Not Load_PTY(strTheProjectPath & "\" & pnlTypeName(index)) Then Exit Sub
            ' Processes pending window messages after the load, so the form's controls can update
            ' before pnlDesign is captured a few lines down.
            Application.DoEvents()
            ' The stored path is built from strPanelTypeName with ".pty" added, not from the name
            ' passed in.
            PreviewPanelType(previewIndex - 1) = strTheProjectPath & "\" & strPanelTypeName & ".pty"
            PreviewPanelTypeDescription(previewIndex - 1) = cPanel(0).TypeDescription
            TileColorTextLabel(previewIndex) = ColorTextLabel()
            TileColorTextLabelTop(previewIndex) = ColorTextLabelTop()
            PanelTypeBitmap(previewIndex - 1) = cCopy.GetFormImage(pnlDesign)

            SetupPanelOptionStructure(previewIndex - 1)
            Dim idx As Integer
            ' Both legend columns for a panel type get their own call to FabricColorLegend.
            For idx = 0 To 1
                strFabricLegend(previewIndex - 1, idx) = FabricColorLegend()
            Next
            For idx = 0 To 2
                Text_Notes(previewIndex - 1, idx) = Text_Note(idx)
            Next
            previewIndex = previewIndex + 1
        Next index
        ' Both print flags are written to the INI file before the form hides and the preview
        ' opens.
        Call cmm.INI_Write("Print", "MeVisible", "False", strPathINI)
        Call cmm.INI_Write("Print", "PrintClosed", "False", strPathINI)
        Me.Visible = False
        ShowPrintPreview(SelectedListIndex)
    End Sub
    ''' <summary>
    ''' Turns off the print, preview, save, save-as and help menus, the type list and the toolbar;
    ''' EnableProjectPanel turns the same seven controls back on, so the two lists must change
    ''' together.
    ''' </summary>
    Private Sub DisableProjectPanel()
        mnuPrint.Enabled = False
        mnuPreviewPanelType.Enabled = False
        mnuSave.Enabled = False
        cboTypes.Enabled = False
        mnuHelp.Enabled = False
        mnuSaveAs.Enabled = False
        PanelTypeTooBar.Enabled = False
    End Sub
    Private Sub EnableProjectPanel()
        mnuPrint.Enabled = True
        mnuPreviewPanelType.Enabled = True
        mnuSave.Enabled = True
        cboTypes.Enabled = True
        mnuHelp.Enabled = True
        mnuSaveAs.Enabled = True
        PanelTypeTooBar.Enabled = True
    End Sub


    ''' <summary>
    ''' Updates the door-swing label, the panel background images and the top trim text for the
    ''' panel in cPanel(0). For a door, right swing uses the out and in images as named, while left
    ''' swing swaps them for both lever handles. The no-handle images are the same for either swing,
    ''' and any other handle value leaves the images unchanged.
    ''' </summary>
    Private Sub SetPanelOptionLabel()
        Call SetPanelTypeLabel()
        If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
            If cPanel(0).DoorSwingRight Then
                lblDoorSwing.Text = "R"
                If cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_Deadbolt Then
                    Outsidepanel(0).BackgroundImage = My.Resources.DoorOut
                    Insidepanel(0).BackgroundImage = My.Resources.DoorIn
                ElseIf cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_NoLock Then
                    Outsidepanel(0).BackgroundImage = My.Resources.DoorOut
                    Insidepanel(0).BackgroundImage = My.Resources.DoorIn
                ElseIf cPanel(0).DoorHandle = cTLEPanel.DoorHandles.None Then
                    Outsidepanel(0).BackgroundImage = My.Resources.DoorOutNo
                    Insidepanel(0).BackgroundImage = My.Resources.DoorInNo
                End If
            Else
                lblDoorSwing.Text = "L"
                If cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_Deadbolt Then
                    Outsidepanel(0).BackgroundImage = My.Resources.DoorIn
                    Insidepanel(0).BackgroundImage = My.Resources.DoorOut
                ElseIf cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_NoLock Then
                    Outsidepanel(0).BackgroundImage = My.Resources.DoorIn
                    Insidepanel(0).BackgroundImage = My.Resources.DoorOut
                ElseIf cPanel(0).DoorHandle = cTLEPanel.DoorHandles.None Then
                    Outsidepanel(0).BackgroundImage = My.Resources.DoorOutNo
                    Insidepanel(0).BackgroundImage = My.Resources.DoorInNo
                End If
            End If
        Else
            ' Borders are reset to single first, so only frame style E ends up borderless,
            ' whatever the earlier style was.
            InsidePanel_raceway.BorderStyle = BorderStyle.FixedSingle
            OutsidePanel_raceway.BorderStyle = BorderStyle.FixedSingle
            ' W and U frames show no raceway image and X shows its own image. Any other frame
            ' style keeps whatever image was already set.
            If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W Or cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U Then
                OutsidePanel_raceway.BackgroundImage = Nothing
                InsidePanel_raceway.BackgroundImage = Nothing
            ElseIf cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                OutsidePanel_raceway.BackgroundImage = My.Resources.BaseRaceway1
                InsidePanel_raceway.BackgroundImage = My.Resources.BaseRaceway1
                InsidePanel_raceway.BorderStyle = BorderStyle.None
                OutsidePanel_raceway.BorderStyle = BorderStyle.None
            ElseIf cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                OutsidePanel_raceway.BackgroundImage = My.Resources.BaseRacewayFF
                InsidePanel_raceway.BackgroundImage = My.Resources.BaseRacewayFF
            End If
        End If
        ' The top trim part number is set on cPanel(0) before AssignToptrimPartnumber runs and
        ' before the label text is built.
        cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, cPanel(0).SpecialTopTrim.sWidth)
        AssignToptrimPartnumber()
        lblTopTrimText.Text = sTopTrim & ConvertPanelToptrim_Str(cPanel(0).TopTrim)
    End Sub

    ''' <summary>
    ''' Fills the indexed arrays from the designer's numbered controls: eighteen tab groups and
    ''' pages, four outside panels, inside panels, pictures and part-number labels, twelve add-on
    ''' labels and frames, five standard and five segmented controls, four segmented rails, five
    ''' option panels and four panel labels. It also creates the fifteen tiles. Array slot i always
    ''' holds the control whose name ends in i.
    ''' </summary>
    Private Sub SetControlArray()
        '--create control array  

        Pages(0) = TabG_0
        Pages(1) = TabG_1
        Pages(2) = TabG_2
        Pages(3) = TabG_3
        Pages(4) = TabG_4
        Pages(5) = TabG_5
        Pages(6) = TabG_6
        Pages(7) = TabG_7
        Pages(8) = TabG_8
        Pages(9) = TabG_9
        Pages(10) = TabG_10
        Pages(11) = TabG_11
        Pages(12) = TabG_12
        Pages(13) = TabG_13
        Pages(14) = TabG_14
        Pages(15) = TabG_15
        Pages(16) = TabG_16
        Pages(17) = TabG_17

        Tab_Page(0) = Tab_Page0
        Tab_Page(1) = Tab_Page1
        Tab_Page(2) = Tab_Page2
        Tab_Page(3) = Tab_Page3
        Tab_Page(4) = Tab_Page4
        Tab_Page(5) = Tab_Page5
        Tab_Page(6) = Tab_Page6
        Tab_Page(7) = Tab_Page7
        Tab_Page(8) = Tab_Page8
        Tab_Page(9) = Tab_Page9
        Tab_Page(10) = Tab_Page10
        Tab_Page(11) = Tab_Page11
        Tab_Page(12) = Tab_Page12
        Tab_Page(13) = Tab_Page13
        Tab_Page(14) = Tab_Page14
        Tab_Page(15) = Tab_Page15
        Tab_Page(16) = Tab_Page16
        Tab_Page(17) = Tab_Page17




        Me.Outsidepanel(0) = Me.OutsidePanel_0
        Me.Outsidepanel(1) = Me.OutsidePanel_1
        Me.Outsidepanel(2) = Me.OutsidePanel_2
        Me.Outsidepanel(3) = Me.OutsidePanel_3


        Me.Insidepanel(0) = Me.InsidePanel_0
        Me.Insidepanel(1) = Me.InsidePanel_1
        Me.Insidepanel(2) = Me.InsidePanel_2
        Me.Insidepanel(3) = Me.InsidePanel_3

        Me.outsidePic(0) = Me.outsidePic_0
        Me.outsidePic(1) = Me.outsidePic_1
        Me.outsidePic(2) = Me.outsidePic_2
        Me.outsidePic(3) = Me.outsidePic_3

        Me.lblPanelPartnumber(0) = Me.lblPanelPartnumber0
        Me.lblPanelPartnumber(1) = Me.lblPanelPartnumber1
        Me.lblPanelPartnumber(2) = Me.lblPanelPartnumber2
        Me.lblPanelPartnumber(3) = Me.lblPanelPartnumber3

        Me.lblAddOnNumber(0) = Me.lblAddOnNumber0
        Me.lblAddOnNumber(1) = Me.lblAddOnNumber1
        Me.lblAddOnNumber(2) = Me.lblAddOnNumber2
        Me.lblAddOnNumber(3) = Me.lblAddOnNumber3
        Me.lblAddOnNumber(4) = Me.lblAddOnNumber4
        Me.lblAddOnNumber(5) = Me.lblAddOnNumber5
        Me.lblAddOnNumber(6) = Me.lblAddOnNumber6
        Me.lblAddOnNumber(7) = Me.lblAddOnNumber7
        Me.lblAddOnNumber(8) = Me.lblAddOnNumber8
        Me.lblAddOnNumber(9) = Me.lblAddOnNumber9
        Me.lblAddOnNumber(10) = Me.lblAddOnNumber10
        Me.lblAddOnNumber(11) = Me.lblAddOnNumber11


        Me.Ex_AddFrame(0) = Me.Ex_AddFrame_0
        Me.Ex_AddFrame(1) = Me.Ex_AddFrame_1
        Me.Ex_AddFrame(2) = Me.Ex_AddFrame_2
        Me.Ex_AddFrame(3) = Me.Ex_AddFrame_3
        Me.Ex_AddFrame(4) = Me.Ex_AddFrame_4
        Me.Ex_AddFrame(5) = Me.Ex_AddFrame_5
        Me.Ex_AddFrame(6) = Me.Ex_AddFrame_6
        Me.Ex_AddFrame(7) = Me.Ex_AddFrame_7
        Me.Ex_AddFrame(8) = Me.Ex_AddFrame_8
        Me.Ex_AddFrame(9) = Me.Ex_AddFrame_9
        Me.Ex_AddFrame(10) = Me.Ex_AddFrame_10
        Me.Ex_AddFrame(11) = Me.Ex_AddFrame_11

        Me.Ex_Standard(0) = Me.Ex_Standard0
        Me.Ex_Standard(1) = Me.Ex_Standard1
        Me.Ex_Standard(2) = Me.Ex_Standard2
        Me.Ex_Standard(3) = Me.Ex_Standard3
        Me.Ex_Standard(4) = Me.Ex_Standard4

        Me.Ex_Segmented(0) = Me.Ex_Segmented0
        Me.Ex_Segmented(1) = Me.Ex_Segmented1
        Me.Ex_Segmented(2) = Me.Ex_Segmented2
        Me.Ex_Segmented(3) = Me.Ex_Segmented3
        Me.Ex_Segmented(4) = Me.Ex_Segmented4


        Me.Ex_SegmentedRail(0) = Me.Ex_SegmentedRail0
        Me.Ex_SegmentedRail(1) = Me.Ex_SegmentedRail1
        Me.Ex_SegmentedRail(2) = Me.Ex_SegmentedRail2
        Me.Ex_SegmentedRail(3) = Me.Ex_SegmentedRail3


        Dim LabelIndex As Integer

        ' Each tile starts hidden at the same spot with width 115 and height TH_6, and shares one
        ' popup menu and one set of mouse handlers. Its Index equals its slot in cTile. The shared
        ' _TLEPAd field is reused, so after the loop it refers to tile 14.
        For LabelIndex = 0 To 14

            _TLEPAd = New TLEPAD()
            With _TLEPAd

                .Name = "TLEPAD" & LabelIndex.ToString
                .Parent = Me
                .Location = New Point(100, 500)
                .Index = LabelIndex
                .Visible = False
                .ContextMenuStrip = mnuPopupTile
                .BackgroundImageLayout = ImageLayout.None
                .Width = 115
                .TileHeight = TLEPAD.TileHeights.TH_6
                .Index = LabelIndex

                Controls.Add(_TLEPAd)
                AddHandler .MouseDown, AddressOf cTile_MouseDown
                AddHandler .MouseMove, AddressOf cTile_MouseMove
                AddHandler .MouseLeave, AddressOf cTile_MouseLeave
                AddHandler .MouseUp, AddressOf cTile_MouseUp
                cTile(LabelIndex) = _TLEPAd
            End With
        Next LabelIndex


        PanelOptions(0) = Me.Paneloptions0
        PanelOptions(1) = Me.PanelOptions1
        PanelOptions(2) = Me.PanelOptions2
        PanelOptions(3) = Me.Paneloptions3
        PanelOptions(4) = Me.Paneloptions4


        pnlLabel(0) = Me.pnlLablel0
        pnlLabel(1) = Me.pnlLablel1
        pnlLabel(2) = Me.pnlLablel2
        pnlLabel(3) = Me.pnlLablel3


    End Sub
    Private Function WidthOK(TheWidth As Integer) As Boolean
        Static bOK As Boolean = True 'gets set once
        Dim LabelIndex As Short
        WidthOK = False
        'door width
        If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
            If TheWidth <> 36 Then Return False
            bOK = True
        Else 'raceway
            If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U Or cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W Then
                bOK = True
            Else
                Select Case TheWidth
                    Case 54, 60
                        bOK = False
                    Case Else
                        bOK = True
                End Select
            End If
        End If
        'tile width
        If bOK Then
            For LabelIndex = 0 To 14
                Dim tile = cTile(LabelIndex)
                ' Once a tile fails, bOK stays False and later tiles are not examined, so the
                ' first failing tile decides the result.
                If tile.Placed AndAlso bOK Then
                    ' A tile with special settings passes at any width.
                    If tile.Specials.special Then
                        bOK = True
                    Else
                        Select Case tile.Type
                            Case TLEPAD.TileTypes.Architectural_FloorFlush,
                            TLEPAD.TileTypes.Architectural_FloorFlush_Corridor,
                            TLEPAD.TileTypes.Acoustic_FloorFlush,
                            TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor,
                            TLEPAD.TileTypes.Wood, TLEPAD.TileTypes.Wood_Corridor,
                            TLEPAD.TileTypes.BaseBoard, TLEPAD.TileTypes.Wood_PowerComm,
                            TLEPAD.TileTypes.BaseBoard_Corridor, TLEPAD.TileTypes.Wood_FloorFlush, TLEPAD.TileTypes.Wood_FloorFlush_CW,
                            TLEPAD.TileTypes.Wood_PowerComm_FloorFlush, TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW,
                            TLEPAD.TileTypes.Laminate, TLEPAD.TileTypes.Laminate_FloorFlush,
                            TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush,
                            TLEPAD.TileTypes.Laminate_CW, TLEPAD.TileTypes.Laminate_FloorFlush_CW,
                            TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW,
                            TLEPAD.TileTypes.Monolithic_Acoustic_Power, TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW,
                            TLEPAD.TileTypes.Monolithic_Metal_Power, TLEPAD.TileTypes.Monolithic_Metal_Power_CW,
                            TLEPAD.TileTypes.Monolithic_Wood_Power, TLEPAD.TileTypes.Monolithic_Wood_Power_CW,
                            TLEPAD.TileTypes.Monolithic_Laminate_Power, TLEPAD.TileTypes.Monolithic_Laminate_Power_CW
                                ' For example, a 54 width with a placed Wood tile fails here even
                                ' if the frame check passed.
                                Select Case TheWidth
                                    Case 24, 30, 36, 42, 48
                                        bOK = True
                                    Case Else
                                        bOK = False
                                End Select
                            Case TLEPAD.TileTypes.Metal_FloorFlush, TLEPAD.TileTypes.Metal_FloorFlush_Corridor, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush_CW
                                ' For example, a tile height of 160 with width 48 fails, since 48
                                ' is not in the list below, while the same tile below 150 passes
                                ' at 48.
                                Dim h As Integer : h = tile.TileHeight
                                ' Metal floor-flush tiles shorter than 150 fit any width.
                                ' Tiles after this one are still checked.
                                If h < 150 Then
                                    bOK = True
                                Else
                                    Select Case TheWidth
                                        Case 24, 30, 36, 42
                                            bOK = True
                                        Case Else
                                            bOK = False
                                    End Select
                                End If
                            Case TLEPAD.TileTypes.Acoustic, TLEPAD.TileTypes.Acoustic_Corridor
                                ' Acoustic tiles up to height 106 fit any width; taller ones need
                                ' 24 to 48 in steps of 6.
                                If tile.TileHeight <= 106 Then
                                    bOK = True
                                Else
                                    Select Case TheWidth
                                        Case 24, 30, 36, 42, 48
                                            bOK = True
                                        Case Else
                                            bOK = False
                                    End Select
                                End If
                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Double_Glazed
                                ' Under catalog "TQL" a glazed tile passes only at height TH_15
                                ' with width 36 or 48. Under any other catalog it passes at any
                                ' width.
                                If CatalogCode = "TQL" Then
                                    If tile.TileHeight = TLEPAD.TileHeights.TH_15 Then
                                        Select Case TheWidth
                                            Case 36, 48
                                                bOK = True
                                            Case Else
                                                bOK = False
                                        End Select
                                    Else
                                        bOK = False
                                    End If
                                Else
                                    bOK = True
                                End If
                            ' Tile types not listed here fit any width.
                            Case Else
                                bOK = True
                        End Select
                    End If
                End If
            Next
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Zeroes the six tile level bounds and the baseboard level used by CheckTileLevel.
    ''' </summary>
    Private Sub ClearTileLevel()
        Tile_Level1 = 0
        Tile_Level2 = 0
        Tile_Level3 = 0
        Tile_Level4 = 0
        Tile_Level5 = 0
        Tile_Level6 = 0
        BaseBoardLevel = 0
    End Sub
    ''' <summary>
    ''' Maps a tile top coordinate to a level band between successive bounds. This assumes
    ''' BaseBoardLevel &gt; Tile_Level1 &gt; Tile_Level2 and so on. Each band's lower edge reaches 3
    ''' below its own level. For example, with BaseBoardLevel 400, Tile_Level1 300 and Tile_Level2
    ''' 200, a top of 298 gives 1 and a top of 250 gives 2. Where bands overlap, the lower-numbered
    ''' level wins because it is tested first.
    ''' </summary>
    Public Function CheckTileLevel(tileTop As Integer) As Short
        If tileTop >= Tile_Level1 - 3 And tileTop < BaseBoardLevel - 3 Then
            CheckTileLevel = 1
        ElseIf tileTop >= Tile_Level2 - 3 And tileTop < Tile_Level1 Then
            CheckTileLevel = 2
        ElseIf tileTop >= Tile_Level3 - 3 And tileTop < Tile_Level2 Then
            CheckTileLevel = 3
        ElseIf tileTop >= Tile_Level4 - 3 And tileTop < Tile_Level3 Then
            CheckTileLevel = 4
        ElseIf tileTop >= Tile_Level5 - 3 And tileTop < Tile_Level4 Then
            CheckTileLevel = 5
        ElseIf tileTop >= Tile_Level6 - 3 And tileTop < Tile_Level5 Then
            CheckTileLevel = 6
        Else
            ' Tops outside every band, including any at or below BaseBoardLevel - 3, count as the
            ' panel base.
            CheckTileLevel = 0 'panel base
        End If
    End Function

End Class
