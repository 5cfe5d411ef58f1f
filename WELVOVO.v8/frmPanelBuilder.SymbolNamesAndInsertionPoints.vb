' Works out which tile levels are occupied on each face of a panel, counts the 2D and 3D
' components the panel produces, and builds the symbol names and insertion-point strings those
' components need. FindInsideOutsideTiles fills the per-level arrays from the 15 tile slots in
' cTile. Component2D and Component3D read cPanel, cTile and Outsidepanel to give counts.
' WriteSymbol then prints one section per component to file number 1, which the caller must
' already have open. AddOnIPZ keeps a running height between calls, so its callers must go in
' stack order.
Option Strict Off
Option Explicit On

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form
    'flag to indicate if there is a tile on Inside/Outside Level

    ' find Inside and Outside tiles - 7/27/05
    Private Sub FindInsideOutsideTiles()
        ' Only the found and occupied flags for levels 0 to 6 are cleared; intTileInside and
        ' intTileOutside keep old values, so read an index only where the matching boolFound flag
        ' is True.
        Dim i As Short

        For i = 0 To 6
            boolFoundInside(i) = False
            boolFoundOutside(i) = False
            TileOn_OutsideLevel(i) = False
            TileOn_InsideLevel(i) = False
        Next

        ' is there a tile? if so, find it
        For i = 0 To 14
            ' All 15 slots are scanned. If two placed tiles share a face and level, the later slot
            ' overwrites the earlier index, so the highest-numbered tile wins.
            If cTile(i).Placed = True Then
                If cTile(i).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                    ' Levels 1 to 6 each get a branch. Any other Level value, including 0, falls
                    ' to the Else and is recorded as level 0.
                    If cTile(i).Level = 1 Then
                        intTileInside(1) = i
                        boolFoundInside(1) = True
                        TileOn_InsideLevel(1) = True
                        ' Some heights on a level-1 tile also cover level 0. TH_35, TH_20 and
                        ' TH_29 mark level 0 as occupied, but boolFoundInside(0) and
                        ' intTileInside(0) are left alone.
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_35 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_20 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_29 Then
                            TileOn_InsideLevel(0) = True
                        End If
                    ElseIf cTile(i).Level = 2 Then
                        intTileInside(2) = i
                        boolFoundInside(2) = True
                        TileOn_InsideLevel(2) = True
                        ' check the tiles extended beyond this height
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_41 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_35 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_29 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_50 Then
                            TileOn_InsideLevel(0) = True
                            TileOn_InsideLevel(1) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_24 Then
                            TileOn_InsideLevel(1) = True
                        End If
                    ElseIf cTile(i).Level = 3 Then
                        intTileInside(3) = i
                        boolFoundInside(3) = True
                        TileOn_InsideLevel(3) = True
                        ' check the tiles extended beyond this height
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_41 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_50 Then
                            TileOn_InsideLevel(0) = True
                            TileOn_InsideLevel(1) = True
                            TileOn_InsideLevel(2) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_21 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_12 Then
                            TileOn_InsideLevel(2) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                            TileOn_InsideLevel(1) = True
                            TileOn_InsideLevel(2) = True
                        End If
                    ElseIf cTile(i).Level = 4 Then
                        intTileInside(4) = i
                        boolFoundInside(4) = True
                        TileOn_InsideLevel(4) = True
                        ' check the tiles extended beyond this height
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                            TileOn_InsideLevel(3) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Then
                            TileOn_InsideLevel(3) = True
                            TileOn_InsideLevel(2) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                            TileOn_InsideLevel(3) = True
                            TileOn_InsideLevel(2) = True
                            TileOn_InsideLevel(1) = True
                        End If
                    ElseIf cTile(i).Level = 5 Then
                        ' Tiles on levels 5 and 6 never mark lower levels, whatever their height.
                        intTileInside(5) = i
                        boolFoundInside(5) = True
                        TileOn_InsideLevel(5) = True
                    ElseIf cTile(i).Level = 6 Then
                        intTileInside(6) = i
                        boolFoundInside(6) = True
                        TileOn_InsideLevel(6) = True
                    Else
                        intTileInside(0) = i
                        boolFoundInside(0) = True
                        TileOn_InsideLevel(0) = True
                    End If
                ElseIf cTile(i).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                    ' The outside branch uses the same level and height rules as the inside
                    ' branch, writing to the Outside arrays. A tile whose PanelLocation is neither
                    ' inside nor outside is skipped.
                    If cTile(i).Level = 1 Then
                        intTileOutside(1) = i
                        boolFoundOutside(1) = True
                        TileOn_OutsideLevel(1) = True
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_35 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_20 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_29 Then
                            TileOn_OutsideLevel(0) = True
                        End If
                    ElseIf cTile(i).Level = 2 Then
                        intTileOutside(2) = i
                        boolFoundOutside(2) = True
                        TileOn_OutsideLevel(2) = True
                        ' check the tiles extended beyond this height
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_50 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_41 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_35 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_29 Then
                            TileOn_OutsideLevel(0) = True
                            TileOn_OutsideLevel(1) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_24 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                            TileOn_OutsideLevel(1) = True
                        End If
                    ElseIf cTile(i).Level = 3 Then
                        intTileOutside(3) = i
                        boolFoundOutside(3) = True
                        TileOn_OutsideLevel(3) = True
                        ' check the tiles extended beyond this height
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_41 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_50 Then
                            TileOn_OutsideLevel(0) = True
                            TileOn_OutsideLevel(1) = True
                            TileOn_OutsideLevel(2) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_21 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_12 Then
                            TileOn_OutsideLevel(2) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Or cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                            TileOn_OutsideLevel(1) = True
                            TileOn_OutsideLevel(2) = True
                        End If
                    ElseIf cTile(i).Level = 4 Then
                        intTileOutside(4) = i
                        boolFoundOutside(4) = True
                        TileOn_OutsideLevel(4) = True
                        ' check the tiles extended beyond this height
                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                            TileOn_OutsideLevel(3) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Then
                            TileOn_OutsideLevel(3) = True
                            TileOn_OutsideLevel(2) = True
                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                            TileOn_OutsideLevel(3) = True
                            TileOn_OutsideLevel(2) = True
                            TileOn_OutsideLevel(1) = True
                        End If
                    ElseIf cTile(i).Level = 5 Then
                        intTileOutside(5) = i
                        boolFoundOutside(5) = True
                        TileOn_OutsideLevel(5) = True
                    ElseIf cTile(i).Level = 6 Then
                        intTileOutside(6) = i
                        boolFoundOutside(6) = True
                        TileOn_OutsideLevel(6) = True
                    Else
                        intTileOutside(0) = i
                        boolFoundOutside(0) = True
                        TileOn_OutsideLevel(0) = True
                    End If
                End If
            End If
        Next i
    End Sub

#Region "Component 2D Symbols"
    Private Function Component2D() As Short
        Dim i As Integer
        Dim iTakeCount As Short

        ' iTakeCount starts at 0, so the result is the number of visible Outsidepanel entries 0 to
        ' 3, plus one if panel 0 has top trim. The range is 0 to 5.
        For i = 0 To 3
            If Outsidepanel(i).Visible() = True Then
                iTakeCount = iTakeCount + 1
            End If
        Next i
        If cPanel(0).TopTrim <> cTLEPanel.PanelTopTrim.N Then
            iTakeCount = iTakeCount + 1
        End If
        Component2D = iTakeCount
    End Function

    Private Function Component3D() As Short
        Dim i As Short
        Dim j As Short

        '1 if glazing
        If cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Then
            ' j starts at 0. One is added for a panel type other than PT_None, then one per
            ' stack-on, one for top trim and one per placed tile that is not NA or one of the
            ' glazed-back types. For example, a Standard panel with 2 stack-ons, top trim and 3
            ' placed fabric tiles gives 1+2+1+3 = 7.
            j = 1
        End If

        With cPanel(0)
            'Stackons
            If .StackOnCount > 0 Then
                j = j + .StackOnCount
            End If
            'toptrim
            If cPanel(0).TopTrim <> cTLEPanel.PanelTopTrim.N Then
                j = j + 1
            End If
        End With

        'Components (Applies, storage, dsk, whiteboards, bbs, tacklines, etc.. tiles)
        For i = 0 To 14
            With cTile(i)
                If .Placed = True Then
                    ' Placed tiles of the glazed-back and glazed-corridor-back types are left out
                    ' of the count here. Every other placed tile type adds one.
                    If .Type <> TLEPAD.TileTypes.NA And .Type <> TLEPAD.TileTypes.Glazed_Back _
                      And .Type <> TLEPAD.TileTypes.Glazed_Corridor_Back And .Type <> TLEPAD.TileTypes.Double_Glazed_Back _
                      And .Type <> TLEPAD.TileTypes.Double_Glaze_Corridor_Back And .Type <> TLEPAD.TileTypes.Architectural_Glazed_Back _
                      And .Type <> TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back And .Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Back _
                      And .Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back Then
                        j = j + 1  ' non-glazed tiles
                    End If
                End If
            End With
        Next i

        Component3D = j
    End Function
#End Region

#Region "Write to INF"

    ''' <summary>
    ''' Writes an INI-style section named from iSym and MyComp, so iSym=2 and MyComp=5 give
    ''' [Comp_2_5]. The leading blank line separates it from the previous section. File number 1
    ''' must be open for output before the call.
    ''' </summary>
    Private Sub WriteSymbol(ByVal MyComp As Integer, ByVal iSym As Integer, ByVal SymType As String, ByVal SymName As String, ByVal LC As String, ByVal IP As String, ByVal RT As String, Optional ByVal elevation As Boolean = False)
        ' Both branches print the same eight lines, with EX fixed at 0, so the elevation argument
        ' does not change what is written.
        If Not elevation Then
            PrintLine(1, "")
            PrintLine(1, "[Comp_" & iSym & "_" & MyComp & "]")
            PrintLine(1, "CT=" & SymType)
            PrintLine(1, "LC=" & LC)
            PrintLine(1, "SN=" & SymName)
            PrintLine(1, "IP=" & IP)
            PrintLine(1, "RT=" & RT)
            PrintLine(1, "EX=0")
        Else
            PrintLine(1, "")
            PrintLine(1, "[Comp_" & iSym & "_" & MyComp & "]")
            PrintLine(1, "CT=" & SymType)
            PrintLine(1, "LC=" & LC)
            PrintLine(1, "SN=" & SymName)
            PrintLine(1, "IP=" & IP)
            PrintLine(1, "RT=" & RT)
            PrintLine(1, "EX=0")
        End If
    End Sub

#End Region

#Region "Symbol Names"

    ''' <summary>
    ''' Joins height and width straight after a dash with no separator. For example, h "380" and w
    ''' "385" give "-380385", so any fixed-width padding must be done by the caller.
    ''' </summary>
    Private Function HHWW(ByVal h As String, ByVal w As String) As String
        'EX: Module_380_385_ST-ES ("_380" is HEIGHT) and ("_385" is WIDTH) HHWW
        Return "-" & h & w
    End Function

    Private Function Symbol2DName(ByVal PWidth As Double, ByVal PT As cTLEPanel.PanelTypes) As String
        ' 7/1/04
        Dim PWidthSTR As String = PWidth
        ' For example, a width of 48 gives "-TE48F_" for the standard and segmented types and
        ' "-TE48FA" for the symmetric types. For a door it gives "-TE48DR" or "-TE48DL" depending
        ' on panel 0's swing. Any other type returns an empty string.
        Select Case PT
            Case cTLEPanel.PanelTypes.Standard, cTLEPanel.PanelTypes.Semi_Segmented, cTLEPanel.PanelTypes.Segmented   'SEGMENTED
                Symbol2DName = "-TE" & PWidthSTR & "F_"
            Case cTLEPanel.PanelTypes.Non_Symmetric, cTLEPanel.PanelTypes.Symmetric  'FA
                Symbol2DName = "-TE" & PWidthSTR & "FA"
            Case cTLEPanel.PanelTypes.Door  'DR / DL
                If cPanel(0).DoorSwingRight = True Then
                    Symbol2DName = "-TE" & PWidthSTR & "DR"
                Else
                    Symbol2DName = "-TE" & PWidthSTR & "DL"
                End If
            Case cTLEPanel.PanelTypes.SegmentedRail 'Segmented_Rail F_
                Symbol2DName = "-TE" & PWidthSTR & "F_"
            Case Else
                Symbol2DName = ""
        End Select
    End Function

    ''' <summary>
    ''' This overload is picked when an Integer width and a Boolean are passed. For example, 36 with
    ''' True gives "-TE36PI" and with False gives "-TE36PO".
    ''' </summary>
    Private Function Symbol2DName(ByVal PWidth As Integer, ByVal PortedTile_Inside As Boolean) As String
        If PortedTile_Inside = True Then
            ' Inside ported tile - PI
            Symbol2DName = "-TE" & PWidth & "PI"
        Else
            ' Outside ported tile - PO
            Symbol2DName = "-TE" & PWidth & "PO"
        End If
    End Function

    Private Function Symbol3DName(ByVal I As Integer, ByVal w As String, Optional ByVal isFrame As Boolean = False, Optional ByVal isTopTrim As Boolean = False) As String
        If isFrame = True Then
            Symbol3DName = mPanelBuilder.FindPartNumber_Full(cPanel(I).PartNumber, w) & "_3"
        Else
            If isTopTrim = True Then
                Symbol3DName = mPanelInfo.FindPartNumber_TopTrim(cPanel(0).TopTrim, w) & "_3"
            Else
                Select Case cTile(I).Type
                    'Laminate and Metal Tiles with M&E have the PowerLocatation added to the end of the Partnumber symbol
                    Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.International_PowerComm, TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW, TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_CW, TLEPAD.TileTypes.Metal_PowerComm_CW
                        '.PowerLocation is either added to the end of the tile's partnumber or starts the name of the tile's symbol
                        Symbol3DName = mPanelBuilder.FindPartNumber_Full(cTile(I).PartNumber, w) & cTile(I).PowerLocation.ToString & "_3"
                    ' For the listed power/comm tile types, the name of the tile's PowerLocation
                    ' value is placed between the full part number and "_3". All other tile types
                    ' get just "_3".
                    Case Else
                        Symbol3DName = mPanelBuilder.FindPartNumber_Full(cTile(I).PartNumber, w) & "_3"
                End Select
            End If
        End If
    End Function

    Private Function AddOnIPZ(ByVal addOn1 As Boolean, ByVal addOn2 As Boolean, ByVal addOn3 As Boolean, ByVal addOn4 As Boolean) As String
        ' The Static total keeps its value between calls on this form. The addOn1 call resets it
        ' to panel 0's height, or to 0 if panel 0 is hidden. The addOn2, addOn3 and addOn4 calls
        ' add the heights of panels 1, 2 and 3, so calls must go in that order.
        Static addOnHeight As Integer
        ' Only the first True flag is acted on. If every flag is False, the previous total is
        ' returned unchanged. For example, with heights 30, 12 and 12, the calls for addOn1,
        ' addOn2 and addOn3 return "30", "42" and "54".
        If addOn1 = True Then
            If cPanel(0).Visible Then
                addOnHeight = cmm.ConvertStrToInt(cPanel(0).pHeightSTR)
            Else
                addOnHeight = 0
            End If
        ElseIf addOn2 = True Then
            addOnHeight = addOnHeight + cmm.ConvertStrToInt(cPanel(1).pHeightSTR)
        ElseIf addOn3 = True Then
            addOnHeight = addOnHeight + cmm.ConvertStrToInt(cPanel(2).pHeightSTR)
        ElseIf addOn4 = True Then
            addOnHeight = addOnHeight + cmm.ConvertStrToInt(cPanel(3).pHeightSTR)
        End If
        Return CStr(addOnHeight)
    End Function

#End Region

#Region "Insertion Points"
    Private Function TileInsertionPoint_3D(ByVal iWidth As Double, ByVal iDepth As Double, ByVal tHeight As String) As String
        ' x is half the width plus 1.5, y is half the depth, and tHeight is passed through as
        ' given. For example, width 30, depth 3 and "12" give "16.5,1.5,12". CStr uses the current
        ' culture's decimal separator.
        Dim xNum As Double = iWidth / 2 + 1.5    '1.5 in to hold the panel before placement
        Dim yNum As Double = iDepth / 2
        Return CStr(xNum) & "," & CStr(yNum) & "," & tHeight
    End Function

    Private Function Element_Y_InsertPoint_ELE(ByVal i As Short) As Double
        ' Adds a 0.75 offset to the stored height for slot i. CDbl throws if NewHeights(i) is not
        ' numeric text.
        Return CDbl(NewHeights(i)) + 0.75
    End Function
    Private Function ELEText_Y_Point(ByVal i As Short) As Double
        ' Adds half the tile's height to the element's base point to get its vertical middle. For
        ' example, NewHeights(i) "10" and HeightSTR "12" give 10.75 + 6 = 16.75. The index i must
        ' refer to the same slot in both NewHeights and cTile.
        Return Element_Y_InsertPoint_ELE(i) + CDbl(cTile(i).HeightSTR) / 2
    End Function

#End Region

End Class
