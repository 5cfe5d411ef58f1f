' Loads a saved panel type from an INI-style file into the panel builder form, and mirrors outside
' tiles onto the inside panel. Opening a type runs from OpenPanelTypeSelected, which builds the
' path from the project folder and the list item and asks FileAlreadOpen first. It then calls
' Load_PTY, which clears the form and checks the file. Load_PTY then reads the panel info, the
' base top trim, up to two panel frames, up to twelve tiles, ten colours and three notes.
' FileOpened, set at the end of a successful load, is the flag FileAlreadOpen tests.
' MatchInside2Outside uses the same shared cTile slots and FindAvailableTileIndex to place its
' copies.
Option Explicit On

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every step gets through. Each failure path shows a message, restores
    ''' the default cursor and returns False. A failure during tile loading leaves whatever was
    ''' already read on the form.
    ''' </summary>
    Private Function Load_PTY(FilePath As String) As Boolean
        'This function will load a saved panel type based on the file path passed to it

        'clear All old data
        'Begin
        Dim cnt As Integer

        ' Any runtime error from here on, such as a failed conversion of a value read from the
        ' file, is skipped and the next statement runs. A bad entry therefore leaves its field
        ' unchanged or defaulted instead of stopping the load.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' Clearing runs before any check, so even a rejected file leaves the form empty.
        ClearAll()
        'End

        'check for a valid filepath
        'Begin
        If FilePath = "" Then
            ' A blank path cannot be looked up, so it is rejected before Dir is called.
            MsgBox("No file path specified to load from.", vbExclamation, "  No Load Path Specified")
            Me.Cursor = Cursors.Default
            Return False
        End If
        'end

        'check if file exists
        'Begin
        If Dir(FilePath) = "" Then
            ' Dir returns an empty string when nothing matches the path, which is taken to mean
            ' the file is missing.
            MsgBox(FilePath & vbCr & "This file could not be located to load.", vbExclamation, "  File Not Found")
            Me.Cursor = Cursors.Default
            Return False
        End If
        'End

        'Is this a valid selrilia file?
        'Begin
        If cmm.INI_Read("PanelBuilder Info", "Name", FilePath, "") <> "ProjectPanel for Selrilia District" Then
            ' The Name key in the PanelBuilder Info section must match the signature text exactly,
            ' or the file is refused before any values reach the form.
            MsgBox(FilePath & vbCr & "The selected file is not a valid ProjectPanel for Selrilia District.", vbExclamation, "  Invalid Save File")
            Me.Cursor = Cursors.Default
            Return False
        End If
        'end

        'load panel info
        'Begin
        cboTypes.Text = cmm.INI_Read("PanelBuilder Info", "Panel Type", FilePath, "")
        ' The key is spelled "Discription" here, and the saved file must use that spelling for the
        ' description to load.
        txtPanelTypeDescription.Text = cmm.INI_Read("PanelBuilder Info", "Panel Type Discription", FilePath, "")
        ' The heights are kept as label text. The total height text is converted back into a
        ' height value after the panels are loaded.
        lblBaseHeight.Text = cmm.INI_Read("Panels", "Base Height", FilePath, "")
        lblTotalHeight.Text = cmm.INI_Read("Panels", "Total Height", FilePath, "")
        lblAddOnHeight.Text = cmm.INI_Read("Panels", "Total Stack Height", FilePath, "")
        'end

        'Load base Top Trim values
        'Begin
        With cPanel(0)
            'load top trim values
            'Begin
            If UCase(cmm.INI_Read("Panels", "Top Trim Special", FilePath, "")) = "TRUE" Then
                ' The comparison uses UCase, so any capitalisation of "true" turns the special top
                ' trim on.
                .SpecialTopTrim.special = True
            Else
                .SpecialTopTrim.special = False
            End If

            ' The special trim fields are read only when the flag is set, so a non-special trim
            ' keeps whatever ClearAll left in them.
            If .SpecialTopTrim.special = True Then
                .SpecialTopTrim.sWidth = cmm.INI_Read("Panels", "Top Trim Special Width", FilePath, "")
                .SpecialTopTrim.sPartDescription = cmm.INI_Read("Panels", "Top Trim Special PartDesc", FilePath, "")
                .SpecialTopTrim.sReportNote = cmm.INI_Read("Panels", "Top Trim Special ReportNote", FilePath, "")
                .SpecialTopTrim.sSIFNote = cmm.INI_Read("Panels", "Top Trim Special SifNote", FilePath, "")
                .SpecialTopTrim.sListPrice = cmm.INI_Read("Panels", "Top Trim Special ListPrice", FilePath, "")
                .SpecialTopTrim.sPartnumber = cmm.INI_Read("Panels", "Top Trim Special CustomerRequest", FilePath, "")
            End If

            ' The stored text is assigned straight to TopTrim and compared below against the
            ' TopTrims values.
            .TopTrim = cmm.INI_Read("Panels", "pTopTrim", FilePath, "")

            ' Only the UYTT trim has an insert-glass setting, and a missing entry falls back to
            ' "2".
            If .TopTrim = cTDIPanel.TopTrims.UYTT Then
                Dim strTopTrimGlass As String
                strTopTrimGlass = cmm.INI_Read("Panels", "pTopTrimGlass", FilePath, "")
                If strTopTrimGlass = "" Then
                    strTopTrimGlass = "2"
                End If
                .TopTrimWithInsertGlass = strTopTrimGlass
            End If
            ' The stored text is assigned as is and later tested as a Boolean to choose the option
            ' image.
            .TopTrimOptionComplete = cmm.INI_Read("Panels", 0 & "_trON_Complete", FilePath, "")

            ' cnt has not been used yet, so it is zero here and the key read is
            ' "0_0_trON_Counter".
            .TopTrimON_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", 0 & "_" & cnt & "_trON_Counter", FilePath, ""))
            .TopTrim_Gtable_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", 0 & "_trGtable_Counter", FilePath, ""))
            If .TopTrim_Gtable_Counter > 0 Then
                ' ReDim gives indices 0 to N, and the loop fills only 1 to N. For a counter of 3,
                ' the keys "0_1_trON_G_Counter" to "0_3_trON_G_Counter" fill slots 1 to 3, and
                ' slot 0 stays 0.
                ReDim .TopTrimON_Level(.TopTrim_Gtable_Counter)
                For cnt = 1 To .TopTrim_Gtable_Counter
                    .TopTrimON_Level(cnt) = cmm.ConvertStrToInt(cmm.INI_Read("Panels", 0 & "_" & cnt & "_trON_G_Counter", FilePath, ""))
                Next cnt
            End If

            ' The image shows state only when top trim options exist. Otherwise it is removed,
            ' whatever the complete flag says.
            If .TopTrimON_Counter > 0 Then
                If .TopTrimOptionComplete Then
                    picTopTrimOption.Image = My.Resources.Complete
                Else
                    picTopTrimOption.Image = My.Resources.Incomplete
                End If
            Else
                picTopTrimOption.Image = Nothing
            End If
            'End

        End With

        ' Runs after the trim data is in cPanel(0), so the option label reflects the loaded
        ' values.
        SetPanelOptionLabel()

        Dim pCount As Short
        ' Index 0 is the base frame and index 1 is the add-on. Each one loads only when its
        ' "_Visible" key reads "True", so a base-only type is read with pCount 0 alone.
        For pCount = 0 To 1

            ' Unlike the special flags, this test does not use UCase.
            If cmm.INI_Read("Panels", pCount & "_Visible", FilePath, "") = "True" Then

                'log all the info about the panel frame
                'Begin
                With cPanel(pCount)
                    'load type information
                    'Begin
                    .Type = ConvertPanelType_STR_PT(cmm.ConvertStrToInt(cmm.INI_Read("Panels", pCount & "_pType", FilePath, "")))
                    ' The height is rebuilt from its saved text form, while the type comes from a
                    ' saved number.
                    .pHeight = ConvertPanelHeight_STR_PH(cmm.INI_Read("Panels", pCount & "_pHeightSTR", FilePath, ""))
                    Dim sFlat As String
                    sFlat = cmm.INI_Read("Panels", pCount & "_pFlattened", FilePath, "")
                    ' An empty entry means not flattened. Any other text is converted to Boolean
                    ' on assignment.
                    If sFlat = "" Then
                        .Flattened = False
                    Else
                        .Flattened = sFlat
                    End If

                    .FrameON_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", pCount & "_pONCounter", FilePath, ""))
                    .GTable_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", pCount & "_pGtableCounter", FilePath, ""))

                    If .GTable_Counter > 0 Then

                        ' Same layout as the top trim levels: slots 1 to GTable_Counter are filled
                        ' from keys such as "1_2_pONGtableCounter", and slot 0 is unused.
                        ReDim .FrameON_Level(.GTable_Counter)
                        For cnt = 1 To .GTable_Counter
                            .FrameON_Level(cnt) = cmm.ConvertStrToInt(cmm.INI_Read("Panels", pCount & "_" & cnt & "_pONGtableCounter", FilePath, ""))
                        Next cnt
                    End If

                    'check if panel is complete
                    'Begin
                    .Complete = cmm.INI_Read("Panels", pCount & "_pComplete", FilePath, "")
                    ' This first image choice is replaced just below. The final result is the
                    ' complete or incomplete image when options exist, and always the incomplete
                    ' image when FrameON_Counter is 0.
                    If .Complete = True Then
                        outsidePic(pCount).Image = My.Resources.Complete
                    Else
                        outsidePic(pCount).Image = My.Resources.Incomplete
                    End If

                    If .FrameON_Counter > 0 Then
                        If .Complete = True Then
                            outsidePic(pCount).Image = My.Resources.Complete
                        Else
                            outsidePic(pCount).Image = My.Resources.Incomplete
                        End If
                        ' The flatten format switch is applied only for a frame that has options.
                        SetFormatSwitch(.Flattened)
                    Else
                        outsidePic(pCount).Image = My.Resources.Incomplete
                    End If
                    'End

                End With
                'End

                If pCount = 0 Then

                    'set radio buttons to front panel type
                    SetBaseFrameInfo(cPanel(0).Type, False, False)
                    ' Wall types select the TABG_14 group and one of its tabs. Glass inset types
                    ' select the TabG_9 group. Any other type leaves the tabs unchanged.
                    Select Case cPanel(0).Type

                        Case cTDIPanel.PanelTypes.Elevated_Panel_Wall
                            TABG_14.Checked = True
                            Tab_Page14.SelectedTab = tbUNPER

                        Case cTDIPanel.PanelTypes.Convertible_Panel_Wall
                            TABG_14.Checked = True
                            Tab_Page14.SelectedTab = tbUNPC

                        Case cTDIPanel.PanelTypes.Flush_Panel_Wall
                            TABG_14.Checked = True
                            Tab_Page14.SelectedTab = tbUNPFR

                        Case cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
                            TabG_9.Checked = True
                            Tab_Page9.SelectedTab = tbUYPCR

                        Case cTDIPanel.PanelTypes.Elevated_Panel_GlassInset
                            TabG_9.Checked = True
                            Tab_Page9.SelectedTab = tbUYPER

                        Case cTDIPanel.PanelTypes.Flush_Panel_GlassInset
                            TabG_9.Checked = True
                            Tab_Page9.SelectedTab = tbUYPFR
                    End Select

                Else
                    ' The add-on is registered on the base panel first. The following calls read
                    ' cPanel(0).StackOnCount as the index of the newly stacked frame, so they
                    ' depend on AddOn_Add having run.
                    cPanel(0).AddOn_Add(cPanel(pCount).pHeight, cPanel(pCount).Type)
                    SetExFrameImage(cPanel(cPanel(0).StackOnCount).Type)
                    SetPanelFrameHeights(cPanel(0).StackOnCount, cPanel(cPanel(0).StackOnCount).pHeight)

                    ' Each allowed add-on height maps to a fixed position from 0 to 5 in order,
                    ' PH_9 to 0 through PH_37 to 5. An unlisted height calls nothing.
                    Select Case cPanel(pCount).pHeight
                        Case cTDIPanel.PanelHeights.PH_9
                            Call SetAddOnInfo(0, pCount)
                        Case cTDIPanel.PanelHeights.PH_13
                            Call SetAddOnInfo(1, pCount)
                        Case cTDIPanel.PanelHeights.PH_15
                            Call SetAddOnInfo(2, pCount)
                        Case cTDIPanel.PanelHeights.PH_22
                            Call SetAddOnInfo(3, pCount)
                        Case cTDIPanel.PanelHeights.PH_24
                            Call SetAddOnInfo(4, pCount)
                        Case cTDIPanel.PanelHeights.PH_37
                            Call SetAddOnInfo(5, pCount)
                    End Select

                    'assign part numbers for each panel
                    'Begin
                    AssignPanelPartnumber(cPanel(0).StackOnCount)
                    'End

                End If
                'End

            End If

        Next pCount

        'set panel overall height
        'Begin
        cPanel(0).pHeightTotal = ConvertPanelHeight_STR_PH(lblTotalHeight.Text)
        'End

        'load all the tiles present in type
        'Begin
        Dim zNewTile As Short

        ' Saved tile numbers 0 to 11 are only keys. Each placed tile goes into whatever free slot
        ' FindAvailableTileIndex returns, so saved tile 5 may end up in a different cTile slot.
        For pCount = 0 To 11
            If cmm.INI_Read("Tiles", "Tile_" & pCount & "_tPlaced", FilePath, "") = "True" Then

                zNewTile = FindAvailableTileIndex()
                ' A result of 100 is treated as no free slot, and the load ends as a failure.
                If zNewTile = 100 Then
                    MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles To Place")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                With cTile(zNewTile)

                    'set tile type info
                    'Begin
                    .Index = zNewTile
                    .Type = ConvertTileType_Num_TT(cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tType", FilePath, "")))

                    If UCase(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecial", FilePath, "")) = "TRUE" Then
                        .Specials.special = True
                    Else
                        .Specials.special = False
                    End If

                    If .Specials.special = True Then
                        .Specials.sWidth = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecialWidth", FilePath, "")
                        ' Special tiles are drawn with red text to set them apart.
                        .ForeColor = System.Drawing.Color.Red
                        .Specials.sPartnumber = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecialCustomerRequest", FilePath, "")
                        .Specials.sListPrice = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecialListPrice", FilePath, "")
                        .Specials.sPartDescription = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecialPartDescription", FilePath, "")
                        .Specials.sSIFNote = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecialSIFNote", FilePath, "")
                        .Specials.sReportNote = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tSpecialReportNote", FilePath, "")
                    End If

                    ' Trim removes stray spaces around the saved height text before it is
                    ' converted.
                    .TileHeight = ConvertTileHeight_STR_TH(Trim(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tHeightSTR", FilePath, "")))
                    .PanelLocation = ConvertLocation_STR_PL(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tLocationSTR", FilePath, ""))

                    .Level = cmm.ConvertStrToShort(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tLevel", FilePath, ""))
                    .StackOnLevel = cmm.ConvertStrToShort(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tStackOnLevel", FilePath, ""))

                    ' The colour is saved as an OLE colour integer and converted back with
                    ' ColorTranslator.FromOle.
                    .ButtonColor = System.Drawing.ColorTranslator.FromOle(cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tColor", FilePath, "")))
                    .Placed = True
                    .PowerOutletConfiguration = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tPowerCutOut", FilePath, "")
                    .InternationalPowerCutOut = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tPowerIntCutOut", FilePath, "")
                    .PowerCommHrOrientation = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tPowerOrin", FilePath, "")
                    .PowerCommOrientationFD = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tPowerOrinFD", FilePath, "")
                    .VertPowerCommOrientation = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tPowerVertOrin", FilePath, "")
                    .StretchSide = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tStretchSide", FilePath, "")

                    .TileON_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tONCounter", FilePath, ""))
                    .GTable_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & pCount & "_tGtableCounter", FilePath, ""))
                    If .GTable_Counter > 0 Then

                        ReDim .TileON_Level(.GTable_Counter)
                        For cnt = 1 To .GTable_Counter
                            .TileON_Level(cnt) = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & pCount & "_" & cnt & "_tONGtableCounter", FilePath, ""))
                        Next cnt
                    End If

                    ' Each comparison is grouped as (.Type = X) = False, so the complete flag is
                    ' read only for tiles that are neither of the two glazed back types.
                    If .Type = TDIPAD.TileTypes.DoubleGlazed_BK = False And .Type = TDIPAD.TileTypes.SingleGlazed_BK = False Then
                        .Complete = cmm.INI_Read("Tiles", "Tile_" & pCount & "_tComplete", FilePath, "")
                    End If

                    ' The tile is positioned before its part number is looked up. The lookup uses
                    ' the tile's slot index, its height as text and the special width, which is
                    ' empty unless the tile is special.
                    SnapTileIntoPlace(zNewTile, .PanelLocation)
                    .PartNumber = FindPartNumber_Tile(zNewTile, ConvertTileHeight_TH_STR(.TileHeight), .Specials.sWidth)

                    ' The four window tile types each get an open back glaze placed after them.
                    If cTile(zNewTile).Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR Or cTile(zNewTile).Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD Or cTile(zNewTile).Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR Or cTile(zNewTile).Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then
                        PlaceGlazeOpenBack(zNewTile)
                    End If
                    'End

                End With

            End If

        Next pCount
        'end

        'load special width
        'Begin
        _specialWidth = makeSpecialWidth()


        ' Colour slots run from 1 to 10 and note slots from 0 to 2, each keyed by its number in
        ' its own INI section.
        For cnt = 1 To 10
            ColorColor(cnt) = System.Drawing.ColorTranslator.FromOle(cmm.ConvertStrToInt(cmm.INI_Read("Color", "Color_" & cnt & "_Color", FilePath, "")))
            ColorText(cnt) = cmm.INI_Read("Color", "Color_" & cnt & "_Text", FilePath, "")
        Next cnt
        'end

        'load notes
        'Begin
        For cnt = 0 To 2
            Text_Note(cnt) = cmm.INI_Read("Notes", "Notes_" & cnt, FilePath, "")
        Next cnt
        'end

        newType = False
        ' Marks the type as freshly loaded and unchanged. FileOpened is the flag FileAlreadOpen
        ' checks.
        FileOpened = True
        typeChanged = False

        Me.Cursor = Cursors.Default
        ' The list highlight is updated last, after the cursor is reset and only on success.
        cmm.HightlightPanelTypeList(lstTypesList, ".pty", strPanelTypeName)
        Return True
        'end

    End Function

    ''' <summary>
    ''' Warns and returns True only when a file is open and the name matches strPanelTypeName plus
    ''' ".pty". Otherwise it falls through and returns the default False.
    ''' </summary>
    Private Function FileAlreadOpen(fileName As String) As Boolean
        If FileOpened = True AndAlso fileName = strPanelTypeName & ".pty" Then
            MsgBox("File already opened", MsgBoxStyle.Information, "Open File")
            Return True
        End If
    End Function

    Private Sub OpenPanelTypeSelected()

        Dim itemSelected As Integer
        Dim typeName As String, filePath As String

        itemSelected = lstTypesList.SelectedIndex

        If itemSelected >= 0 Then
            ' The list item text is used both as the file name under the project path and as the
            ' name FileAlreadOpen compares.
            typeName = lstTypesList.Items(itemSelected)

            filePath = strTheProjectPath & "\" & typeName
            If Not FileAlreadOpen(typeName) Then
                If Load_PTY(filePath) Then
                    ' DoEvents lets pending window messages run so the form can repaint before
                    ' PicturePanelType draws the loaded type.
                    System.Windows.Forms.Application.DoEvents()
                    PicturePanelType()
                Else
                    ' A failed load can stop after the type name was already filled in, so the
                    ' combo box is blanked.
                    cboTypes.Text = ""
                End If
            End If

        Else
            MsgBox("Please select a panel type to open.", MsgBoxStyle.Information, "Open File")
        End If


    End Sub

    ''' <summary>
    ''' Returns how many list items are selected and fills SelectedTypes with their texts at their
    ''' own list positions. Unselected slots stay Nothing. With 5 items and items 1 and 3 selected,
    ''' the array has slots 0 to 4, only slots 1 and 3 are set, and the result is 2.
    ''' </summary>
    Private Function MultiselectedIndex() As Integer
        Dim item1 As Integer, itemCount As Integer, cnt As Integer

        itemCount = lstTypesList.Items.Count - 1

        ReDim SelectedTypes(itemCount)


        For item1 = 0 To itemCount
            If lstTypesList.GetSelected(item1) = True Then
                cnt = cnt + 1

                SelectedTypes(item1) = lstTypesList.Items(item1)
            End If
        Next item1

        Return cnt
    End Function

    Private Sub MatchInside2Outside()
        Dim Response As MsgBoxResult

        If Response <> MsgBoxResult.No Then

            Dim TileCount As Integer
            ' First pass: every placed inside tile is cleared except the two glazed back types,
            ' which stay where they are.
            For TileCount = 0 To 11
                If (cTile(TileCount).PanelLocation = TDIPAD.PanelLocations.PanelInside _
                    AndAlso cTile(TileCount).Placed = True) _
                    AndAlso (cTile(TileCount).Type <> TDIPAD.TileTypes.SingleGlazed_BK And cTile(TileCount).Type <> TDIPAD.TileTypes.DoubleGlazed_BK) Then
                    ClearTile(TileCount)
                End If
            Next
            'Clear out the inside tiles

            'Match inside to outside
            Dim SourceIndex As Integer
            Dim NewIndex As Short
            ' Second pass: each placed outside tile except the four window types is copied to a
            ' new inside tile. New copies are inside tiles, so this loop skips them even when they
            ' land in a later slot.
            For SourceIndex = 0 To 11

                If (cTile(SourceIndex).Placed = True And cTile(SourceIndex).PanelLocation = TDIPAD.PanelLocations.PanelOutside _
                AndAlso cTile(SourceIndex).Type <> TDIPAD.TileTypes.WindowDoubleD_UNEWDR And cTile(SourceIndex).Type <> TDIPAD.TileTypes.WindowDoubleL_UNELWD _
                AndAlso cTile(SourceIndex).Type <> TDIPAD.TileTypes.WindowSingleD_UNEWSR And cTile(SourceIndex).Type <> TDIPAD.TileTypes.WindowSingleL_UNELWS) Then

                    NewIndex = FindAvailableTileIndex()
                    If NewIndex <> 100 Then
                        With cTile(NewIndex)
                            .Index = NewIndex
                            .Enabled = True
                            .Placed = True
                            ' The copy is placed directly, so it is given no drop placement of its
                            ' own.
                            .Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NONE
                            .Type = cTile(SourceIndex).Type
                            .Height = cTile(SourceIndex).Height
                            .TileHeight = cTile(SourceIndex).TileHeight
                            .Caption = cTile(SourceIndex).Caption
                            .ButtonColor = cTile(SourceIndex).ButtonColor
                            .ACADColor = cTile(SourceIndex).ACADColor
                            .StackOnLevel = cTile(SourceIndex).StackOnLevel
                            .Level = cTile(SourceIndex).Level
                            .PanelLocation = TDIPAD.PanelLocations.PanelInside
                            .Top = cTile(SourceIndex).Top
                            ' The copy keeps the source's vertical position and level but is moved
                            ' to the inside panel's left edge. The Placed values are set to match,
                            ' so it reads as already placed.
                            .Left = insidePanelLeft
                            .PlacedLeft = .Left
                            .PlacedLevel = cTile(SourceIndex).Level
                            .PlacedLocation = .PanelLocation
                            .PlacedTop = cTile(SourceIndex).Top
                            .Place_Type = cTile(SourceIndex).Type
                            .ForeColor = cTile(SourceIndex).ForeColor
                            .Picture = cTile(SourceIndex).Picture

                            .TileON_Counter = cTile(SourceIndex).TileON_Counter
                            .GTable_Counter = cTile(SourceIndex).GTable_Counter
                            ' Arrays are reference types, so the copy and its source share one
                            ' TileON_Level array, and a later change to one shows in both.
                            .TileON_Level = cTile(SourceIndex).TileON_Level

                            .InternationalPowerCutOut = cTile(SourceIndex).InternationalPowerCutOut
                            .PowerOutletConfiguration = cTile(SourceIndex).PowerOutletConfiguration
                            .PowerCommHrOrientation = cTile(SourceIndex).PowerCommHrOrientation
                            .VertPowerCommOrientation = cTile(SourceIndex).VertPowerCommOrientation

                            .WhiteboardTrayOption = cTile(SourceIndex).WhiteboardTrayOption

                            .Imported = cTile(SourceIndex).Imported

                            .Specials = cTile(SourceIndex).Specials
                            .TileOptions = cTile(SourceIndex).TileOptions
                            .TileOptionDescriptions = cTile(SourceIndex).TileOptionDescriptions
                            .Complete = cTile(SourceIndex).Complete
                            .VeritcalPosition = cTile(SourceIndex).VeritcalPosition
                            .PartNumber = cTile(SourceIndex).PartNumber

                            .BringToFront()
                            .Visible = True
                        End With
                    Else
                        ' Running out of slots stops the copying. Inside tiles already made stay
                        ' in place, and the remaining outside tiles are not mirrored.
                        MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles Available")
                        Exit Sub
                    End If
                End If
            Next

        Else
            Exit Sub
        End If

    End Sub

End Class
