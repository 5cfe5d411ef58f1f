''' <summary>
''' Turns imported panel-type rows, held in two-dimensional string arrays indexed as (field, row),
''' into settings on cTDIPanel panels and TDIPAD tiles. ImportingPanelFrame sets the base panel's
''' wall type, heights and top trim from one frame row. ImportingElementType claims a free tile,
''' decodes the element part name into tile type and power settings through SetupElementFromImport
''' and its suffix helpers, then calls ImportingTypeElementOptions. The four option importers share
''' one two-pass scheme: first they count option groups and entries per group on the panel or tile,
''' then they size arrays from those counts and fill them in row order. Group counters on panels and
''' tiles are incremented, never reset here, so repeated calls add to earlier counts, and tableRows
''' supplies the bound of every row scan.
''' </summary>
Module mXpressPanelTypeData

#Region "TableInfo Section"
    ''' <summary>
    ''' Returns the column count of the named table from the data set that holds it; the name must
    ''' equal one of the eight cases, otherwise the function returns 0 because its result is never
    ''' assigned.
    ''' </summary>
    Public Function tableColumns(ByVal tableName As String) As Integer
        Select Case tableName
            Case "Toptrim"
                tableColumns = dsPanelToptrim.Tables(tableName).Columns.Count
            Case "panelTypes"
                tableColumns = dsPanelTypes.Tables(tableName).Columns.Count
            Case "TypeElements"
                tableColumns = dsPanelElements.Tables(tableName).Columns.Count
            Case "ToptrimOptions"
                tableColumns = dsPanelToptrimOptions.Tables(tableName).Columns.Count
            Case "PanelFrameOptions"
                tableColumns = dsPanelFrameOptions.Tables(tableName).Columns.Count
            Case "TypeElementOptions"
                tableColumns = dsTypeElementOptions.Tables(tableName).Columns.Count
            Case "AddOnPanels"
                tableColumns = dsAddOnPanel.Tables(tableName).Columns.Count
            Case "AddOnPanelOptions"
                tableColumns = dsAddOnPanelOptions.Tables(tableName).Columns.Count
        End Select
    End Function
    ''' <summary>
    ''' Same lookup as tableColumns but counts rows; every importer below uses this count as the
    ''' upper bound of the second index of its data array, and an unknown name yields 0, which makes
    ''' those scans do nothing.
    ''' </summary>
    Public Function tableRows(ByVal tableName As String) As Integer
        Select Case tableName
            Case "Toptrim"
                tableRows = dsPanelToptrim.Tables(tableName).Rows.Count
            Case "panelTypes"
                tableRows = dsPanelTypes.Tables(tableName).Rows.Count
            Case "TypeElements"
                tableRows = dsPanelElements.Tables(tableName).Rows.Count
            Case "ToptrimOptions"
                tableRows = dsPanelToptrimOptions.Tables(tableName).Rows.Count
            Case "PanelFrameOptions"
                tableRows = dsPanelFrameOptions.Tables(tableName).Rows.Count
            Case "TypeElementOptions"
                tableRows = dsTypeElementOptions.Tables(tableName).Rows.Count
            Case "AddOnPanels"
                tableRows = dsAddOnPanel.Tables(tableName).Rows.Count
            Case "AddOnPanelOptions"
                tableRows = dsAddOnPanelOptions.Tables(tableName).Rows.Count
        End Select
    End Function
    ''' <summary>
    ''' Reads the frame options for the panel type ImportPanelTypeName(pr) into the base panel
    ''' cPanel(0); in PanelFrameOptionData field 0 is the type name, 4 the option level, 7 the group
    ''' flag, and 1, 2, 3 and 5 the values copied in the second pass.
    ''' </summary>
    Public Sub ImportingPanelFrameOptions(ByVal pr As Integer)
        Dim t As Integer
        Dim g, ntoptrimOptions As Integer
        Dim opLevel, opDescrp, opPrice, opPartNo As String(,)
        ' Holds the row count of the PanelFrameOptions table, used as the bound of the row index
        ' of PanelFrameOptionData.
        Dim columns As Integer = tableRows("PanelFrameOptions")
        ' Starts below zero so a first matching row with level 0 or more is counted.
        Dim lastOpLevel As Integer = -1
        Dim i As Integer
        Dim panel As cTDIPanel = cPanel(0)
        Dim p As New SelreBex.v8.cComm
        Dim counter As Integer
        For i = 0 To columns - 1
            If ImportPanelTypeName(pr) = PanelFrameOptionData(0, i) Then
                ntoptrimOptions = p.ConvertStrToInt(PanelFrameOptionData(4, i))
                ' Only a level above the last counted one is counted, so repeated or lower levels
                ' are skipped; ntoptrimOptions is still overwritten on every matching row, so
                ' after the loop it holds the level of the last matching row, not the largest.
                If ntoptrimOptions > lastOpLevel Then
                    ' A flag of 0 opens a new group, and ReDim Preserve grows FrameON_Level while
                    ' keeping earlier group counts. Example from a counter of 0: levels 1, 2, 3
                    ' with flags 0, 1, 0 give GTable_Counter 2, FrameON_Level(1) = 2 and
                    ' FrameON_Level(2) = 1.
                    If p.ConvertStrToInt(PanelFrameOptionData(7, i)) = 0 Then
                        panel.GTable_Counter += 1 : ReDim Preserve panel.FrameON_Level(panel.GTable_Counter)
                    End If
                    panel.FrameON_Level(panel.GTable_Counter) += 1
                    lastOpLevel = ntoptrimOptions
                End If
            End If
        Next
        p = Nothing
        ' Complete is set only when the last matching level is positive, but FrameON_Counter is
        ' written either way and becomes 0 when no row matched.
        If ntoptrimOptions > 0 Then panel.Complete = True
        panel.FrameON_Counter = ntoptrimOptions
        ' Arrays are sized from the counts; index 0 in both dimensions stays empty because the
        ' fill loops start at 1.
        ReDim opLevel(panel.GTable_Counter, ntoptrimOptions)
        ReDim opDescrp(panel.GTable_Counter, ntoptrimOptions)
        ReDim opPrice(panel.GTable_Counter, ntoptrimOptions)
        ReDim opPartNo(panel.GTable_Counter, ntoptrimOptions)
        ' Each slot (t, g) takes the next matching row after the last one used, tracked by
        ' counter, so slots fill in row order and no row is reused; this pass does not compare
        ' levels, so it takes matching rows in sequence regardless of whether the first pass
        ' counted them.
        For t = 1 To panel.GTable_Counter
            For g = 1 To panel.FrameON_Level(t)
                For i = counter To columns - 1
                    If ImportPanelTypeName(pr) = PanelFrameOptionData(0, i) Then
                        opLevel(t, g) = PanelFrameOptionData(1, i)
                        opDescrp(t, g) = PanelFrameOptionData(2, i)
                        opPrice(t, g) = PanelFrameOptionData(3, i)
                        opPartNo(t, g) = PanelFrameOptionData(5, i)
                        counter = i + 1 : Exit For
                    End If
                Next i
            Next g
        Next t
        ' Both option strings are cleared on every call, unlike the tile import, which clears its
        ' strings only when options were found.
        panel.FrameOptions = ""
        panel.FrameOptionDescriptions = ""
        panel = Nothing
    End Sub
    ''' <summary>
    ''' Same two-pass scheme as ImportingPanelFrameOptions for top trim options, with the level in
    ''' field 2, the group flag in field 8, and TopTrim_Gtable_Counter and TopTrimON_Level on
    ''' cPanel(0) as the counters.
    ''' </summary>
    Public Sub ImportingToptrimOptions(ByVal pr As Integer)
        Dim t As Integer
        Dim g, ntoptrimOptions As Integer
        Dim opLevel, opDescrp, opPrice, opPartNo As String(,)
        Dim columns As Integer = tableRows("ToptrimOptions")
        Dim lastOpLevel As Integer = -1
        Dim i As Integer
        Dim panel As cTDIPanel = cPanel(0)
        Dim p As New SelreBex.v8.cComm
        Dim counter As Integer
        For i = 0 To columns - 1
            If ImportPanelTypeName(pr) = PanelToptrimOptionData(0, i) Then
                ntoptrimOptions = p.ConvertStrToInt(PanelToptrimOptionData(2, i))
                If ntoptrimOptions > lastOpLevel Then
                    If p.ConvertStrToInt(PanelToptrimOptionData(8, i)) = 0 Then
                        panel.TopTrim_Gtable_Counter += 1 : ReDim Preserve panel.TopTrimON_Level(panel.TopTrim_Gtable_Counter)
                    End If
                    panel.TopTrimON_Level(panel.TopTrim_Gtable_Counter) += 1
                    lastOpLevel = ntoptrimOptions
                End If
            End If
        Next
        p = Nothing
        ' TopTrimOptionComplete follows the same rule as Complete in the frame import: set only
        ' for a positive last level, while TopTrimON_Counter is written regardless.
        If ntoptrimOptions > 0 Then panel.TopTrimOptionComplete = True
        panel.TopTrimON_Counter = ntoptrimOptions
        ReDim opLevel(panel.TopTrim_Gtable_Counter, ntoptrimOptions)
        ReDim opDescrp(panel.TopTrim_Gtable_Counter, ntoptrimOptions)
        ReDim opPrice(panel.TopTrim_Gtable_Counter, ntoptrimOptions)
        ReDim opPartNo(panel.TopTrim_Gtable_Counter, ntoptrimOptions)
        ' Field order differs from the frame import: level code from field 3, description from 4,
        ' part number from 5 and price from 6.
        For t = 1 To panel.TopTrim_Gtable_Counter
            For g = 1 To panel.TopTrimON_Level(t)
                For i = counter To columns - 1
                    If ImportPanelTypeName(pr) = PanelToptrimOptionData(0, i) Then
                        opLevel(t, g) = PanelToptrimOptionData(3, i)
                        opDescrp(t, g) = PanelToptrimOptionData(4, i)
                        opPartNo(t, g) = PanelToptrimOptionData(5, i)
                        opPrice(t, g) = PanelToptrimOptionData(6, i)
                        counter = i + 1 : Exit For
                    End If
                Next i
            Next g
        Next t
        panel.TopTrimOptions = ""
        panel.TopTrimOptiondescriptions = ""
        panel = Nothing
    End Sub
    ''' <summary>
    ''' Imports add-on panel options into the panel at cPanel(cPanel(0).StackOnCount) rather than
    ''' the base panel, reusing that panel's GTable_Counter, FrameON_Level and Complete fields;
    ''' level is field 2 and group flag field 9.
    ''' </summary>
    Public Sub ImportingAddOnPanelOptions(ByVal pr As Integer, ByVal ar As Integer)
        Dim t As Integer
        Dim g, ntoptrimOptions As Integer
        Dim opLevel(,) As String = Nothing : Dim opDescrp(,) As String = Nothing
        Dim opPrice(,) As String = Nothing : Dim opPartNo(,) As String = Nothing
        Dim columns As Integer = tableRows("AddOnPanelOptions")
        Dim lastOpLevel As Integer = -1
        Dim i As Integer
        Dim p As New SelreBex.v8.cComm
        Dim panel As cTDIPanel = cPanel(cPanel(0).StackOnCount)
        Dim counter As Integer
        For i = 0 To columns - 1
            ' A row must match the panel type name and also hold in field 8 the value from field 3
            ' of add-on row ar, so only options for that add-on are counted.
            If ImportPanelTypeName(pr) = PanelAddOnOPtionData(0, i) AndAlso _
                PanelAddOnData(3, ar) = PanelAddOnOPtionData(8, i) Then
                ntoptrimOptions = p.ConvertStrToInt(PanelAddOnOPtionData(2, i))
                If ntoptrimOptions > lastOpLevel Then
                    If p.ConvertStrToInt(PanelAddOnOPtionData(9, i)) = 0 Then
                        panel.GTable_Counter += 1 : ReDim Preserve panel.FrameON_Level(panel.GTable_Counter)
                    End If
                    panel.FrameON_Level(panel.GTable_Counter) += 1
                    lastOpLevel = ntoptrimOptions
                End If
            End If
        Next
        p = Nothing
        If ntoptrimOptions > 0 Then panel.Complete = True
        panel.FrameON_Counter = ntoptrimOptions
        ReDim opLevel(panel.GTable_Counter, ntoptrimOptions)
        ReDim opDescrp(panel.GTable_Counter, ntoptrimOptions)
        ReDim opPrice(panel.GTable_Counter, ntoptrimOptions)
        ReDim opPartNo(panel.GTable_Counter, ntoptrimOptions)
        For t = 1 To panel.GTable_Counter
            For g = 1 To panel.FrameON_Level(t)
                For i = counter To columns - 1
                    ' The fill pass repeats both match conditions, so it walks the same subset of
                    ' rows that the counting pass saw.
                    If ImportPanelTypeName(pr) = PanelAddOnOPtionData(0, i) AndAlso _
                        PanelAddOnData(3, ar) = PanelAddOnOPtionData(8, i) Then
                        opLevel(t, g) = PanelAddOnOPtionData(3, i)
                        opDescrp(t, g) = PanelAddOnOPtionData(4, i)
                        opPrice(t, g) = PanelAddOnOPtionData(6, i)
                        opPartNo(t, g) = PanelAddOnOPtionData(5, i)
                        counter = i + 1 : Exit For
                    End If
                Next i
            Next g
        Next t
        panel.FrameOptions = ""
        panel.FrameOptionDescriptions = ""
        panel = Nothing
    End Sub
    ''' <summary>
    ''' Sets the base panel's identity from frame row r and returns False when the frame code is not
    ''' one of three known values; strPanelTypeName, TypeDescription and TFR are already written by
    ''' then and keep their new values on failure.
    ''' </summary>
    Public Function ImportingPanelFrame(ByVal r As Integer) As Boolean
        ' The raw field is trimmed, passed through ReplacePanelTypeName with STITLE, and the
        ' result is then cut to its first 20 characters.
        strPanelTypeName = (New SelreBex.v8.cComm).ReplacePanelTypeName(PanelFrameData(0, r).Trim, STITLE)
        If strPanelTypeName.Length > 20 Then
            strPanelTypeName = strPanelTypeName.Substring(0, 20)
        End If
        With cPanel(0)
            .TypeDescription = PanelFrameData(1, r)
            .TFR = PanelFrameData(2, r)
            ' Field 2 picks the wall type: 65, 66 and 67 map to the three enum values below; any
            ' other code shows a message and returns before heights or top trim are touched.
            If .TFR = "65" Then
                .Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall
            ElseIf .TFR = "66" Then
                .Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall
            ElseIf .TFR = "67" Then
                .Type = cTDIPanel.PanelTypes.Flush_Panel_Wall
            Else
                MsgBox("Can not import this panel type." & vbCr & .TFR & " ??", MsgBoxStyle.Exclamation, "Invalid panel type")
                Return False
            End If
            ' Field 3 is converted as the panel height and field 4 as the total height, both
            ' trimmed first.
            .pHeight = ConvertPanelHeight_STR_PH(Trim(PanelFrameData(3, r)))
            .pHeightTotal = ConvertPanelHeight_STR_PH(Trim(PanelFrameData(4, r)))
            ' Only the first Toptrim row with this type name and the code UNTT is used; with no
            ' match TopTrim and strPanelToptrimDesc keep what they held before the call.
            For i As Integer = 0 To tableRows("Toptrim") - 1
                If ImportPanelTypeName(r) = PanelToptrimData(0, i) AndAlso PanelToptrimData(1, i) = "UNTT" Then
                    .TopTrim = cTDIPanel.TopTrims.UNTT
                    strPanelToptrimDesc = PanelToptrimData(2, i)
                    Exit For
                End If
            Next i
        End With
        Return True
    End Function
    ''' <summary>
    ''' Reads option groups for the tile cTile(Index), matching rows on the element name in field 0
    ''' of element row er and on typeID in field 1; level is field 3, group flag field 10, and
    ''' fields 4 to 7 are copied in the fill pass.
    ''' </summary>
    Public Sub ImportingTypeElementOptions(ByVal er As Integer, ByVal Index As Integer, ByVal typeID As String)
        Dim t, counter As Integer
        Dim g, ntoptrimOptions As Integer
        Dim columns As Integer
        columns = tableRows("TypeElementOptions")
        Dim optionsArray, optionDescriptions, opPrice, opPartNo As String(,)

        Dim lastOpLevel As Integer = -1
        Dim i As Integer
        Dim tile As TDIPAD = cTile(Index)
        For i = 0 To columns - 1
            If PanelElementData(0, er) = PanelTypeElementOptionData(0, i) AndAlso typeID = PanelTypeElementOptionData(1, i) Then
                Dim cmm As New SelreBex.v8.cComm
                ntoptrimOptions = cmm.ConvertStrToInt(PanelTypeElementOptionData(3, i))
                If ntoptrimOptions > lastOpLevel Then
                    If cmm.ConvertStrToInt(PanelTypeElementOptionData(10, i)) = 0 Then
                        tile.GTable_Counter += 1 : ReDim Preserve tile.TileON_Level(tile.GTable_Counter)
                    End If
                    tile.TileON_Level(tile.GTable_Counter) += 1
                    lastOpLevel = ntoptrimOptions : cmm = Nothing
                End If
            End If
        Next i
        ReDim optionsArray(tile.GTable_Counter, ntoptrimOptions)
        ReDim optionDescriptions(tile.GTable_Counter, ntoptrimOptions)
        ReDim opPrice(tile.GTable_Counter, ntoptrimOptions)
        ReDim opPartNo(tile.GTable_Counter, ntoptrimOptions)
        For t = 1 To tile.GTable_Counter
            For g = 1 To tile.TileON_Level(t)
                For i = counter To columns - 1
                    If PanelElementData(0, er) = PanelTypeElementOptionData(0, i) AndAlso typeID = PanelTypeElementOptionData(1, i) Then
                        optionsArray(t, g) = PanelTypeElementOptionData(4, i)
                        optionDescriptions(t, g) = PanelTypeElementOptionData(5, i)
                        opPartNo(t, g) = PanelTypeElementOptionData(6, i)
                        opPrice(t, g) = PanelTypeElementOptionData(7, i) : counter = i + 1 : Exit For
                    End If
                Next i
            Next g
        Next t
        ' Unlike the panel imports, TileON_Counter, Complete and the option strings change only
        ' when the last matching level is positive; with no match the tile keeps its earlier
        ' values.
        If ntoptrimOptions > 0 Then
            tile.TileON_Counter = ntoptrimOptions : tile.Complete = True
            tile.TileOptions = "" : tile.TileOptionDescriptions = ""
        End If
        tile = Nothing
    End Sub
    ''' <summary>
    ''' Creates a tile from element row r; field 4 holds the element code, whose last two characters
    ''' are the height code and the rest the part name, e.g. UNESD24 splits into part UNESD and
    ''' height 24.
    ''' </summary>
    Public Sub ImportingElementType(ByVal r As Integer)
        Dim eltype, tileHeight As String
        tileHeight = ""
        eltype = PanelElementData(4, r)
        ' An empty element code claims no tile and changes nothing.
        If eltype.Length > 0 Then
            IntcurrentTile = FindAvailableTileIndex()
            ' A returned index of 100 is treated as no free slot: the message is shown, nothing is
            ' set, and the module-level IntcurrentTile is left holding 100.
            If IntcurrentTile = 100 Then
                MsgBox("Run out of index.", MsgBoxStyle.Information, "ProjectPanel for Selrilia - Transit")
                Exit Sub
            End If
            Dim tile As TDIPAD = cTile(IntcurrentTile)
            tileHeight = eltype.Substring(eltype.Length - 2, 2)
            If tileHeight <> "" Then
                ' The type is set first from the part name, then level (field 1), location (field
                ' 2) and height; Imported and Placed mark the slot as taken before the options are
                ' read into the same index with field 6 as the type ID.
                SetupElementFromImport(eltype.Substring(0, eltype.Length - 2), IntcurrentTile)
                Dim p As New SelreBex.v8.cComm
                tile.Level = p.ConvertStrToInt(PanelElementData(1, r)) : p = Nothing
                tile.PanelLocation = ConvertLocation_STR_PL(PanelElementData(2, r))
                tile.TileHeight = ConvertTileHeight_STR_TH(tileHeight)
                tile.Index = IntcurrentTile : tile.Imported = True : tile.Placed = True
                ImportingTypeElementOptions(r, IntcurrentTile, PanelElementData(6, r))
                tile = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps a part name to the tile type of cTile(r); names not listed leave the tile unchanged.
    ''' For the power families the last three characters carry extra settings read by the helpers
    ''' below, e.g. UNECL4RT gives the outlet configuration for 4, horizontal orientation R and
    ''' vertical orientation T.
    ''' </summary>
    Public Sub SetupElementFromImport(ByVal pn As String, ByVal r As Integer)
        Dim TPD As TDIPAD = cTile(r)
        Select Case pn
            Case "UNEUTR"
                TPD.Type = TDIPAD.TileTypes.Tackable_UNEUTR
            Case "UNELF"
                TPD.Type = TDIPAD.TileTypes.Tackable_UNELF
            Case "UNESD"
                TPD.Type = TDIPAD.TileTypes.Solid_UNESD
            Case "UaYSD"
                TPD.Type = TDIPAD.TileTypes.StretchSolid_UAYSD
            Case "UnYSD"
                TPD.Type = TDIPAD.TileTypes.StretchSolid_UNYSD
            Case "UNESF"
                TPD.Type = TDIPAD.TileTypes.FullHeightSolidD_UNESF
            Case "UNELM"
                TPD.Type = TDIPAD.TileTypes.Metal_UNELM
            Case "UNEUWR"
                TPD.Type = TDIPAD.TileTypes.WhiteboardD_UNEUWR
            ' The two whiteboard names share one tile type and differ only in the tray option,
            ' taken from their final letter.
            Case "UNEMBT"
                TPD.Type = TDIPAD.TileTypes.WhiteboardL_UNEMB
                TPD.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.T
            Case "UNEMBN"
                TPD.Type = TDIPAD.TileTypes.WhiteboardL_UNEMB
                TPD.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
            Case "UNEWSR"
                TPD.Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR
            Case "UNELWS"
                TPD.Type = TDIPAD.TileTypes.WindowSingleL_UNELWS
            Case "UNELWD"
                TPD.Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD
            Case "UNEWDR"
                TPD.Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR
            Case "UNEUAR"
                TPD.Type = TDIPAD.TileTypes.Accessory_UNEUAR
            Case "UNELA"
                TPD.Type = TDIPAD.TileTypes.AccessoryL_UNELA
            Case "UNECL2CT", "UNECL2CB", "UNECL2CF", "UNECL2LT", "UNECL2LB", "UNECL2LF", _
                 "UNECL2RT", "UNECL2RB", "UNECL2RF", "UNECL2BT", "UNECL2BB", _
                 "UNECL2BF", "UNECL4CT", "UNECL4CB", "UNECL4CF", _
                 "UNECL4LT", "UNECL4LB", "UNECL4LF", "UNECL4RT", "UNECL4RB", "UNECL4RF", "UNECL4BT", "UNECL4BB", "UNECL4BF"
                TPD.Type = TDIPAD.TileTypes.SolidPower_UNECL
                TPD.PowerOutletConfiguration = SetPowerOutletConfiguration(pn)
                TPD.PowerCommHrOrientation = SetPowerCommOrientation(pn)
                TPD.VertPowerCommOrientation = SetVertPowerCommOrientation(pn)
            ' International variants set a cut-out from the third-from-last character in place of
            ' an outlet configuration; orientations are read the same way as for the other power
            ' families.
            Case "UNEIL2CT", "UNEIL2CB", "UNEIL2CF", "UNEIL2LT", "UNEIL2LB", "UNEIL2LF", "UNEIL2RT", "UNEIL2RB", _
                 "UNEIL2RF", "UNEIL2BT", "UNEIL2BB", "UNEIL2BF", "UNEIL3BT", "UNEIL3BB", "UNEIL3BF", "UNEIL3LT", _
                 "UNEIL3LB", "UNEIL3LF", "UNEIL3RT", "UNEIL3RB", "UNEIL3RF", "UNEIL4CT", "UNEIL4CB", "UNEIL4CF", _
                 "UNEIL4LT", "UNEIL4LB", "UNEIL4LF", "UNEIL4RT", "UNEIL4RB", "UNEIL4RF", "UNEIL4BT", "UNEIL4BB", "UNEIL4BF"
                TPD.Type = TDIPAD.TileTypes.SolidPowerInt_UNEIL
                TPD.InternationalPowerCutOut = SetInternationalPowerCutOut(pn)
                TPD.PowerCommHrOrientation = SetPowerCommOrientation(pn)
                TPD.VertPowerCommOrientation = SetVertPowerCommOrientation(pn)
            Case "UNELCM2CT", "UNELCM2CB", "UNELCM2CF", "UNELCM2LT", "UNELCM2LB", "UNELCM2LF", _
                 "UNELCM2RT", "UNELCM2RB", "UNELCM2RF", "UNELCM2BT", "UNELCM2BB", "UNELCM2BF", _
                 "UNELCM4CT", "UNELCM4CB", "UNELCM4CF", "UNELCM4LT", "UNELCM4LB", "UNELCM4LF", _
                 "UNELCM4RT", "UNELCM4RB", "UNELCM4RF", "UNELCM4BT", "UNELCM4BB", "UNELCM4BF"
                TPD.Type = TDIPAD.TileTypes.MetalPower_UNELCM
                TPD.PowerOutletConfiguration = SetPowerOutletConfiguration(pn)
                TPD.PowerCommHrOrientation = SetPowerCommOrientation(pn)
                TPD.VertPowerCommOrientation = SetVertPowerCommOrientation(pn)

            Case "UNELIM2CT", "UNELIM2CB", "UNELIM2CF", "UNELIM2LT", "UNELIM2LB", "UNELIM2LF", "UNELIM2RT", "UNELIM2RB", _
                        "UNELIM2RF", "UNELIM2BT", "UNELIM2BB", "UNELIM2BF", "UNELIM3CT", "UNELIM3CB", "UNELIM3CF", "UNELIM3LT", _
                        "UNELIM3LB", "UNELIM3LF", "UNELIM3RT", "UNELIM3RB", "UNELIM3RF", "UNELIM3BT", "UNELIM3BB", "UNELIM3BF", _
                        "UNELIM4CT", "UNELIM4CB", "UNELIM4CF", "UNELIM4LT", "UNELIM4LB", "UNELIM4LF", "UNELIM4RT", "UNELIM4RB", _
                        "UNELIM4RF", "UNELIM4BT", "UNELIM4BB", "UNELIM4BF"
                TPD.Type = TDIPAD.TileTypes.MetalPowerInt_UNELIM
                TPD.InternationalPowerCutOut = SetInternationalPowerCutOut(pn)
                TPD.PowerCommHrOrientation = SetPowerCommOrientation(pn)
                TPD.VertPowerCommOrientation = SetVertPowerCommOrientation(pn)
            Case "UNELCF2CT", "UNELCF2CB", "UNELCF2CF", "UNELCF2LT", "UNELCF2LB", "UNELCF2LF", "UNELCF2RT", "UNELCF2RB", "UNELCF2RF", _
                "UNELCF2BT", "UNELCF2BB", "UNELCF2BF", _
                "UNELCF4CT", "UNELCF4CB", "UNELCF4CF", "UNELCF4LT", "UNELCF4LB", _
                "UNELCF4LF", "UNELCF4RT", "UNELCF4RB", "UNELCF4RF", "UNELCF4BT", "UNELCF4BB", "UNELCF4BF"
                TPD.Type = TDIPAD.TileTypes.TackablePower_UNELCF
                TPD.PowerOutletConfiguration = SetPowerOutletConfiguration(pn)
                TPD.PowerCommHrOrientation = SetPowerCommOrientation(pn)
                TPD.VertPowerCommOrientation = SetVertPowerCommOrientation(pn)
            Case "UNELIF2CT", "UNELIF2CB", "UNELIF2CF", "UNELIF2LT", "UNELIF2LB", "UNELIF2LF", "UNELIF2RT", "UNELIF2RB", "UNELIF2RF", _
                "UNELIF2BT", "UNELIF2BB", "UNELIF2BF", _
                "UNELIF3CT", "UNELIF3CB", "UNELIF3CF", "UNELIF3LT", "UNELIF3LB", "UNELIF3LF", "UNELIF3RT", "UNELIF3RB", "UNELIF3RF", _
                "UNELIF3BT", "UNELIF3BB", "UNELIF3BF", "UNELIF4CT", "UNELIF4CB", "UNELIF4CF", "UNELIF4LT", "UNELIF4LB", _
                "UNELIF4LF", "UNELIF4RT", "UNELIF4RB", "UNELIF4RF", "UNELIF4BT", "UNELIF4BB", "UNELIF4BF"
                TPD.Type = TDIPAD.TileTypes.TackablePowerInt_UNELIF
                TPD.InternationalPowerCutOut = SetInternationalPowerCutOut(pn)
                TPD.PowerCommHrOrientation = SetPowerCommOrientation(pn)
                TPD.VertPowerCommOrientation = SetVertPowerCommOrientation(pn)
            ' Base-feed names are decoded by position: the first five characters choose metal or
            ' fabric, and the character at index 6 the horizontal orientation, e.g. UNELFBL gives
            ' FabricBaseFeed with orientation L; no vertical orientation is set for these.
            Case "UNELMBC", "UNELMBL", "UNELMBR", "UNELMBB", "UNELFBC", "UNELFBL", "UNELFBR", "UNELFBB"
                If pn.Substring(0, 5) = "UNELM" Then
                    TPD.Type = TDIPAD.TileTypes.MetalBaseFeed_UNELMB
                ElseIf pn.Substring(0, 5) = "UNELF" Then
                    TPD.Type = TDIPAD.TileTypes.FabricBaseFeed_UNELFB
                End If
                If pn.Substring(6, 1) = "R" Then
                    TPD.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.R
                ElseIf pn.Substring(6, 1) = "L" Then
                    TPD.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.L
                ElseIf pn.Substring(6, 1) = "B" Then
                    TPD.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.B
                ElseIf pn.Substring(6, 1) = "C" Then
                    TPD.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.C
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Reads the third character from the end as the cut-out code; any other character returns the
    ''' enum's zero value because no Return runs.
    ''' </summary>
    Private Function SetInternationalPowerCutOut(ByVal pn As String) As TDIPAD.InternationalPowerCutOuts
        Select Case pn.Substring(pn.Length - 3, 1)
            Case "2" : Return TDIPAD.InternationalPowerCutOuts.Two_Cut_Out
            Case "3" : Return TDIPAD.InternationalPowerCutOuts.Two_Cut_Out_One_Data
            Case "4" : Return TDIPAD.InternationalPowerCutOuts.Four_Cut_Out
            Case "5" : Return TDIPAD.InternationalPowerCutOuts.CALA_2Outlet
            Case "6" : Return TDIPAD.InternationalPowerCutOuts.CALA_4Outlet
        End Select
    End Function
    ''' <summary>
    ''' Reads the same position as SetInternationalPowerCutOut; only 2 and 4 map, and any other
    ''' character returns the enum's zero value.
    ''' </summary>
    Private Function SetPowerOutletConfiguration(ByVal pn As String) As TDIPAD.PowerOutletConfigurations
        If pn.Substring(pn.Length - 3, 1) = "2" Then
            Return TDIPAD.PowerOutletConfigurations.One_DulplexOutletPlusVDM
        ElseIf pn.Substring(pn.Length - 3, 1) = "4" Then
            Return TDIPAD.PowerOutletConfigurations.Two_DulplexOutletPlusVDM
        End If
    End Function
    ''' <summary>
    ''' Reads the second character from the end: R, L, B or C map to their orientation, anything
    ''' else returns the enum's zero value.
    ''' </summary>
    Private Function SetPowerCommOrientation(ByVal pn As String) As TDIPAD.PowerCommOrientations
        If pn.Substring(pn.Length - 2, 1) = "R" Then
            Return TDIPAD.PowerCommOrientations.R
        ElseIf pn.Substring(pn.Length - 2, 1) = "L" Then
            Return TDIPAD.PowerCommOrientations.L
        ElseIf pn.Substring(pn.Length - 2, 1) = "B" Then
            Return TDIPAD.PowerCommOrientations.B
        ElseIf pn.Substring(pn.Length - 2, 1) = "C" Then
            Return TDIPAD.PowerCommOrientations.C
        End If
    End Function
    ''' <summary>
    ''' Reads the last character: T, B or F, with the zero value otherwise; for UNELCM2LB the three
    ''' helpers read 2, L and B in turn.
    ''' </summary>
    Private Function SetVertPowerCommOrientation(ByVal pn As String) As TDIPAD.VertPowerCommOrientations
        If pn.Substring(pn.Length - 1, 1) = "T" Then
            Return TDIPAD.VertPowerCommOrientations.T
        ElseIf pn.Substring(pn.Length - 1, 1) = "B" Then
            Return TDIPAD.VertPowerCommOrientations.B
        ElseIf pn.Substring(pn.Length - 1, 1) = "F" Then
            Return TDIPAD.VertPowerCommOrientations.F
        End If
    End Function
#End Region
End Module
