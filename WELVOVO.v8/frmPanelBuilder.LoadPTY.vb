' Loads a saved panel-type file, read as INI-style sections and keys, into the builder form. It
' restores the base panel, up to three stacked add-ons, up to fifteen tiles, ten colour entries
' and three notes. Load_PTY clears the form, checks the path and header, then reads the Panels,
' Tiles, Color and Notes sections in that order. Slot 0 is read before the add-ons, because each
' add-on is attached to cPanel(0). OpenPanelTypeSelected drives the load from the list box and
' guards it with FileAlreadOpen. ShowOptionWindow is switched off during a load and restored
' afterward.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports SelreBex.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Panel Type Properies & Load PTY"

    ''' <summary>
    ''' Returns True when every section has been read. It returns False after a bad path or header,
    ''' a refused frame style, running out of tile slots, or any exception; each of these has
    ''' already shown its own message box. Because every early Return is inside the Try, the Finally
    ''' block still runs.
    ''' </summary>
    Private Function Load_PTY(FilePath As String) As Boolean
        Dim k As Short
        Dim ActiveP As Short
        Dim ActiveT As Short
        Dim f As Integer
        Dim tempStr As String
        Dim ShowWindow As Boolean = False

        Try
            ' Clears the form first so that nothing from a previously opened file survives. The
            ' reads below only set values; they never reset them.
            ClearAll()
            ' The option window is suppressed while the load runs. Its previous setting is kept in
            ' ShowWindow and put back both after the panels are read and in Finally.
            If ShowOptionWindow Then
                ShowWindow = ShowOptionWindow
                ShowOptionWindow = False
            End If
            ' Paths are joined with "\"; the file calls below need the platform's separator.
            FilePath = FilePath.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If FilePath = "" Then MsgBox("No file path specified to load from.", 48, "  No Load Path Specified") : Return False
            If Not System.IO.File.Exists(FilePath) Then MsgBox(FilePath & vbCr & "This file could not be located to load.", 48, "  File Not Found") : Return False
            ' The file is accepted only when this header key holds exactly this product name; any
            ' other file is refused before the form is touched further.
            If cmm.INI_Read("PanelBuilder Info", "Name", FilePath, "") <> "ProjectPanel for Selrilia Leverage" Then MsgBox(FilePath & vbCr & "The selected file is not a valid ProjectPanel for Selrilia Leverage.", 48, "  Invalid File") : Return False

            Cursor = Cursors.WaitCursor

            cboTypes.Text = cmm.INI_Read("PanelBuilder Info", "Panel Type", FilePath, "")
            txtPanelTypeDescription.Text = cmm.INI_Read("PanelBuilder Info", "Panel Type Description", FilePath, "")

            lblBaseHeight.Text = cmm.INI_Read("Panels", "Base Height", FilePath, "")
            lblTotalHeight.Text = cmm.INI_Read("Panels", "Total Height", FilePath, "")
            lblAddOnHeight.Text = cmm.INI_Read("Panels", "Total Stack Height", FilePath, "")

            CatalogCode = cmm.INI_Read("Panels", "CatalogCode", FilePath, "")
            ' A file with no catalog code loads as "TLE".
            CatalogCode = IIf(CatalogCode = "", "TLE", CatalogCode)

            With cPanel(0)
                ' A top trim counts as special when its flag reads "TRUE" in any case, or when a
                ' numeric width is stored. For example, a width of "42" with no flag is still
                ' special. Otherwise the width is set to "XX" and the special fields are not read.
                .SpecialTopTrim.sWidth = cmm.INI_Read("Panels", "Top Trim Special Width", FilePath, "")
                If UCase(cmm.INI_Read("Panels", "Top Trim Special", FilePath, "")) = "TRUE" Then
                    .SpecialTopTrim.special = True
                ElseIf .SpecialTopTrim.sWidth <> "" And IsNumeric(.SpecialTopTrim.sWidth) Then
                    .SpecialTopTrim.special = True
                Else
                    .SpecialTopTrim.sWidth = "XX"
                    .SpecialTopTrim.special = False
                End If
                If .SpecialTopTrim.special = True Then
                    .SpecialTopTrim.sPartDescription = cmm.INI_Read("Panels", "Top Trim Special PartDesc", FilePath, "")
                    .SpecialTopTrim.sReportNote = cmm.INI_Read("Panels", "Top Trim Special ReportNote", FilePath, "")
                    .SpecialTopTrim.sSIFNote = cmm.INI_Read("Panels", "Top Trim Special SifNote", FilePath, "")
                    .SpecialTopTrim.sListPrice = cmm.INI_Read("Panels", "Top Trim Special ListPrice", FilePath, "")
                    .SpecialTopTrim.sPartnumber = cmm.INI_Read("Panels", "Top Trim Special CustomerRequest", FilePath, "")
                End If
                .TopTrim = cmm.INI_Read("Panels", "Top Trim", FilePath, "")
                ' Option counters are read only when a top trim is set; N leaves them untouched.
                If .TopTrim <> cTLEPanel.PanelTopTrim.N Then
                    .TopTrimON_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", 0 & "_trON_Counter", FilePath, ""))
                    .TopTrim_Gtable_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", 0 & "_trGtable_Counter", FilePath, ""))
                    If .TopTrim_Gtable_Counter > 0 Then
                        ' ReDim to the counter makes indices 0..counter, and only 1..counter are
                        ' filled. For example, a counter of 3 reads keys 0_1_trON_G_Counter
                        ' through 0_3_trON_G_Counter, and slot 0 stays unused.
                        ReDim .TopTrimON_Level(.TopTrim_Gtable_Counter)
                        For f = 1 To .TopTrim_Gtable_Counter
                            .TopTrimON_Level(f) = cmm.ConvertStrToInt(cmm.INI_Read("Panels", 0 & "_" & f & "_trON_G_Counter", FilePath, ""))
                        Next
                    End If
                    ' A Complete or Incomplete icon appears only when the trim has options; a trim
                    ' without options shows no icon.
                    If .TopTrimON_Counter > 0 Then
                        If .TopTrimOptionComplete Then
                            picTopTrimOption.Image = My.Resources.Complete
                        Else
                            picTopTrimOption.Image = My.Resources.Incomplete
                        End If
                    Else
                        picTopTrimOption.Image = Nothing
                    End If
                Else
                    picTopTrimOption.Image = Nothing
                End If
                AssignToptrimPartnumber()
            End With

            ' Slot 0 is the base frame and slots 1 to 3 are add-ons. A slot loads only when its
            ' Visible key is exactly "True", which is case-sensitive, unlike the Special flags.
            For ActiveP = 0 To 3
                If cmm.INI_Read("Panels", ActiveP & "_Visible", FilePath, "") = "True" Then
                    With cPanel(ActiveP)
                        .Type = ConvertPanelType_STR_PT(cmm.ConvertStrToInt(cmm.INI_Read("Panels", ActiveP & "_pType", FilePath, "")))
                        .pHeight = ConvertPanelHeight_STR_PH(cmm.INI_Read("Panels", ActiveP & "_pHeightSTR", FilePath, ""), 0)
                        ' In add-on slots, the PH_30 height is stored as PHA_30 instead.
                        If ActiveP > 0 And (.pHeight = cTLEPanel.PanelHeights.PH_30) Then
                            .pHeight = cTLEPanel.PanelHeights.PHA_30
                        End If
                        ' This lookup runs before the saved special width is read below, so it
                        ' sees whatever width the panel already holds.
                        .PartNumber = FindPartNumber_Panel(cPanel(ActiveP).Type, cPanel(ActiveP).pHeightSTR, .Special.sWidth)
                        tempStr = cmm.INI_Read("Panels", ActiveP & "_pFlattened", FilePath, "")
                        ' A missing key means not flattened. Any other text is converted to
                        ' Boolean implicitly, and a value that is neither True nor False throws,
                        ' which is caught below.
                        If tempStr = "" Then
                            .Flattened = False
                        Else
                            .Flattened = tempStr
                        End If

                        .Special.sWidth = cmm.INI_Read("Panels", ActiveP & "_Special Width", FilePath, "")
                        ' This uses the same special rule as the top trim, but without the "XX"
                        ' fallback for the width.
                        If UCase(cmm.INI_Read("Panels", ActiveP & "_Special", FilePath, "")) = "TRUE" Then
                            .Special.special = True
                        ElseIf .Special.sWidth <> "" And IsNumeric(.Special.sWidth) Then
                            .Special.special = True
                        Else
                            .Special.special = False
                        End If
                        If .Special.special = True Then
                            .Special.sPartDescription = cmm.INI_Read("Panels", ActiveP & "_PartDesc", FilePath, "")
                            .Special.sReportNote = cmm.INI_Read("Panels", ActiveP & "_ReportNote", FilePath, "")
                            .Special.sSIFNote = cmm.INI_Read("Panels", ActiveP & "_Special SifNote", FilePath, "")
                            .Special.sListPrice = cmm.INI_Read("Panels", ActiveP & "_Special ListPrice", FilePath, "")
                            .Special.sPartnumber = cmm.INI_Read("Panels", ActiveP & "_Special CustomerRequest", FilePath, "")
                        End If

                        .FrameON_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", ActiveP & "_pONCounter", FilePath, ""))
                        .GTable_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Panels", ActiveP & "_pGtableCounter", FilePath, ""))
                        If .GTable_Counter > 0 Then
                            ' This follows the same 1-based level array layout as the top trim
                            ' counters, keyed per slot, for example 2_1_pONGtableCounter.
                            ReDim .FrameON_Level(.GTable_Counter)
                            For f = 1 To .GTable_Counter
                                .FrameON_Level(f) = cmm.ConvertStrToInt(cmm.INI_Read("Panels", ActiveP & "_" & f & "_pONGtableCounter", FilePath, ""))
                            Next
                        End If
                        .Complete = cmm.INI_Read("Panels", ActiveP & "_pComplete", FilePath, "")
                        ' Unlike the top trim, a panel with no options still shows the Incomplete
                        ' icon.
                        If .FrameON_Counter > 0 Then
                            If .Complete Then
                                outsidePic(ActiveP).Image = My.Resources.Complete
                            Else
                                outsidePic(ActiveP).Image = My.Resources.Incomplete
                            End If
                        Else
                            outsidePic(ActiveP).Image = My.Resources.Incomplete
                        End If
                        ' This is called for every loaded slot, so the Flattened value of the last
                        ' visible slot is the one left in effect.
                        SetFormatSwitch(cPanel(ActiveP).Flattened)

                    End With
                    If ActiveP = 0 Then
                        CheckTabG(0)
                        Dim style As Integer = cmm.ConvertStrToInt(cmm.INI_Read("Panels", ActiveP & "_pFrameStyle", FilePath, ""))
                        ' Frame styles 4 and 6 are refused: the form is cleared again and the load
                        ' fails, with the cursor reset here because the catch is not reached.
                        If (style = 4) Or (style = 6) Then
                            ClearAll()
                            MsgBox("High-Capacity Panel Frame is no longer available.", 64)
                            Cursor = Cursors.Default
                            Return False
                        End If
                        cPanel(0).panelFrameStyle = style
                        ' The base frame information is set before the part number and option
                        ' label, which are derived from the loaded type and style.
                        SetBaseFrameInfo(cPanel(0).Type, True)
                        AssignPanelPartnumber(0)
                        SetPanelOptionLabel()
                    Else
                        ' Each add-on is stacked onto the base in slot order 1, 2, 3, and then
                        ' reflected in the form.
                        cPanel(0).AddOn_Add(cPanel(ActiveP).pHeight, cPanel(ActiveP).Type)
                        Addon_Added(ActiveP)
                    End If
                End If
            Next

            ShowOptionWindow = ShowWindow
            ' The total height is taken from the label text read earlier from "Total Height", not
            ' summed from the panels.
            cPanel(0).pHeightTotal = ConvertPanelHeight_STR_PH(lblTotalHeight.Text, 0)

            ' Saved tile numbers 0 to 14 only name keys. Each tile gets whatever runtime slot
            ' FindAvailableTileIndex returns, so cTile indices need not match k.
            For k = 0 To 14
                If cmm.INI_Read("Tiles", "Tile_" & k & "_tPlaced", FilePath, "") = "True" Then
                    ActiveT = FindAvailableTileIndex()
                    ' 100 means no slot is free. The load stops, but tiles already placed stay on
                    ' the form.
                    If ActiveT = 100 Then
                        MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles To Place")
                        Cursor = Cursors.Default
                        Return False
                    End If

                    With cTile(ActiveT)
                        .Index = ActiveT
                        .Specials.sWidth = cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecialWidth", FilePath, "")
                        If UCase(cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecial", FilePath, "")) = "TRUE" Then
                            .Specials.special = True
                        ElseIf .Specials.sWidth <> "" And IsNumeric(.Specials.sWidth) Then
                            .Specials.special = True
                        Else
                            .Specials.special = False
                        End If
                        ' Special tiles are shown with red text.
                        If .Specials.special = True Then
                            .ForeColor = Color.Red
                            .Specials.sPartnumber = cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecialCustomerRequest", FilePath, "")
                            .Specials.sListPrice = cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecialListPrice", FilePath, "")
                            .Specials.sPartDescription = cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecialPartDescription", FilePath, "")
                            .Specials.sSIFNote = cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecialSIFNote", FilePath, "")
                            .Specials.sReportNote = cmm.INI_Read("Tiles", "Tile_" & k & "_tSpecialReportNote", FilePath, "")
                        End If

                        .Type = ConvertTileType_Num_TT(cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tType", FilePath, "")))
                        .TileHeight = ConvertTileHeight_STR_TH(Trim(cmm.INI_Read("Tiles", "Tile_" & k & "_tHeightSTR", FilePath, "")))
                        .PanelLocation = ConvertLocation_STR_PL(cmm.INI_Read("Tiles", "Tile_" & k & "_tLocationSTR", FilePath, ""))
                        .Level = cmm.ConvertStrToShort(cmm.INI_Read("Tiles", "Tile_" & k & "_tLevel", FilePath, ""))
                        .StackOnLevel = cmm.ConvertStrToShort(cmm.INI_Read("Tiles", "Tile_" & k & "_tStackOnLevel", FilePath, ""))
                        .ButtonColor = ColorTranslator.FromOle(cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tColor", FilePath, "")))
                        .Placed = True
                        .Patterns = ConvertPatterns_Num_TP(cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tPattern", FilePath, "")))
                        .FinishStyle = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tFinish", FilePath, ""))
                        .TileFrameStyle = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tFrameStyle", FilePath, ""))
                        .InterationalPowerConfiguration = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tIntPowerCnfg", FilePath, ""))
                        .PowerConfiguration = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tPowerCnfg", FilePath, ""))
                        .PowerLocation = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tPowerLocation", FilePath, ""))

                        .GlazingFinish = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tGlazingFinish", FilePath, ""))
                        .WhiteBoardOption = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tWhiteBoardOptions", FilePath, ""))

                        .TileON_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tONCounter", FilePath, ""))
                        .GTable_Counter = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_tGtableCounter", FilePath, ""))
                        If .GTable_Counter > 0 Then
                            ReDim .TileON_Level(.GTable_Counter)
                            For f = 1 To .GTable_Counter
                                .TileON_Level(f) = cmm.ConvertStrToInt(cmm.INI_Read("Tiles", "Tile_" & k & "_" & f & "_tONGtableCounter", FilePath, ""))
                            Next
                        End If
                        ' The eight glazed back types skip the saved Complete flag and keep
                        ' whatever value they already have.
                        If (.Type <> TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) And (.Type <> TLEPAD.TileTypes.Architectural_Glazed_Back) And (.Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Back) And (.Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) And (.Type <> TLEPAD.TileTypes.Double_Glazed_Back) And (.Type <> TLEPAD.TileTypes.Double_Glaze_Corridor_Back) And (.Type <> TLEPAD.TileTypes.Glazed_Back) And (.Type <> TLEPAD.TileTypes.Glazed_Corridor_Back) Then
                            .Complete = cmm.INI_Read("Tiles", "Tile_" & k & "_tComplete", FilePath, "")
                        End If
                        ' The tile is snapped in before its type is checked, so a discontinued
                        ' type is briefly placed and then removed by ClearTile.
                        SnapTileIntoPlace(ActiveT, .PanelLocation)

                        ' Discontinued types are reported by name and cleared. The glazed front
                        ' types call PlaceGlazeOpenBack with the new runtime slot; other types are
                        ' left as placed.
                        Select Case .Type
                            Case TLEPAD.TileTypes.Fabric, TLEPAD.TileTypes.Fabric_Corridor, TLEPAD.TileTypes.Fabric_FloorFlush, TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.Architectural_FloorFlush, TLEPAD.TileTypes.Architectural_FloorFlush_Corridor, TLEPAD.TileTypes.Fabric_FloorFlush_Corridor, TLEPAD.TileTypes.Wood_PowerComm_CW, TLEPAD.TileTypes.Wood_PowerComm_FloorFlush, TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Monolithic_Metal_Power, TLEPAD.TileTypes.Monolithic_Metal_Power_CW, TLEPAD.TileTypes.Monolithic_Wood_Power, TLEPAD.TileTypes.Monolithic_Wood_Power_CW, TLEPAD.TileTypes.Monolithic_Laminate_Power, TLEPAD.TileTypes.Monolithic_Laminate_Power_CW
                                MsgBox(ConvertTileType_TT_STR(.Type) & " is not available. It has been removed from the panel builder.", MsgBoxStyle.ApplicationModal)
                                ClearTile(ActiveT)
                            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor, TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                                PlaceGlazeOpenBack(ActiveT)
                        End Select
                    End With
                End If
            Next
            ' The special width is rebuilt only after every tile has been placed or removed.
            _specialWidth = makeSpecialWidth()
            ' Colour entries are numbered from 1 to 10. A stored value is an OLE colour integer.
            ' An empty value gives a default Color, and non-numeric text makes CInt throw into the
            ' catch.
            For k = 1 To 10
                tempStr = cmm.INI_Read("Color", "Color_" & k & "_Color", FilePath, "")
                If tempStr <> "" Then
                    ColorColor(k) = ColorTranslator.FromOle(CInt(tempStr))
                Else
                    ColorColor(k) = New Color
                End If
                ColorText(k) = cmm.INI_Read("Color", "Color_" & k & "_Text", FilePath, "")
            Next
            For k = 0 To 2
                Text_Note(k) = cmm.INI_Read("Notes", "Notes_" & k, FilePath, "")
            Next
            ' FileOpened and strPanelTypeName are what FileAlreadOpen compares against on the next
            ' open request.
            newType = False
            FileOpened = True
            typeChanged = False
            cmm.HightlightPanelTypeList(lstTypesList, ".pty", strPanelTypeName)
            Cursor = Cursors.Default
        Catch exp As Exception
            ' Shows the message and the full exception text. The form keeps whatever had been
            ' loaded before the failure.
            MsgBox(exp.Message & vbCr & exp.ToString, MsgBoxStyle.ApplicationModal)
            Cursor = Cursors.Default
            Return False
        Finally
            ' Restores the option window on every exit path, including the early Returns inside
            ' the Try.
            If ShowWindow Then ShowOptionWindow = True
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns True, after telling the user, only when a file is open and the requested name equals
    ''' the current type name plus ".pty". For example, type "A1" with fileName "A1.pty" returns
    ''' True. Every other case falls through to the default False.
    ''' </summary>
    Private Function FileAlreadOpen(fileName As String) As Boolean
        If FileOpened Then
            If fileName = strPanelTypeName & ".pty" Then
                MsgBox("File already opened", MsgBoxStyle.Information)
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Opens the single item selected in the list. The index is captured before loading, because
    ''' the load can change the list's highlighting.
    ''' </summary>
    Private Sub OpenPanelTypeSelected()
        Dim FileName As String
        Dim fullPath As String
        Dim K As Integer = lstTypesList.SelectedIndex

        If K >= 0 Then
            FileName = lstTypesList.Items(K)
            ' The path is joined with "\", and Load_PTY converts that to the platform separator.
            fullPath = strTheProjectPath & "\" & FileName
            If Not FileAlreadOpen(FileName) Then
                If Load_PTY(fullPath) Then
                    ' Lets pending UI messages run before the panel picture is drawn.
                    Application.DoEvents()
                    PicturePanelType()
                    ' Briefly switching to single selection while setting SelectedIndex leaves
                    ' only item K selected. Multi-selection is then restored for later batch
                    ' operations.
                    lstTypesList.SelectionMode = SelectionMode.One
                    lstTypesList.SelectedIndex = K
                    lstTypesList.SelectionMode = SelectionMode.MultiExtended
                Else
                    ' A failed load also blanks the type box, which Load_PTY may already have
                    ' filled.
                    cboTypes.Text = ""
                End If
            End If
        Else
            MsgBox("Please select a panel type to open.", MsgBoxStyle.ApplicationModal)
        End If
    End Sub


    ''' <summary>
    ''' Fills SelectedTypes, sized to the whole list, at the positions of the selected items;
    ''' unselected positions stay Nothing. For example, with five items and items 1 and 3 selected,
    ''' it returns 2 and sets only SelectedTypes(1) and SelectedTypes(3).
    ''' </summary>
    Private Function MultiselectedIndex() As Integer
        Dim k As Integer
        Dim selectedIndexCount As Integer

        ReDim SelectedTypes(lstTypesList.Items.Count - 1)
        For k = 0 To lstTypesList.Items.Count - 1
            If lstTypesList.GetSelected(k) Then
                selectedIndexCount += 1
                SelectedTypes(k) = lstTypesList.Items(k)
            End If
        Next
        Return selectedIndexCount
    End Function

#End Region

    ''' <summary>
    ''' Decides whether an add-on button index can be stacked, and leaves the reason in StackOn_Text
    ''' for display. While Wait is True it always answers False with empty text.
    ''' </summary>
    Private Function CheckOkToPlaceAddOn_OLD2(index As Integer) As Boolean
        CheckOkToPlaceAddOn_OLD2 = False

        If Wait = False Then
            If Not cPanel(0).Visible Then
                CheckOkToPlaceAddOn_OLD2 = False
                StackOn_Text = "Please select base frame first."
                Exit Function
            End If
            If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
                CheckOkToPlaceAddOn_OLD2 = False
                StackOn_Text = "Cannot be applied to the top of a Door Panel."
                Exit Function
            End If
            StackOn_Text = "Click to place Add-On to the panel."
            ' The base may carry at most two add-ons; the height checks run only when there is
            ' room.
            If cPanel(0).StackOnCount >= 2 Then
                CheckOkToPlaceAddOn_OLD2 = False
                StackOn_Text = "Cannot apply more than two Add-ons on this panel."
            Else
                ' Indices pair up with ceilings on pHeightTotal: 2 and 5 allow up to 180, 1 and 4
                ' allow up to 198, and 0 and 3 allow up to 225. For example, a total of 190
                ' refuses 2 and 5 but accepts the rest. Any other index stays False.
                Select Case index
                    Case 2, 5
                        If cPanel(0).pHeightTotal <= 180 Then CheckOkToPlaceAddOn_OLD2 = True
                    Case 1, 4
                        If cPanel(0).pHeightTotal <= 198 Then CheckOkToPlaceAddOn_OLD2 = True
                    Case 0, 3
                        If cPanel(0).pHeightTotal <= 225 Then CheckOkToPlaceAddOn_OLD2 = True
                End Select
                ' Any index refused by the height check, including one outside the listed cases,
                ' gets the maximum height message.
                If Not CheckOkToPlaceAddOn_OLD2 Then
                    StackOn_Text = "The maximum height of the panel is 96."""
                End If
            End If
        Else
            CheckOkToPlaceAddOn_OLD2 = False
            StackOn_Text = ""
        End If
    End Function

End Class
