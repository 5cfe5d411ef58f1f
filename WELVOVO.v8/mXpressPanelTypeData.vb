' Imports panel type definitions from rows already loaded into shared two-dimensional string
' arrays, and writes them onto the shared panel objects in cPanel and the tile objects in cTile.
' ImportingPanelFrame fills cPanel(0), or cPanel(1) for some frame codes, and sets its top trim.
' ImportingToptrimOptions skips its work when that top trim is N, and ImportingElementType reads
' the frame style, so both depend on ImportingPanelFrame having run first. The option importers
' share one two-pass pattern: count groups and levels onto the target object, then walk the same
' rows again to fill arrays sized from those counts. ImportingElementType claims a free tile, sets
' its type through SetupElementFromImport, then pulls its options through
' ImportingTypeElementOptions.
Imports SelreBex.v8

''' <summary>
''' Every data array here is indexed as (column, row), and tableRows supplies the row count used as
''' each loop's upper bound.
''' </summary>
Module mXpressPanelTypeData


    ''' <summary>
    ''' Maps each known table name to the DataSet that holds it and returns that table's column
    ''' count. The same string both picks the DataSet and looks up the table inside it, so adding a
    ''' table needs a new branch here. A name that matches no branch falls out of the If and returns
    ''' 0, the Integer default.
    ''' </summary>
    Public Function tableColumns(ByVal tableName As String) As Integer
        If tableName = "Toptrim" Then
            Return dsPanelToptrim.Tables(tableName).Columns.Count
        ElseIf tableName = "panelTypes" Then
            Return dsPanelTypes.Tables(tableName).Columns.Count
        ElseIf tableName = "TypeElements" Then
            Return dsPanelElements.Tables(tableName).Columns.Count

        ElseIf tableName = "ToptrimOptions" Then
            Return dsPanelToptrimOptions.Tables(tableName).Columns.Count
        ElseIf tableName = "PanelFrameOptions" Then
            Return dsPanelFrameOptions.Tables(tableName).Columns.Count
        ElseIf tableName = "TypeElementOptions" Then
            Return dsTypeElementOptions.Tables(tableName).Columns.Count
        ElseIf tableName = "AddOnPanels" Then
            Return dsAddOnPanel.Tables(tableName).Columns.Count
        ElseIf tableName = "AddOnPanelOptions" Then
            Return dsAddOnPanelOptions.Tables(tableName).Columns.Count
        End If
    End Function

    ''' <summary>
    ''' Uses the same name-to-DataSet mapping as tableColumns but returns the row count. Callers
    ''' loop from 0 to this value minus 1, so an unknown name returns 0 and those loops run no times
    ''' instead of failing.
    ''' </summary>
    Public Function tableRows(ByVal tableName As String) As Integer
        If tableName = "Toptrim" Then
            Return dsPanelToptrim.Tables(tableName).Rows.Count
        ElseIf tableName = "panelTypes" Then
            Return dsPanelTypes.Tables(tableName).Rows.Count
        ElseIf tableName = "TypeElements" Then
            Return dsPanelElements.Tables(tableName).Rows.Count
        ElseIf tableName = "ToptrimOptions" Then
            Return dsPanelToptrimOptions.Tables(tableName).Rows.Count
        ElseIf tableName = "PanelFrameOptions" Then
            Return dsPanelFrameOptions.Tables(tableName).Rows.Count
        ElseIf tableName = "TypeElementOptions" Then
            Return dsTypeElementOptions.Tables(tableName).Rows.Count
        ElseIf tableName = "AddOnPanels" Then
            Return dsAddOnPanel.Tables(tableName).Rows.Count
        ElseIf tableName = "AddOnPanelOptions" Then
            Return dsAddOnPanelOptions.Tables(tableName).Rows.Count
        End If
    End Function

    ''' <summary>
    ''' Reads frame option rows whose column 0 equals ImportPanelTypeName(pr) onto one of the first
    ''' two panels. The first pass counts groups (GTable_Counter) and the number of levels in each
    ''' group (FrameON_Level). The second pass copies columns 1, 2, 3 and 5 of the same rows, in
    ''' table order, into arrays indexed (group, level).
    ''' </summary>
    Public Sub ImportingPanelFrameOptions(ByVal pr As Integer)
        Dim LimitRowCounter As Integer
        Dim FrameOptionLevel As Integer
        Dim FrameOptionCount As Integer
        Dim FrameOptions(,) As String
        Dim DefaultOption(,) As String
        Dim DefaultDesc(,) As String
        Dim T_DefaultOption(,) As String
        Dim fncCounter As Integer
        Dim beginRow As Integer
        Dim tableCounter As Integer
        Dim _panel As cTLEPanel
        Dim pPart As Integer

        Try
            FrameOptions = Nothing
            DefaultOption = Nothing
            DefaultDesc = Nothing
            T_DefaultOption = Nothing

            tableCounter = tableRows("PanelFrameOptions")

            ' Starting at -1 lets the first matching row count even when its option number in
            ' column 4 is 0.
            FrameOptionLevel = -1

            For LimitRowCounter = 0 To tableCounter - 1
                If ImportPanelTypeName(pr) = PanelFrameOptionData(0, LimitRowCounter) Then
                    ' Column 8 chooses the panel: any of the four listed codes picks cPanel(1),
                    ' any other non-empty text picks cPanel(0). An empty column 8 leaves pPart as
                    ' the previous matching row set it, or 0 if no earlier row set it.
                    If PanelFrameOptionData(8, LimitRowCounter) <> "" Then
                        If InStr(PanelFrameOptionData(8, LimitRowCounter), "KPOW") > 0 Then
                            pPart = 1
                        ElseIf InStr(PanelFrameOptionData(8, LimitRowCounter), "KPOF") > 0 Then
                            pPart = 1
                        ElseIf InStr(PanelFrameOptionData(8, LimitRowCounter), "KPOBW") > 0 Then
                            pPart = 1
                        ElseIf InStr(PanelFrameOptionData(8, LimitRowCounter), "KPOBF") > 0 Then
                            pPart = 1
                        Else
                            pPart = 0
                        End If
                    End If
                    _panel = cPanel(pPart)
                    With New cComm
                        ' A row is counted only when its column 4 number is above the last counted
                        ' one, so repeated or falling numbers are skipped. Column 7 equal to 0
                        ' opens a new group. Any other value adds a level to the current group.
                        ' With a counter starting at 0 and rows (4=1, 7=0), (4=2, 7=1), (4=3,
                        ' 7=0), the result is GTable_Counter 2, FrameON_Level(1)=2 and
                        ' FrameON_Level(2)=1.
                        FrameOptionCount = .ConvertStrToInt(PanelFrameOptionData(4, LimitRowCounter))
                        If FrameOptionCount > FrameOptionLevel Then
                            If .ConvertStrToInt(PanelFrameOptionData(7, LimitRowCounter)) = 0 Then
                                With _panel
                                    .GTable_Counter += 1
                                    ' ReDim Preserve grows the level array by one slot and keeps
                                    ' the counts already stored for earlier groups.
                                    ReDim Preserve .FrameON_Level(.GTable_Counter)
                                End With
                            End If
                            _panel.FrameON_Level(_panel.GTable_Counter) += 1
                            FrameOptionLevel = FrameOptionCount
                        End If
                    End With
                    _panel = Nothing
                End If
            Next LimitRowCounter

            ' The panel after the loop is chosen with the pPart left by the last matching row, so
            ' the later steps act on that panel only.
            _panel = cPanel(pPart)

            ' FrameOptionCount holds column 4 of the last matching row, not the largest number.
            ' Complete is set only when that value is above 0.
            If FrameOptionCount > 0 Then
                _panel.Complete = True
            End If

            _panel.FrameON_Counter = FrameOptionCount
            ' Arrays are sized (groups, last option number). Index 0 in both dimensions stays
            ' empty because the fill loops start at 1.
            ReDim FrameOptions(_panel.GTable_Counter, FrameOptionCount)
            ReDim DefaultOption(_panel.GTable_Counter, FrameOptionCount)
            ReDim DefaultDesc(_panel.GTable_Counter, FrameOptionCount)
            ReDim T_DefaultOption(_panel.GTable_Counter, FrameOptionCount)

            ' The fill pass hands out matching rows one per (group, level) slot, in table order.
            ' The number of rows consumed equals the sum of FrameON_Level over all groups.
            For fncCounter = 1 To _panel.GTable_Counter
                For FrameOptionLevel = 1 To _panel.FrameON_Level(fncCounter)
                   For LimitRowCounter = beginRow To tableCounter - 1
                        If ImportPanelTypeName(pr) = PanelFrameOptionData(0, LimitRowCounter) Then
                            FrameOptions(fncCounter, FrameOptionLevel) = PanelFrameOptionData(1, LimitRowCounter)
                            DefaultOption(fncCounter, FrameOptionLevel) = PanelFrameOptionData(2, LimitRowCounter)
                            DefaultDesc(fncCounter, FrameOptionLevel) = PanelFrameOptionData(3, LimitRowCounter)
                            T_DefaultOption(fncCounter, FrameOptionLevel) = PanelFrameOptionData(5, LimitRowCounter)
                            ' Moving beginRow past the row just used means the next slot's search
                            ' resumes after it, so no row fills two slots.
                            beginRow = LimitRowCounter + 1
                            Exit For
                        End If
                    Next LimitRowCounter
                Next FrameOptionLevel
            Next fncCounter

            _panel.FrameOptions = ""
            _panel.FrameOptionDescriptions = ""

            _panel = Nothing

        Catch ex As Exception
            ' Any exception shows its full text and ends the sub. Counters already raised on the
            ' panel stay raised.
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same two-pass grouping as ImportingPanelFrameOptions, but for add-on option rows.
    ''' The target is the panel at index cPanel(0).StackOnCount. In the counting pass a row must
    ''' also have column 8 equal to column 3 of add-on row ar. Column 2 gives the option number, and
    ''' column 9 equal to 0 opens a new group.
    ''' </summary>
    Public Sub ImportingAddOnPanelOptions(ByVal pr As Integer, ByVal ar As Integer)
        Dim LimitRowCounter As Integer
        Dim FrameOptionLevel As Integer
        Dim FrameOptionCount As Integer
        Dim FrameOptions(,) As String
        Dim DefaultOption(,) As String
        Dim DefaultDesc(,) As String
        Dim T_DefaultOption(,) As String
        Dim fncCounter As Integer

        Dim tableCounter As Integer
        Dim _panel As cTLEPanel

        Dim beginRow As Integer

        Try
            FrameOptions = Nothing
            DefaultOption = Nothing
            DefaultDesc = Nothing
            T_DefaultOption = Nothing

            tableCounter = tableRows("AddOnPanelOptions")

            FrameOptionLevel = -1

            ' The target index is read from cPanel(0) once, before the loop, so StackOnCount must
            ' already point at the add-on panel's slot when this is called.
            _panel = cPanel(cPanel(0).StackOnCount)

            With New cComm
                For LimitRowCounter = 0 To tableCounter - 1
                    If ImportPanelTypeName(pr) = PanelAddOnOPtionData(0, LimitRowCounter) Then
                        ' Only option rows tied to this add-on, through PanelAddOnData column 3,
                        ' count toward groups and levels.
                        If PanelAddOnData(3, ar) = PanelAddOnOPtionData(8, LimitRowCounter) Then

                            FrameOptionCount = .ConvertStrToInt(PanelAddOnOPtionData(2, LimitRowCounter))
                            If FrameOptionCount > FrameOptionLevel Then
                                If .ConvertStrToInt(PanelAddOnOPtionData(9, LimitRowCounter)) = 0 Then
                                    With _panel
                                        .GTable_Counter += 1
                                        ReDim Preserve .FrameON_Level(.GTable_Counter)
                                    End With
                                End If
                                _panel.FrameON_Level(_panel.GTable_Counter) += 1
                                FrameOptionLevel = FrameOptionCount
                            End If

                        End If
                    End If

                Next LimitRowCounter
            End With

            ' As in the frame import, FrameOptionCount is the last counted row's column 2 value,
            ' and Complete is set only when it is above 0.
            If FrameOptionCount > 0 Then
                _panel.Complete = True
            End If
            _panel.FrameON_Counter = FrameOptionCount
            ReDim FrameOptions(_panel.GTable_Counter, FrameOptionCount)
            ReDim DefaultOption(_panel.GTable_Counter, FrameOptionCount)
            ReDim DefaultDesc(_panel.GTable_Counter, FrameOptionCount)
            ReDim T_DefaultOption(_panel.GTable_Counter, FrameOptionCount)

            For fncCounter = 1 To _panel.GTable_Counter
                For FrameOptionLevel = 1 To _panel.FrameON_Level(fncCounter)
                    ' The fill pass matches on column 0 alone and copies columns 3, 4, 6 and 5 of
                    ' each row. Rows are taken in table order, each at most once, through
                    ' beginRow.
                    For LimitRowCounter = beginRow To tableCounter - 1
                        If ImportPanelTypeName(pr) = PanelAddOnOPtionData(0, LimitRowCounter) Then
                            FrameOptions(fncCounter, FrameOptionLevel) = PanelAddOnOPtionData(3, LimitRowCounter)
                            DefaultOption(fncCounter, FrameOptionLevel) = PanelAddOnOPtionData(4, LimitRowCounter)
                            DefaultDesc(fncCounter, FrameOptionLevel) = PanelAddOnOPtionData(6, LimitRowCounter)
                            T_DefaultOption(fncCounter, FrameOptionLevel) = PanelAddOnOPtionData(5, LimitRowCounter)
                            beginRow = LimitRowCounter + 1
                            Exit For
                        End If
                    Next LimitRowCounter
                Next FrameOptionLevel
            Next fncCounter
            _panel.FrameOptions = ""
            _panel.FrameOptionDescriptions = ""
            _panel = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Error")
        End Try


    End Sub

    ''' <summary>
    ''' Imports top trim options onto cPanel(0) with the same two-pass grouping. Column 2 gives the
    ''' option number, column 8 equal to 0 opens a new group, and columns 3 to 6 fill the arrays.
    ''' The results go to TopTrim_Gtable_Counter, TopTrimON_Level, TopTrimON_Counter and
    ''' TopTrimOptionComplete.
    ''' </summary>
    Public Sub ImportingToptrimOptions(ByVal pr As Integer)
        Dim LimitRowCounter As Integer
        Dim topOptionLevel As Integer
        Dim topOptionCount As Integer
        Dim topOptions(,) As String
        Dim DefaultToptrimOption(,) As String
        Dim DefaultToptrimDesc(,) As String
        Dim P_ActualToptrimOption(,) As String
        Dim fncCounter As Integer

        Dim tableCounter As Integer
        Dim _panel As cTLEPanel

        Dim beginRow As Integer

        Try
            topOptions = Nothing
            DefaultToptrimOption = Nothing
            DefaultToptrimDesc = Nothing
            P_ActualToptrimOption = Nothing

            tableCounter = tableRows("ToptrimOptions")

            topOptionLevel = -1

            _panel = cPanel(0)
            ' A panel with top trim N gets no option import. ImportingPanelFrame sets TopTrim, so
            ' it must run before this for the same panel type.
            If _panel.TopTrim = cTLEPanel.PanelTopTrim.N Then
                Exit Sub
            End If
            For LimitRowCounter = 0 To tableCounter - 1
                If ImportPanelTypeName(pr) = PanelToptrimOptionData(0, LimitRowCounter) Then
                    With New cComm
                        topOptionCount = .ConvertStrToInt(PanelToptrimOptionData(2, LimitRowCounter))
                        If topOptionCount > topOptionLevel Then
                            ' Column 8 equal to 0 starts a new top trim group. Any other value
                            ' adds a level to the current group.
                            If .ConvertStrToInt(PanelToptrimOptionData(8, LimitRowCounter)) = 0 Then
                                With _panel
                                    .TopTrim_Gtable_Counter += 1
                                    ReDim Preserve .TopTrimON_Level(.TopTrim_Gtable_Counter)
                                End With
                            End If
                            _panel.TopTrimON_Level(_panel.TopTrim_Gtable_Counter) += 1
                            topOptionLevel = topOptionCount
                        End If
                    End With
                End If

            Next LimitRowCounter
            ' topOptionCount is the column 2 value of the last matching row. TopTrimOptionComplete
            ' stays as it was when that value is 0.
            If topOptionCount > 0 Then
                _panel.TopTrimOptionComplete = True
            End If

            _panel.TopTrimON_Counter = topOptionCount
            ReDim topOptions(_panel.TopTrim_Gtable_Counter, topOptionCount)
            ReDim DefaultToptrimOption(_panel.TopTrim_Gtable_Counter, topOptionCount)
            ReDim DefaultToptrimDesc(_panel.TopTrim_Gtable_Counter, topOptionCount)
            ReDim P_ActualToptrimOption(_panel.TopTrim_Gtable_Counter, topOptionCount)

            For fncCounter = 1 To _panel.TopTrim_Gtable_Counter
                For topOptionLevel = 1 To _panel.TopTrimON_Level(fncCounter)
                    ' beginRow moves past each consumed row, so each top trim row fills at most
                    ' one (group, level) slot.
                    For LimitRowCounter = beginRow To tableCounter - 1
                        If ImportPanelTypeName(pr) = PanelToptrimOptionData(0, LimitRowCounter) Then
                            topOptions(fncCounter, topOptionLevel) = PanelToptrimOptionData(3, LimitRowCounter)
                            DefaultToptrimOption(fncCounter, topOptionLevel) = PanelToptrimOptionData(4, LimitRowCounter)
                            P_ActualToptrimOption(fncCounter, topOptionLevel) = PanelToptrimOptionData(5, LimitRowCounter)
                            DefaultToptrimDesc(fncCounter, topOptionLevel) = PanelToptrimOptionData(6, LimitRowCounter)
                            beginRow = LimitRowCounter + 1
                            Exit For
                        End If
                    Next LimitRowCounter
                Next topOptionLevel
            Next fncCounter
            _panel.TopTrimOptions = ""
            _panel.TopTrimOptiondescriptions = ""
            _panel = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Error")
        End Try


    End Sub
    ''' <summary>
    ''' Loads PanelFrameData row r onto the panels and looks up its top trim. Row r must line up
    ''' with ImportPanelTypeName(r), because the top trim search compares against that entry. This
    ''' sets strPanelTypeName and, when a top trim row matches, strPanelToptrimDesc.
    ''' </summary>
    Public Sub ImportingPanelFrame(ByVal r As Integer)
        Dim lineCounter As Integer
        Dim limitChecking As Integer
        Dim i_panel As cTLEPanel

        ' The raw name in column 0 is trimmed and passed through ReplacePanelTypeName with STITLE.
        ' The result is cut to its first 20 characters, so a 25-character result keeps characters
        ' 1 to 20.
        strPanelTypeName = (New cComm).ReplacePanelTypeName(PanelFrameData(0, r).Trim, STITLE)
        If strPanelTypeName.Length > 20 Then
            strPanelTypeName = strPanelTypeName.Substring(0, 20)
        End If

        i_panel = cPanel(0)
        With i_panel
            .TypeDescription = PanelFrameData(1, r)
            .TFR = PanelFrameData(2, r).Trim
            ' For TFR "4", cPanel(0) gets height PH_0 and the height in column 3 is applied to
            ' cPanel(1) in the "4" case below. Every other code converts column 3 for cPanel(0).
            If .TFR = "4" Then
                .pHeight = cTLEPanel.PanelHeights.PH_0
            Else
                .pHeight = ConvertPanelHeight_STR_PH(Trim(PanelFrameData(3, r).Trim), 0)
            End If

            ' Each listed TFR code sets a panel type and a frame style on cPanel(0). A code that
            ' is not listed leaves Type and panelFrameStyle as the panel already had them.
            Select Case .TFR
                Case "2"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.U
                Case "3"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.U
                Case "7"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.E
                Case "8"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.E
                Case "9"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.U
                Case "12"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                Case "16"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.E
                Case "17"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                Case "18"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                Case "21"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.X
                Case "70"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.X
                Case "71"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.X
                ' Codes 86, 4, 87 and 19 describe cPanel(1) instead. Its type, TFR and part number
                ' are set, then cPanel(0) is blanked to PT_None with an empty TFR.
                Case "86"
                    cPanel(1).Type = cTLEPanel.PanelTypes.Non_Symmetric
                    ' The TFR is copied to cPanel(1) before it is cleared on cPanel(0) a few lines
                    ' down. Reversing these steps would copy an empty string.
                    cPanel(1).TFR = .TFR
                    ' The part number is looked up from the cPanel(1) type just set and the height
                    ' text in column 3, with "xx" as the third argument.
                    cPanel(1).PartNumber = FindPartNumber_Panel(cPanel(1).Type, PanelFrameData(3, r).Trim, "xx")
                    .Type = cTLEPanel.PanelTypes.PT_None
                    .TFR = ""
                Case "4"
                    cPanel(1).Type = cTLEPanel.PanelTypes.Symmetric
                    cPanel(1).pHeight = ConvertPanelHeight_STR_PH(Trim(PanelFrameData(3, r).Trim), 0)
                    cPanel(1).TFR = .TFR
                    cPanel(1).PartNumber = FindPartNumber_Panel(cPanel(1).Type, PanelFrameData(3, r).Trim, "xx")
                    .Type = cTLEPanel.PanelTypes.PT_None
                    .TFR = ""
                Case "87"
                    cPanel(1).Type = cTLEPanel.PanelTypes.Symmetric
                    cPanel(1).TFR = .TFR
                    cPanel(1).PartNumber = FindPartNumber_Panel(cPanel(1).Type, PanelFrameData(3, r).Trim, "xx")
                    .Type = cTLEPanel.PanelTypes.PT_None
                    .TFR = ""
                Case "19"
                    cPanel(1).Type = cTLEPanel.PanelTypes.Non_Symmetric
                    cPanel(1).TFR = .TFR
                    cPanel(1).PartNumber = FindPartNumber_Panel(cPanel(1).Type, PanelFrameData(3, r).Trim, "xx")
                    .Type = cTLEPanel.PanelTypes.PT_None
                    .TFR = ""

            End Select

            ' An empty Toptrim table sets top trim N directly.
            limitChecking = tableRows("Toptrim")
            If limitChecking > 0 Then
                For lineCounter = 0 To limitChecking - 1
                    ' The first row whose column 0 matches sets the trim and ends the search: KTR
                    ' gives P, KTRD gives W, any other text gives N. Each non-matching row sets N
                    ' along the way, so with no match at all the panel ends as N.
                    If ImportPanelTypeName(r) = PanelToptrimData(0, lineCounter) Then
                        If UCase(PanelToptrimData(1, lineCounter).Trim) = "KTR" Then
                            .TopTrim = cTLEPanel.PanelTopTrim.P
                        ElseIf UCase(PanelToptrimData(1, lineCounter).Trim) = "KTRD" Then
                            .TopTrim = cTLEPanel.PanelTopTrim.W
                        Else
                            .TopTrim = cTLEPanel.PanelTopTrim.N
                        End If
                        ' The description is stored only on a match. With no match,
                        ' strPanelToptrimDesc keeps whatever value it held before.
                        strPanelToptrimDesc = PanelToptrimData(2, lineCounter)
                        Exit For
                    Else
                        .TopTrim = cTLEPanel.PanelTopTrim.N
                    End If
                Next
            Else
                .TopTrim = cTLEPanel.PanelTopTrim.N
            End If
        End With

        i_panel = Nothing

    End Sub

    ''' <summary>
    ''' Reads option rows for one element onto cTile(Index). A row must match both
    ''' PanelElementData(0, er) in column 0 and typeID in column 1. Grouping follows the other
    ''' importers: column 3 gives the option number, column 9 equal to 0 opens a group, and the fill
    ''' pass copies columns 4 to 7. When options exist, the tile's summary strings are rebuilt from
    ''' the filled arrays.
    ''' </summary>
    Public Sub ImportingTypeElementOptions(ByVal er As Integer, ByVal Index As Integer, ByVal typeID As String)

        Dim LimitRowCounter As Integer
        Dim elementOptionCount As Integer
        Dim elementOptions(,) As String
        Dim DefaultOption(,) As String
        Dim DefaultDesc(,) As String
        Dim T_DefaultOption(,) As String
        Dim fncCounter As Integer

        Dim TypeElementLevel As Integer
        Dim tableCounter As Integer

        Dim beginRow As Integer
        Dim _element As TLEPAD

        Try
            tableCounter = tableRows("TypeElementOptions")

            TypeElementLevel = -1

            With New cComm

                ' The tile is fetched before the loop, so every group and level count goes onto
                ' that one tile.
                _element = cTile(Index)
                For LimitRowCounter = 0 To tableCounter - 1
                    If PanelElementData(0, er) = PanelTypeElementOptionData(0, LimitRowCounter) Then
                        If typeID = PanelTypeElementOptionData(1, LimitRowCounter) Then
                            elementOptionCount = .ConvertStrToInt(PanelTypeElementOptionData(3, LimitRowCounter))
                            ' Only rising option numbers are counted. Starting TypeElementLevel at
                            ' -1 lets a first number of 0 count.
                            If elementOptionCount > TypeElementLevel Then
                                If .ConvertStrToInt(PanelTypeElementOptionData(9, LimitRowCounter)) = 0 Then
                                    With _element
                                        .GTable_Counter += 1
                                        ReDim Preserve .TileON_Level(.GTable_Counter)
                                    End With
                                End If
                                _element.TileON_Level(_element.GTable_Counter) += 1
                                TypeElementLevel = elementOptionCount
                            End If
                        End If

                    End If

                Next LimitRowCounter
            End With
            ' elementOptionCount is the column 3 value of the last matching row and sets the
            ' second dimension. Slots whose level is above it would be out of range in the fill.
            ReDim elementOptions(_element.GTable_Counter, elementOptionCount)
            ReDim DefaultOption(_element.GTable_Counter, elementOptionCount)
            ReDim DefaultDesc(_element.GTable_Counter, elementOptionCount)
            ReDim T_DefaultOption(_element.GTable_Counter, elementOptionCount)

            For fncCounter = 1 To _element.GTable_Counter
                For TypeElementLevel = 1 To _element.TileON_Level(fncCounter)
                    ' Both keys are checked again, and beginRow advances past each row used, so
                    ' rows are consumed in table order, one per slot.
                    For LimitRowCounter = beginRow To tableCounter - 1
                        If PanelElementData(0, er) = PanelTypeElementOptionData(0, LimitRowCounter) Then
                            If typeID = PanelTypeElementOptionData(1, LimitRowCounter) Then
                                elementOptions(fncCounter, TypeElementLevel) = PanelTypeElementOptionData(4, LimitRowCounter)
                                DefaultOption(fncCounter, TypeElementLevel) = PanelTypeElementOptionData(5, LimitRowCounter)
                                T_DefaultOption(fncCounter, TypeElementLevel) = PanelTypeElementOptionData(6, LimitRowCounter)
                                DefaultDesc(fncCounter, TypeElementLevel) = PanelTypeElementOptionData(7, LimitRowCounter)
                                beginRow = LimitRowCounter + 1
                                Exit For
                            End If
                        End If

                    Next LimitRowCounter
                Next TypeElementLevel

            Next fncCounter

            ' With no counted option number above 0, the tile keeps its previous TileON_Counter,
            ' Complete flag and option strings.
            If elementOptionCount > 0 Then
                With _element
                    .TileON_Counter = elementOptionCount
                    .Complete = True

                    ' Both strings are cleared before being concatenated, so a second import onto
                    ' the same tile replaces the text instead of appending to it.
                    .TileOptions = ""
                    .TileOptionDescriptions = ""
                    For fncCounter = 1 To .GTable_Counter
                        For TypeElementLevel = 1 To .TileON_Level(fncCounter)
                            ' Each value is followed by one space in group-then-level order.
                            ' Options "A" then "B" give "A B ", with a trailing space.
                            .TileOptions &= elementOptions(fncCounter, TypeElementLevel) & " "
                            ' The descriptions string is built from the DefaultOption array
                            ' (column 5), not from DefaultDesc (column 7).
                            .TileOptionDescriptions &= DefaultOption(fncCounter, TypeElementLevel) & " "
                        Next TypeElementLevel
                    Next fncCounter
                End With
            End If
            _element = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Turns element row r into a placed tile. Column 4 holds a part number whose last two
    ''' characters give the tile height and whose prefix gives the tile type. Columns 1 and 2 give
    ''' level and location, and column 6 is the type ID used for the option lookup. A row with an
    ''' empty part number does nothing.
    ''' </summary>
    Public Sub ImportingElementType(ByVal r As Integer)
        Dim pn As String ''Part Number

        Dim i_TPI As TLEPAD
        Dim sz As String = ""
        pn = PanelElementData(4, r)

        If pn.Length > 0 Then
            ' IntcurrentTile is shared state and stays set to the claimed index after this sub. A
            ' returned value of 100 means no free tile, and the import of this row stops after a
            ' message.
            IntcurrentTile = FindAvailableTileIndex()
            If IntcurrentTile = 100 Then
                MsgBox("Run out of index.", MsgBoxStyle.Information, "ProjectPanel for Selrilia - Transit")
                Exit Sub
            End If

            i_TPI = cTile(IntcurrentTile)

            ' The part number must be at least two characters long. A shorter one makes Substring
            ' throw, and with no Try here the exception reaches the caller.
            sz = pn.Substring(pn.Length - 2, 2)

            If sz <> "" Then
                ' The prefix chooses the type. For "KEBFS" followed by two height characters, the
                ' tile becomes BaseBoard with finish F.
                SetupElementFromImport(pn.Substring(0, pn.Length - 2), IntcurrentTile)
                With New cComm
                    ' Level is the column 1 number plus 1, except when cPanel(0) has frame style
                    ' X. Column 1 "2" gives level 3, or 2 for style X. This reads the frame style
                    ' ImportingPanelFrame set, so that must run first.
                    If cPanel(0).panelFrameStyle <> cTLEPanel.PanelFrameStyles.X Then
                        i_TPI.Level = .ConvertStrToShort(PanelElementData(1, r)) + 1
                    Else
                        i_TPI.Level = .ConvertStrToShort(PanelElementData(1, r))
                    End If
                End With
                i_TPI.PanelLocation = ConvertLocation_STR_PL(PanelElementData(2, r))
                ' Height comes only from the two trailing characters split off above.
                i_TPI.TileHeight = ConvertTileHeight_STR_TH(sz)
                i_TPI.Index = IntcurrentTile
                i_TPI.Imported = True
                i_TPI.Placed = True
                ' Options are loaded after the tile's fields are set. Row r is passed as the
                ' element row, and column 6 as the type ID that option rows must match in their
                ' column 1.
                ImportingTypeElementOptions(r, IntcurrentTile, PanelElementData(6, r))

                i_TPI = Nothing
            End If
           
        End If
    End Sub

    ''' <summary>
    ''' Sets the type of cTile(index) from a part-number prefix, plus a second property for some
    ''' families: finish style, power configuration, international power configuration, frame style,
    ''' glazing finish or pattern. A prefix matching no case leaves the tile unchanged. Cases that
    ''' set only Type leave the tile's other properties at their earlier values.
    ''' </summary>
    Public Sub SetupElementFromImport(ByVal pn As String, ByVal index As Integer)
        Dim i_TPI As TLEPAD
        i_TPI = cTile(index)
        With i_TPI
            Select Case pn
                Case "KES"
                    .Type = TLEPAD.TileTypes.Acoustic
                Case "KESC"
                    .Type = TLEPAD.TileTypes.Acoustic_Corridor
                Case "KESFS"
                    .Type = TLEPAD.TileTypes.Acoustic_FloorFlush
                Case "KESFC"
                    .Type = TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor


                Case "KEN"
                    .Type = TLEPAD.TileTypes.Fabric
                Case "KENC"
                    .Type = TLEPAD.TileTypes.Fabric_Corridor
                Case "KENFS"
                    .Type = TLEPAD.TileTypes.Fabric_FloorFlush
                Case "KENFC"
                    .Type = TLEPAD.TileTypes.Fabric_FloorFlush_Corridor


                Case "KEWD"
                    .Type = TLEPAD.TileTypes.Wood
                Case "KEWDC"
                    .Type = TLEPAD.TileTypes.Wood_Corridor


                ' Baseboard prefixes share one type and differ only in finish style F, M or W. The
                ' corridor set below mirrors them with the corridor type.
                Case "KEBFS"
                    .Type = TLEPAD.TileTypes.BaseBoard
                    .FinishStyle = TLEPAD.TileFinishStyles.F
                Case "KEBMS"
                    .Type = TLEPAD.TileTypes.BaseBoard
                    .FinishStyle = TLEPAD.TileFinishStyles.M
                Case "KEBWS"
                    .Type = TLEPAD.TileTypes.BaseBoard
                    .FinishStyle = TLEPAD.TileFinishStyles.W


                Case "KEBFC"
                    .Type = TLEPAD.TileTypes.BaseBoard_Corridor
                    .FinishStyle = TLEPAD.TileFinishStyles.F
                Case "KEBMC"
                    .Type = TLEPAD.TileTypes.BaseBoard_Corridor
                    .FinishStyle = TLEPAD.TileFinishStyles.M
                Case "KEBWC"
                    .Type = TLEPAD.TileTypes.BaseBoard_Corridor
                    .FinishStyle = TLEPAD.TileFinishStyles.W




                ' The digit after the family letters selects the power configuration: 1 Power, 2
                ' Power_Comm, 3 Comm, 4 CALA_2Outlet, 5 CALA_4Outlet. The same scheme repeats for
                ' fabric, wood and metal.
                Case "KEC1"
                    .Type = TLEPAD.TileTypes.Acoustic_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power
                Case "KEC2"
                    .Type = TLEPAD.TileTypes.Acoustic_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power_Comm
                Case "KEC3"
                    .Type = TLEPAD.TileTypes.Acoustic_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Comm
                Case "KEC4"
                    .Type = TLEPAD.TileTypes.Acoustic_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_2Outlet
                Case "KEC5"
                    .Type = TLEPAD.TileTypes.Acoustic_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_4Outlet


                Case "KEE1"
                    .Type = TLEPAD.TileTypes.Fabric_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power
                Case "KEE2"
                    .Type = TLEPAD.TileTypes.Fabric_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power_Comm
                Case "KEE3"
                    .Type = TLEPAD.TileTypes.Fabric_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Comm
                Case "KEE4"
                    .Type = TLEPAD.TileTypes.Fabric_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_2Outlet
                Case "KEE5"
                    .Type = TLEPAD.TileTypes.Fabric_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_4Outlet


                Case "KEED1"
                    .Type = TLEPAD.TileTypes.Wood_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power
                Case "KEED2"
                    .Type = TLEPAD.TileTypes.Wood_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power_Comm
                Case "KEED3"
                    .Type = TLEPAD.TileTypes.Wood_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Comm
                Case "KEED4"
                    .Type = TLEPAD.TileTypes.Wood_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_2Outlet
                Case "KEED5"
                    .Type = TLEPAD.TileTypes.Wood_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_4Outlet


                ' International tiles set InterationalPowerConfiguration, leaving
                ' PowerConfiguration as it was. VKEC1 and VKEC2 both map to PowerCutOut_4_NoComm.
                Case "VKEC1"
                    .Type = TLEPAD.TileTypes.International_PowerComm
                    .InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.PowerCutOut_4_NoComm
                Case "VKEC2"
                    .Type = TLEPAD.TileTypes.International_PowerComm
                    .InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.PowerCutOut_4_NoComm
                Case "VKEC3"
                    .Type = TLEPAD.TileTypes.International_PowerComm
                    .InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.Comm_1_CutOut
                Case "VKEC4"
                    .Type = TLEPAD.TileTypes.International_PowerComm
                    .InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.Power_2_CutOut
                Case "VKEC5"
                    .Type = TLEPAD.TileTypes.International_PowerComm
                    .InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.CALA_2Outlet
                Case "VKEC6"
                    .Type = TLEPAD.TileTypes.International_PowerComm
                    .InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.CALA_4Outlet


                Case "KEL"
                    .Type = TLEPAD.TileTypes.Accessory

                Case "KEW"
                    .Type = TLEPAD.TileTypes.Whiteboard

                    'Glazed
                Case "KETS5"
                    ' For glazed prefixes the letter after KET picks frame style S or W, and the
                    ' final 5 or 6 picks Clear or Frost.
                    .Type = TLEPAD.TileTypes.Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Clear
                Case "KETS6"
                    .Type = TLEPAD.TileTypes.Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Frost
                Case "KETW5"
                    .Type = TLEPAD.TileTypes.Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Clear
                Case "KETW6"
                    .Type = TLEPAD.TileTypes.Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Frost
                ' Corridor glazed prefixes set only type and glazing finish. TileFrameStyle keeps
                ' its earlier value.
                Case "KETCW5"
                    .Type = TLEPAD.TileTypes.Glazed_Corridor
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Clear
                Case "KETCW6"
                    .Type = TLEPAD.TileTypes.Glazed_Corridor
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Frost

                    'Double Glazed
                Case "KETDS5"
                    .Type = TLEPAD.TileTypes.Double_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Clear
                Case "KETDS6"
                    .Type = TLEPAD.TileTypes.Double_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Frost
                Case "KETDW5"
                    .Type = TLEPAD.TileTypes.Double_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Clear
                Case "KETDW6"
                    .Type = TLEPAD.TileTypes.Double_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Frost
                Case "KETDCW6"
                    .Type = TLEPAD.TileTypes.Double_Glazed_Corridor
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Frost
                Case "KETDCW5"
                    .Type = TLEPAD.TileTypes.Double_Glazed_Corridor
                    .GlazingFinish = TLEPAD.GlazingFinishStyles.Clear

                    '''Archetectural Glazed
                Case "KEGS304"
                    ' Architectural glazed prefixes end in a number that picks the pattern: 304
                    ' Louvered, 201 SquareSolo, 401 DotSolo.
                    .Type = TLEPAD.TileTypes.Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .Patterns = TLEPAD.TilePatterns.Louvered
                Case "KEGS201"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KEGS401"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .Patterns = TLEPAD.TilePatterns.DotSolo
                Case "KEGW304"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .Patterns = TLEPAD.TilePatterns.Louvered
                Case "KEGW201"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KEGW401"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.W
                    .Patterns = TLEPAD.TilePatterns.DotSolo

                Case "KEGCW304"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor
                    .Patterns = TLEPAD.TilePatterns.Louvered
                Case "KEGCW201"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KEGCW401"
                    .Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor
                    .Patterns = TLEPAD.TilePatterns.DotSolo

                    'Arch Double
                Case "KEGDS304"
                    .Type = TLEPAD.TileTypes.Double_Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .Patterns = TLEPAD.TilePatterns.Louvered
                Case "KEGDS201"
                    .Type = TLEPAD.TileTypes.Double_Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                ' Both spellings of this prefix give the same double architectural glazed tile
                ' with frame S and pattern DotSolo.
                Case "KEGDS401", "KEGSD401"
                    .Type = TLEPAD.TileTypes.Double_Architectural_Glazed
                    .TileFrameStyle = TLEPAD.TileFrameStyles.S
                    .Patterns = TLEPAD.TilePatterns.DotSolo

                Case "KEGDCW304"
                    .Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                    .Patterns = TLEPAD.TilePatterns.Louvered
                Case "KEGDCW201"
                    .Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KEGDCW401"
                    .Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                    .Patterns = TLEPAD.TilePatterns.DotSolo


                    'Architectural Solid Tile
                Case "KER305"
                    ' Solid architectural tiles use 305 for LouverSolo and add 402 for LargeDot.
                    ' The same numbers repeat across the corridor, floor-flush and floor-flush
                    ' corridor variants.
                    .Type = TLEPAD.TileTypes.Architectural
                    .Patterns = TLEPAD.TilePatterns.LouverSolo
                Case "KER201"
                    .Type = TLEPAD.TileTypes.Architectural
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KER401"
                    .Type = TLEPAD.TileTypes.Architectural
                    .Patterns = TLEPAD.TilePatterns.DotSolo
                Case "KER402"
                    .Type = TLEPAD.TileTypes.Architectural
                    .Patterns = TLEPAD.TilePatterns.LargeDot

                Case "KERC305"
                    .Type = TLEPAD.TileTypes.Architectural_Corridor
                    .Patterns = TLEPAD.TilePatterns.LouverSolo
                Case "KERC201"
                    .Type = TLEPAD.TileTypes.Architectural_Corridor
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KERC401"
                    .Type = TLEPAD.TileTypes.Architectural_Corridor
                    .Patterns = TLEPAD.TilePatterns.DotSolo
                Case "KERC402"
                    .Type = TLEPAD.TileTypes.Architectural_Corridor
                    .Patterns = TLEPAD.TilePatterns.LargeDot

                Case "KERFS305"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush
                    .Patterns = TLEPAD.TilePatterns.LouverSolo
                Case "KERFS201"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KERFS401"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush
                    .Patterns = TLEPAD.TilePatterns.DotSolo
                Case "KERFS402"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush
                    .Patterns = TLEPAD.TilePatterns.LargeDot

                Case "KERFC305"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                    .Patterns = TLEPAD.TilePatterns.LouverSolo
                Case "KERFC201"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                    .Patterns = TLEPAD.TilePatterns.SquareSolo
                Case "KERFC401"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                    .Patterns = TLEPAD.TilePatterns.DotSolo
                Case "KERFC402"
                    .Type = TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                    .Patterns = TLEPAD.TilePatterns.LargeDot

                Case "KEM"
                    ' Plain metal prefixes set only Type. The metal power prefixes below add the
                    ' power configuration.
                    .Type = TLEPAD.TileTypes.Metal
                Case "KEMC"
                    .Type = TLEPAD.TileTypes.Metal_Corridor
                Case "KEMFS"
                    .Type = TLEPAD.TileTypes.Metal_FloorFlush
                Case "KEMFC"
                    .Type = TLEPAD.TileTypes.Metal_FloorFlush_Corridor


                Case "KEMD1"
                    .Type = TLEPAD.TileTypes.Metal_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power
                Case "KEMD2"
                    .Type = TLEPAD.TileTypes.Metal_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Power_Comm
                Case "KEMD3"
                    .Type = TLEPAD.TileTypes.Metal_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.Comm
                Case "KEMD4"
                    .Type = TLEPAD.TileTypes.Metal_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_2Outlet
                Case "KEMD5"
                    .Type = TLEPAD.TileTypes.Metal_PowerComm
                    .PowerConfiguration = TLEPAD.PowerConfigurations.CALA_4Outlet


            End Select
        End With

        i_TPI = Nothing
    End Sub

End Module
