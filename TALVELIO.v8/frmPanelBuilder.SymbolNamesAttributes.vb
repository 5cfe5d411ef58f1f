Option Strict Off
Option Explicit On

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form
    ''****************************************************************************************
    ''*  Program:        CREATE PANEL SIF FILE AND OUTLINE FOR A3G                           *
    ''****************************************************************************************
#Region "--------------Tile Attributes--------------------"

#End Region ''End Region: Tile Attributes---------------------



    ''' <summary>
    ''' Rebuilds per-level occupancy for both sides from the twelve tile slots. Slots 0 to 6 of the
    ''' four level arrays must exist. Slot 0 collects tiles whose Level is outside 1 to 6.
    ''' </summary>
    Private Sub FindInsideOutsideTiles()
        '   findes the existence of inside or outside tiles on each of the levels in the panel
        '   this helps with making sure that we are not overlapping a tile drawing on top of another
        '   make sure that all tiles are capable of fitting on the alloted level on the panel
        Dim g As Short
        ' this clears the boolean attributes before trying to populate them with new to remove the old traces before performing current calculations
        For g = 0 To 6
            ' Only the boolean arrays are reset here. intTileInside and intTileOutside keep
            ' indexes from earlier runs, so read an index only where the matching boolFound flag
            ' is True.
            boolFoundInside(g) = False
            boolFoundOutside(g) = False
            TileOn_OutsideLevel(g) = False
            TileOn_InsideLevel(g) = False
        Next g

        ' looks for each tile that is placed in the frame
        For g = 0 To 11
            If mDeclare.cTile(g).Placed Then
                If mDeclare.cTile(g).PanelLocation = TDIPAD.PanelLocations.PanelInside Then                 '---If it's an Inside Tile
                    Select Case mDeclare.cTile(g).Level
                        Case 1
                            ' When two placed tiles share a side and a level, the later slot
                            ' overwrites the index, so the highest-numbered tile wins.
                            intTileInside(1) = g
                            boolFoundInside(1) = True
                            TileOn_InsideLevel(1) = True
                        Case 2
                            intTileInside(2) = g
                            boolFoundInside(2) = True
                            TileOn_InsideLevel(2) = True
                            ' A tall tile keeps its own Level but also covers the levels below it.
                            ' Those levels are flagged so nothing else is drawn over them.
                            ' TileOn_* marks coverage, while boolFound* marks the level where a
                            ' tile is anchored.
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_28 Or mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_27 Then
                                TileOn_InsideLevel(1) = True
                            End If
                        Case 3
                            intTileInside(3) = g
                            boolFoundInside(3) = True
                            TileOn_InsideLevel(3) = True
                        Case 4
                            intTileInside(4) = g
                            boolFoundInside(4) = True
                            TileOn_InsideLevel(4) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_13 Then TileOn_InsideLevel(3) = True
                            ' A TH_41 tile anchored at level 4 reaches down through levels 3, 2
                            ' and 1.
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_41 Then
                                TileOn_InsideLevel(3) = True
                                TileOn_InsideLevel(2) = True
                                TileOn_InsideLevel(1) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_35 Then
                                TileOn_InsideLevel(3) = True
                                TileOn_InsideLevel(2) = True
                            End If
                        Case 5
                            intTileInside(5) = g
                            boolFoundInside(5) = True
                            TileOn_InsideLevel(5) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_15 Then
                                TileOn_InsideLevel(4) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_22 Then
                                TileOn_InsideLevel(3) = True
                                TileOn_InsideLevel(4) = True
                            End If
                        Case 6
                            intTileInside(6) = g
                            boolFoundInside(6) = True
                            TileOn_InsideLevel(6) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_24 Then
                                TileOn_InsideLevel(5) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_30 Then
                                TileOn_InsideLevel(5) = True
                                TileOn_InsideLevel(4) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_37 Then
                                TileOn_InsideLevel(5) = True
                                TileOn_InsideLevel(4) = True
                                TileOn_InsideLevel(3) = True
                            End If
                        Case Else
                            intTileInside(0) = g
                            boolFoundInside(0) = True
                            TileOn_InsideLevel(0) = True
                    End Select
                ElseIf mDeclare.cTile(g).PanelLocation = TDIPAD.PanelLocations.PanelOutside Then            '---If it's an Outside Tile
                    ' Keep this branch in step with the inside branch above. The two sides are
                    ' tracked separately, so an inside tile never marks an outside level.
                    Select Case mDeclare.cTile(g).Level
                        Case 1
                            intTileOutside(1) = g
                            boolFoundOutside(1) = True
                            TileOn_OutsideLevel(1) = True
                        Case 2
                            intTileOutside(2) = g
                            boolFoundOutside(2) = True
                            TileOn_OutsideLevel(2) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_28 Or mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_27 Then
                                TileOn_OutsideLevel(1) = True
                            End If
                        Case 3
                            intTileOutside(3) = g
                            boolFoundOutside(3) = True
                            TileOn_OutsideLevel(3) = True
                        Case 4
                            intTileOutside(4) = g
                            boolFoundOutside(4) = True
                            TileOn_OutsideLevel(4) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_13 Then TileOn_OutsideLevel(3) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_41 Then
                                TileOn_OutsideLevel(3) = True
                                TileOn_OutsideLevel(2) = True
                                TileOn_OutsideLevel(1) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_35 Then
                                TileOn_OutsideLevel(3) = True
                                TileOn_OutsideLevel(2) = True
                            End If
                        Case 5
                            intTileOutside(5) = g
                            boolFoundOutside(5) = True
                            TileOn_OutsideLevel(5) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_15 Then
                                TileOn_OutsideLevel(4) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_22 Then
                                TileOn_OutsideLevel(3) = True
                                TileOn_OutsideLevel(4) = True
                            End If
                        Case 6
                            intTileOutside(6) = g
                            boolFoundOutside(6) = True
                            TileOn_OutsideLevel(6) = True
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_24 Then
                                TileOn_OutsideLevel(5) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_30 Then
                                TileOn_OutsideLevel(5) = True
                                TileOn_OutsideLevel(4) = True
                            End If
                            If mDeclare.cTile(g).TileHeight = TDIPAD.TileHeights.TH_37 Then
                                TileOn_OutsideLevel(5) = True
                                TileOn_OutsideLevel(4) = True
                                TileOn_OutsideLevel(3) = True
                            End If
                        Case Else
                            intTileOutside(0) = g
                            boolFoundOutside(0) = True
                            TileOn_OutsideLevel(0) = True
                    End Select
                End If
            End If
        Next g
    End Sub

    ''' <summary>
    ''' The result ranges from 0 to 3: up to two visible outside panels plus the top trim.
    ''' Outsidepanel must hold at least two created panels.
    ''' </summary>
    Private Function Component2D() As Short

        '   Purpose:        Calculates the number of 2D elements in the Panel

        '   Input Parameters: ( name - type - purpose)
        '---NIL

        '   Output Parameters: ( name - type - purpose)
        '---NIL

        Dim mComponet2D As Short '---Counter for Number of 2D Elements
        Dim k As Integer


        For k = 0 To 1                                    '---For the 2 Outside Panels
            If Outsidepanel(k).Visible Then mComponet2D = mComponet2D + 1 '---Add in all the visible Panels
        Next k

        If mDeclare.cPanel(0).TopTrim Then mComponet2D = mComponet2D + 1 '---Add in the Top Trim (If it's there)

        Component2D = mComponet2D           '---Then Return the total findings as the Number of 2D Components

    End Function
    Private Function Component3D() As Short

        '   Purpose:        Calculates the number of 3D elements in the Panel

        '   Input Parameters: ( name - type - purpose)
        '---NIL

        '   Output Parameters: ( name - type - purpose)
        '---NIL

        Dim g, MK_Count As Short


        ' Two stack-on panels, a top trim and three placed tiles of counted types give 1 + 2 + 1 +
        ' 3 = 7.
        MK_Count = 1                                          '---Initialize the Master Count of Components to 1 (Outer Panel = 1)
        With mDeclare.cPanel(0)
            If .StackOnCount > 0 Then
                MK_Count = MK_Count + .StackOnCount '---Add in an extra component for each Stack-on Panel
            End If
            If .TopTrim Then MK_Count = MK_Count + 1 '---Add in the Top Trim (If it's there)
        End With

        For g = 0 To 11
            With mDeclare.cTile(g)
                If .Placed Then
                    ' Tiles of type NoGlass, SingleGlazed_BK or DoubleGlazed_BK are placed but add
                    ' no 3D component.
                    If .Type <> TDIPAD.TileTypes.None_PT And .Type <> TDIPAD.TileTypes.SingleGlazed_BK And .Type <> TDIPAD.TileTypes.DoubleGlazed_BK Then
                        MK_Count = MK_Count + 1                         '---If the Tile is actually Placed then Add 1 to the Master Count of Components
                    End If
                End If
            End With
        Next g

        Component3D = MK_Count            '---Then Return the total findings as the Number of 3D Components

    End Function

    ''' <summary>
    ''' File number 1 must already be open for output. Each call appends one section headed
    ''' [Comp_iSym_MyComp], so iSym 2 and iComp 5 give [Comp_2_5]. Values are written exactly as
    ''' passed, with no quoting.
    ''' </summary>
    Private Sub WriteSymbol(ByVal iComp As Integer, ByVal iSym As Integer, ByVal SymType As String, ByVal SymName As String, ByVal LC As String, ByVal IP As String, ByVal RT As String)
        '   Purpose:        Write the Sysmbol Information to the SIF

        PrintLine(1, "")
        PrintLine(1, "[Comp_" & iSym & "_" & iComp & "]")
        PrintLine(1, "CT=" & SymType)
        PrintLine(1, "LC=" & LC)
        PrintLine(1, "SN=" & SymName) '---This SymName will just be the Country's Part Number (NOT the internal part number. They are now the same thing)
        PrintLine(1, "IP=" & IP)
        PrintLine(1, "RT=" & RT)
        PrintLine(1, "EX=0")

    End Sub

    Private Function Symbol2DName(ByVal I As Integer, ByVal w As String, Optional ByVal isTopTrim As Boolean = False) As String
        '   Purpose:        Return the Symbols that are required to create a Blank Panel

        Dim strName As String

        If isTopTrim Then
            strName = FindPartNumber_Full(mDeclare.cPanel(I).TopTrimPartNumber, w)
        Else
            strName = FindPartNumber_Full(mDeclare.cPanel(I).PartNumber, w)
        End If

        Symbol2DName = strName
    End Function 'Symbol2DName

    ''' <summary>
    ''' The overload is chosen by the type of the second argument, so pass a PanelTypes value here,
    ''' a Boolean for the ported tile form and a TopTrims value for the trim form. Width 48 gives
    ''' -TT48F_ for pass-through and wall types, -TT48FY for tower types, and an empty string for
    ''' any other type.
    ''' </summary>
    Private Function Symbol2DName(ByVal PWidth As Integer, ByVal PT As cTDIPanel.PanelTypes) As String
        '   Purpose:        Return the Symbols that are required to create a Blank Panel

        '   Modification history:
        '10/31/06       Finalize Top Trim Part Number for CX-T-T
        Dim strName As String

        With mDeclare.cPanel(0)
            Select Case PT
                Case cTDIPanel.PanelTypes.Pass_through_Panel, cTDIPanel.PanelTypes.Pass_through_PanelWall, cTDIPanel.PanelTypes.Convertible_Panel_Wall
                    strName = "-TT" & PWidth & "F_"
                Case cTDIPanel.PanelTypes.Pass_through_PanelTower, cTDIPanel.PanelTypes.Convertible_Panel_Tower
                    strName = "-TT" & PWidth & "FY"
                Case Else
                    strName = ""
            End Select
        End With
        Symbol2DName = strName
    End Function 'Symbol2DName

    Private Function Symbol2DName(ByVal PWidth As Integer, ByVal PortedTile_Inside As Boolean) As String
        '   Purpose:        Return the Symbols that are required to create a Blank Panel

        Dim strName As String

        ' Width 48 gives -TD48PI for an inside ported tile and -TD48PO otherwise.
        If PortedTile_Inside Then
            strName = "-TD" & PWidth & "PI"
        Else
            strName = "-TD" & PWidth & "PO"
        End If
        Symbol2DName = strName

    End Function 'Symbol2DName

    Private Function Symbol2DName(ByVal PWidth As Integer, ByVal TR As cTDIPanel.TopTrims) As String
        Dim strName As String

        ' Width 48 gives -TS48TS for UNTT and -TS48TY for UYTT. Any other trim yields an empty
        ' string.
        If TR = cTDIPanel.TopTrims.UNTT Then
            strName = "-TS" & PWidth & "TS"
        ElseIf TR = cTDIPanel.TopTrims.UYTT Then
            strName = "-TS" & PWidth & "TY"
        Else
            strName = ""
        End If
        Symbol2DName = strName
    End Function    '---Symbol2DName

    Private Function Symbol3DName(ByVal I As Integer, ByVal w As String, Optional ByVal isFrame As Boolean = False, Optional ByVal isTopTrim As Boolean = False) As String
        '   Purpose:        Return the Symbols that are required to create a Blank Panel

        '   Modification history:
        '11/13/06       3D Part Numbers cannot match 2D Part Numbers because of FCX to AutoCAD conversion scheme
        Dim strName As String

        If isFrame Then

            strName = FindPartNumber_Full(mDeclare.cPanel(I).PartNumber, w) & "_3"

        ElseIf isTopTrim Then

            strName = FindPartNumber_TopTrim(mDeclare.cPanel(0).TopTrim, w) & "_3"

        Else

            strName = FindPartNumber_Full(mDeclare.cTile(I).PartNumber, w) & "_3"

        End If

        Symbol3DName = strName
    End Function 'Symbol3DName

    ''Element Development related to PanelInfo
    Private Function AddOnIPZ(ByVal addOn1 As Boolean, ByVal addOn2 As Boolean, ByVal addOn3 As Boolean, ByVal addOn4 As Boolean) As String
        Dim strOUT_Val As String '--Holds the OUT result
        Dim baseHeight As String   '--temp Holder for the Total Height

        '---Initialize the variables-------------------------------------------------------
        baseHeight = mDeclare.cPanel(0).pHeightSTR
        '---The Add On Function-------------------------------------------------------------
        strOUT_Val = cmm.ConvertStrToInt(baseHeight)
        ' Returns panel 0's height after cmm.ConvertStrToInt, turned back into text. cmm must be
        ' assigned before any call.
        AddOnIPZ = strOUT_Val

    End Function
    ''' <summary>
    ''' X is half the width plus 1.39, using floating division, so width 48 gives 25.39 and width 49
    ''' gives 25.89. CStr follows the current culture, and the x,y,z text relies on a period as the
    ''' decimal separator.
    ''' </summary>
    Private Function TileInsertionPoint_3D(ByVal iWidth As Integer, ByVal Y As String, ByVal tHeight As String) As String

        Dim strTilC As String

        strTilC = CStr(iWidth / 2 + 1.39) & "," & Y & "," & tHeight
        TileInsertionPoint_3D = strTilC 'return the necessary Insetion Point for the current tile

    End Function
    ''' <summary>
    ''' Text sits at the tile's mid-height. An insert point of 29 and HeightSTR "15" give 29 - 0.25
    ''' + 7.5 = 36.25. HeightSTR must hold a number or CDbl throws.
    ''' </summary>
    Private Function ELEText_Z_Point(ByVal i As Short) As Double
        Dim EL_TextPoint As Double

        EL_TextPoint = (Element_Z_InsertPoint_ELE(i) + CDbl(mDeclare.cTile(i).HeightSTR) / 2)

        ELEText_Z_Point = EL_TextPoint 'return the necessary Instion Point for the current Text
    End Function       '=====End Of Function ELEText_Z_Point=====================================
    Private Function Element_Z_InsertPoint_ELE(ByVal i As Short) As Double
        Dim z_Text As Double

        ' The text base is lowered a quarter unit below the tile's insert point.
        z_Text = CDbl(Element_Z_InsertPoint(i)) - 0.25

        Element_Z_InsertPoint_ELE = z_Text 'return the necessary Instion Point for the current Text
    End Function       '=====End Of Function Element_Z_InsertPoint_ELE=====================================
    ''' <summary>
    ''' Returns a whole number as text. Tiles that reach below their level start lower, so the
    ''' result depends on both Level and Height. A Level outside 0 to 6 leaves the result at 0.
    ''' </summary>
    Private Function Element_Z_InsertPoint(ByVal i As Short) As String
        Dim z_HeightA As Integer

        Select Case mDeclare.cTile(i).Level

            Case 0                  '------This could be the error code traced from FindElementIndex() = short for no level found
                z_HeightA = 0


            Case 1                  '------(In FT) Panel Height is 0.0 - 2.75 --or-- 0.0 - 3.0   -----IF (Panel Height - 1.0) - 0.25
                z_HeightA = 1

            Case 2                  '------(In FT) Panel Height is 2.75(3.0) - 4.50(4.75)      -----IF (Panel Height - 0.25) - 2.58
                If mDeclare.cTile(i).Height = 84 Or mDeclare.cTile(i).Height = 81 Then
                    z_HeightA = 1
                Else
                    z_HeightA = 7
                End If
            Case 3                  '------(In FT) Panel Height is 4.5(4.75) - 6.5(6.7)    ------IF (Panel Height - 0.25) - 4.08
                If mDeclare.cTile(i).Height = 105 Then
                    z_HeightA = 1
                Else
                    z_HeightA = 29
                End If
            Case 4                  '------(In FT) Panel Height is 6.5(6.7) - 8.7(8.5)         ------IF (Panel Height - 0.75) - 5.875 (Hgt - 10 in.) || IF (Panel Height - 0.5) - 6.25 (11 in.)
                If mDeclare.cTile(i).Height = 39 Then
                    z_HeightA = 29
                ElseIf mDeclare.cTile(i).Height = 105 Then
                    z_HeightA = 7
                ElseIf mDeclare.cTile(i).Height = 123 Then
                    ' A Height 123 tile on level 4 starts at 1, the same base as level 1.
                    z_HeightA = 1
                Else
                    z_HeightA = 36
                End If
            Case 5                  '------(In FT) Panel Height is 8.7(8.5) - 10.7(10.5)       ------IF (Panel Height - 0.5) - 8.08
                If mDeclare.cTile(i).Height = 66 Then
                    z_HeightA = 29
                ElseIf mDeclare.cTile(i).Height = 45 Then
                    z_HeightA = 36
                Else
                    z_HeightA = 42
                End If
            Case 6                  '------(In FT) Panel Height is 10.7(10.5)--11.7(11.8)     ------IF (Panel Height - 0.5) - 10.33 (Hgt - 5 in.) || IF (Panel Height - 0.5) - 10.083 (Hgt - 6 in.)
                If mDeclare.cTile(i).Height = 111 Then
                    z_HeightA = 29
                ElseIf mDeclare.cTile(i).Height = 90 Then
                    z_HeightA = 36
                ElseIf mDeclare.cTile(i).Height = 72 Then
                    z_HeightA = 42
                Else
                    z_HeightA = 51
                End If

        End Select

        Element_Z_InsertPoint = z_HeightA

    End Function       '=====End Of Function Element_Z_InsertPoint=====================================

    ''=================================================================================================
    ''============= Text Creation Related ==============================================================
    ''=================================================================================================
    Private Sub TextPlacementLocation(ByVal iAttribute As Short, ByVal iWidth As Double, ByVal iDepth As Double, ByRef X As String, ByRef Y As String, ByRef Z As String)
        '   Purpose:        Returns the Placement Location for Each Panel Attribute in the SIF

        '   Input Parameters: ( name - type - purpose)
        '   iAttribute      - Integer       - The Attibute Value to Create
        '   iWidth          - Double        - The Width value of the current placement component
        '   iDepth          - Double        - The Depth value of the current placement component

        '   Output Parameters: ( name - type - purpose)
        '   X               - String        - Horizontal Placement Line in the Drawing
        '   Y               - String        - Vertical Placement Line in the Drawing
        '   Z               - String        - Elevation Placement Line in the Drawing

        Dim tempP As Integer = 5      '---Temporary Buffers for Value Holding

        ' X, Y and Z are strings, so each number is turned into text on assignment. An attribute
        ' number not listed leaves them as the caller passed them.
        Select Case iAttribute          '------The Attribute Needed

            Case 1, 4, 5, 6, 7, 8, 9, 10, 15
                X = 0 : Y = 0 : Z = 0
                '------------------------------------------------------
            Case 2                '------Bottom point            (Baseform Only)
                X = 0 : Y = -1 : Z = 0
                '------------------------------------------------------
            Case 3                '------Center funciton point  (Baseform Only)
                ' Width 48 and depth 24 give X 24 and Y 29.
                X = iWidth / 2 : Y = iDepth + 5 : Z = 0
                '------------------------------------------------------
            Case 16                '------Top                     (Baseform Only)
                ' tempP holds the same 5 that Case 3 adds. Width 48 and depth 24 give X 25.5 and Y
                ' 29.
                X = iWidth / 2 + 1.5 : Y = iDepth + tempP : Z = 0
                '------------------------------------------------------
            Case 17            '------This should only occur in a width or cable management accessory         (Baseform Only)
                ' Y is made negative by prefixing a minus sign to the text, so depth 24 gives -29.
                X = iWidth / 2 + 1.5 : Y = "-" & (iDepth + tempP) : Z = 0
                '------------------------------------------------------
            Case 11        '------This should only occur in a depth or cable management accessory     (Baseform Only)
                ' Cases 11 to 14 put the four tags at the corners of a box offset by half the
                ' depth. Width 48 and depth 24 give (12,-12), (12,12), (60,12) and (60,-12).
                X = iDepth / 2 : Y = -iDepth / 2 : Z = 0
                '------------------------------------------------------
            Case 12        '------This should only occur in a depth or cable management accessory     (Baseform Only)
                X = iDepth / 2 : Y = iDepth / 2 : Z = 0
                '------------------------------------------------------
            Case 13        '------This should only occur in a depth or cable management accessory     (Baseform Only)
                X = iDepth / 2 + iWidth : Y = iDepth / 2 : Z = 0
                '------------------------------------------------------
            Case 14        '------This should only occur in a depth or cable management accessory     (Baseform Only)
                X = iDepth / 2 + iWidth : Y = -iDepth / 2 : Z = 0
                '------------------------------------------------------
        End Select

    End Sub

    ''' <summary>
    ''' An attribute number not listed leaves all four outputs untouched.
    ''' </summary>
    Public Sub FindAttribute(ByVal iAttribute As Short, ByRef sAttrTag As String, ByRef sAttrPrompt As String, ByRef sAttrVal As String, ByRef sAttrAj As String, ByVal iWid As Double)
        '   Purpose:        Returns the Attribute Information for Each Panel Attribute in the SIF

        '   Input Parameters: ( name - type - purpose)
        '   iAttribute      - Integer       - The Attibute Value to Create
        '   iWid            - Double        - The Width of the Panel

        '   Output Parameters: ( name - type - purpose)
        '   sAttrTag        - String        - The Tag to the Attribute
        '   sAttrPrompt     - String        - The Prompt to be shown when populating the Attribute
        '   sAttrVal        - String        - The Attribute Value to Display
        '   sAttrAj         - String        - The Attribute Alignment

        Dim strName As String
        Dim strType1 As String
        Dim strType2 As String
        Dim strType3 As String
        Dim strType4 As String
        Dim I As Integer

        strName = ""
        strType1 = ""
        strType2 = ""
        strType3 = ""
        strType4 = ""

        ' Tags for attributes 11 to 14 stay empty when panel 0 has no type.
        If mDeclare.cPanel(0).Type <> cTDIPanel.PanelTypes.PT_None Then
            strType1 = "TDI1"
            strType2 = "TDI2"
            strType3 = "TDI3"
            strType4 = "TDI4"
        End If

        ' Most attributes read the panel at BaseFormIndex, but the type test above and attribute
        ' 17 always use panel 0.
        I = BaseFormIndex()

        Select Case iAttribute          '------The Attribute Needed

            Case 1                '------Part Number
                sAttrTag = "PARTNUMB"
                sAttrPrompt = "Part Number"
                If mDeclare.cPanel(I).Flattened Then
                    sAttrVal = iWid.ToString & Trim(cboTypes.Text) & ".SIF" '---As Difined in WriteSIFFile()
                Else
                    ' A special panel keeps its stored part number as is. Other panels are looked
                    ' up for this width.
                    If mDeclare.cPanel(I).Special.special Then strName = mDeclare.cPanel(I).PartNumber Else strName = FindPartNumber_Full(mDeclare.cPanel(I).PartNumber, iWid)      '---Pulls matching part number from input array
                    sAttrVal = strName
                End If
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 2                '------Quantity               (Baseform Only)
                sAttrTag = "PSQT"
                sAttrPrompt = "Quantity"
                sAttrVal = "1"
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 3               '------Width Text             (Baseform Only)
                sAttrTag = "ITEXT"
                sAttrPrompt = "Install Text"
                sAttrVal = iWid.ToString & Trim(mDeclare.strPanelTypeName)
                sAttrAj = "MC"
                '------------------------------------------------------
            Case 4                '------Manufacturer
                sAttrTag = "PSMC"
                sAttrPrompt = "MFG"
                sAttrVal = ""
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 5                '------Nomenclature           (Baseform Only)

                '------------Logic--------------------------------------
                sAttrTag = "PSON"
                sAttrPrompt = "PSON"
                If mDeclare.cPanel(I).Flattened Then
                    sAttrVal = ""                               'PSON to be an attribute that will be calculated at a later time
                Else
                    Dim FinalId As String

                    With mDeclare.cPanel(I)
                        If .FrameON_Counter > 0 Then
                            Dim StackIDnum As String = ""

                            FinalId = StackIDnum
                        Else
                            FinalId = "\ \ \" & mDeclare.strPanelTypeName
                        End If
                    End With

                    If InStr(FinalId, "?") > 0 Then FinalId = Replace(FinalId, "?", "")

                    sAttrVal = FinalId
                End If
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 6                '------Security               (Baseform Only)
                sAttrTag = "PSEC"
                sAttrPrompt = "PSEC"
                sAttrVal = "TEK"
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 7                  '------TypeFileName2D         (Baseform Only)
                sAttrTag = "TYPE"
                sAttrPrompt = "TYPE Path"

                If mDeclare.cPanel(I).Flattened Then
                    ' Flattened panels point at a .sif file and the rest at a .typ file. Both are
                    ' named by width plus panel type name inside the SIF directory.
                    sAttrVal = mDeclare.strTheSIFFiles_Dir & "\" & iWid & mDeclare.strPanelTypeName & ".sif" '---As Difined in WriteSIFFile()
                Else
                    sAttrVal = mDeclare.strTheSIFFiles_Dir & "\" & iWid & mDeclare.strPanelTypeName & ".typ" '---As Difined in WriteSIFFile()
                End If

                sAttrAj = "BC"
                '------------------------------------------------------
            Case 8                          '------Filled Attribute,   (Baseform Only)
                sAttrTag = "PST1"
                sAttrPrompt = "Tag 1"
                sAttrVal = ""
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 9                          '------Filled Attribute     (Baseform Only)
                sAttrTag = "PST2"
                sAttrPrompt = "Tag 2"
                sAttrVal = ""
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 10                        '------ Filled Attribute    (Baseform Only)
                sAttrTag = "PST3"
                sAttrPrompt = "Tag 3"
                sAttrVal = ""
                sAttrAj = "BC"
                '------------------------------------------------------
            Case 11          '------Tile Attribute             (Baseform Only)
                ' Attributes 11 to 14 share one value from FindAtrValue and differ only in tag.
                sAttrTag = strType1
                sAttrPrompt = strType1
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
                '------------------------------------------------------
            Case 12          '------Tile Attribute             (Baseform Only)
                sAttrTag = strType2
                sAttrPrompt = strType2
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
                '------------------------------------------------------
            Case 13          '------Tile Attribute             (Baseform Only)
                sAttrTag = strType3
                sAttrPrompt = strType3
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
                '------------------------------------------------------
            Case 14          '------Tile Attribute             (Baseform Only)
                sAttrTag = strType4
                sAttrPrompt = strType4
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
                '------------------------------------------------------
            Case 15         '------Convertible Panel         (Baseform Only)

                sAttrTag = "PANELTYPE"
                sAttrPrompt = "PANELTYPE"
                sAttrVal = "PANELTYPE"
                sAttrAj = "BC"

            Case 16                '---Panel Type   (Baseform Only)

                sAttrTag = "ITEXT1"
                sAttrPrompt = "Install Text"
                sAttrVal = mDeclare.strPanelTypeName
                sAttrAj = "MC"

            Case 17                '---Width Description Information

                sAttrTag = "ITEXT2"
                sAttrPrompt = "Install Text"

                ' Heights are joined with + and the width follows a slash, so heights 65 and 14
                ' with width 48 give 65+14/48. A count of 2 reads panels 1 and 2. Any other
                ' positive count reads panel 1 only.
                If mDeclare.cPanel(0).StackOnCount > 0 Then
                    If mDeclare.cPanel(0).StackOnCount = 2 Then
                        sAttrVal = (mDeclare.cPanel(0).pHeightSTR & "+" & mDeclare.cPanel(1).pHeightSTR & "+" & mDeclare.cPanel(2).pHeightSTR & "/" & iWid)
                    Else
                        sAttrVal = (mDeclare.cPanel(0).pHeightSTR & "+" & mDeclare.cPanel(1).pHeightSTR & "/" & iWid)
                    End If
                Else
                    sAttrVal = (mDeclare.cPanel(0).pHeightSTR & "/" & iWid)
                End If

                sAttrAj = "MC"

        End Select

    End Sub 'FindAttribute
    ''' <summary>
    ''' Builds TDI-width-total height-top trim-(empty)-base height-0. Width 48, total 65 and base
    ''' 25F give TDI-48-65-, then the top trim text, then --25F-0. The double hyphen comes from
    ''' tfinal always being empty.
    ''' </summary>
    Public Function FindAtrValue(ByVal Widthh As Double) As String

        Dim pHght As String
        Dim pwidth As String
        Dim tHght As String
        Dim tfinal As String

        pHght = "0"
        tHght = lblTotalHeight.Text
        pwidth = lblBaseHeight.Text     '---"25F" for a TDI2 or TDI3 type unit  || "31F" for a TDI4     
        tfinal = ""
        Dim strNum As String
        strNum = CStr(Widthh)
        FindAtrValue = "TDI-" & strNum & "-" & tHght & "-" & mDeclare.cPanel(0).TopTrim.ToString & "-" & tfinal & "-" & pwidth & "-" & pHght
    End Function

End Class
