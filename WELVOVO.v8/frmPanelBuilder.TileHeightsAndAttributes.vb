' Computes a tile's vertical height and the tag, prompt, value and X, Y, Z position of each
' numbered attribute for the panel being built, reading the shared cTile and cPanel arrays.
' NewHeights picks a height string for one tile from its type, its level, and the type and height
' class of the first panel; where stacked panels matter it sums panel height strings instead.
' FindAttribute and TextPlacementLocation share the numbering 1 to 17, so a caller can ask for
' attribute n's text and then for its offset. Every result comes back as a string, through the
' function value or ByRef parameters, by implicit conversion from numbers.
#Region "Imports"

Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports SelreBex.v8

#End Region

Partial Public Class frmPanelBuilder
    Inherits Form

#Region "Variables"
    Private d As Integer
#End Region

#Region "Controls"
#End Region

#Region "Form Controls"

    ''' <summary>
    ''' Returns the height of tile i as a string; cPanel(0) decides most branches. Numeric results
    ''' go into the String variable by implicit conversion, so 36.0 becomes "36".
    ''' </summary>
    Private Function NewHeights(ByVal i As Short) As String
        ' Starts at "0", which is what comes back for any combination that no branch below
        ' assigns.
        Dim HeightStr As String = "0"
        Dim level As Short = cTile(i).Level
        Dim HghtAdj As Double
        Dim bbHAdj As Integer = 1

        ' Most computed heights start from an offset of 6 when the first panel has a type; with
        ' PT_None the offset is 0.
        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
            HghtAdj = 0
        Else
            HghtAdj = 6
        End If

        ' Baseboard tiles and every listed floor-flush tile get "1" whatever their level, and they
        ' skip the stacking adjustment at the end.
        Select Case cTile(i).Type
            Case TLEPAD.TileTypes.BaseBoard
                HeightStr = bbHAdj
            Case TLEPAD.TileTypes.BaseBoard_Corridor
                HeightStr = bbHAdj
            Case TLEPAD.TileTypes.Acoustic_FloorFlush, TLEPAD.TileTypes.Fabric_FloorFlush,
                 TLEPAD.TileTypes.Architectural_FloorFlush,
                 TLEPAD.TileTypes.Architectural_FloorFlush_Corridor, TLEPAD.TileTypes.Fabric_FloorFlush_Corridor,
                 TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor, TLEPAD.TileTypes.Metal_FloorFlush,
                 TLEPAD.TileTypes.Metal_FloorFlush_Corridor, TLEPAD.TileTypes.Wood_FloorFlush,
                 TLEPAD.TileTypes.Wood_FloorFlush_CW, TLEPAD.TileTypes.Wood_PowerComm_FloorFlush,
                 TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Laminate_FloorFlush,
                 TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush, TLEPAD.TileTypes.Laminate_FloorFlush_CW,
                 TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush,
                 TLEPAD.TileTypes.Metal_PowerComm_FloorFlush_CW
                HeightStr = bbHAdj
            Case Else
                ' For all other tiles the level chooses the rule. Within a level, the first
                ' panel's type and, where needed, its height class and the tile's height class
                ' pick either a fixed step above the offset or a sum of panel height strings minus
                ' 1.
                Select Case level
                    Case 1
                        ' Level 1 sits at the offset: "6" with a panel type, "0" for PT_None.
                        HeightStr = HghtAdj
                    Case 2
                        Select Case cPanel(0).Type
                            Case cTLEPanel.PanelTypes.Semi_Segmented
                                If cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Then
                                    HeightStr = CStr(HghtAdj)
                                Else
                                    ' Example: a Semi_Segmented panel with a level-2 tile other
                                    ' than TH_45 gives 6 + 30 = "36".
                                    HeightStr = HghtAdj + 30.0
                                End If
                            Case cTLEPanel.PanelTypes.Standard
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Or _
                                    cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                                    ' For the two shortest standard heights, the tile sits one
                                    ' below the first panel's converted height string; a string
                                    ' converting to 30 gives "29".
                                    HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                    If cTile(i).TileHeight = TLEPAD.TileHeights.TH_6 Then
                                        HeightStr = HghtAdj + 30.0
                                    ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Then
                                        HeightStr = HghtAdj
                                    End If
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                                    If cTile(i).TileHeight = TLEPAD.TileHeights.TH_15 Then
                                        HeightStr = HghtAdj + 30.0
                                    ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Then
                                        HeightStr = HghtAdj
                                    End If
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                                    If cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                                        ' A PH_66 standard panel puts a TH_60 tile at the offset
                                        ' and every other tile height 30 above it, "36".
                                        HeightStr = HghtAdj
                                    Else
                                        HeightStr = HghtAdj + 30.0
                                    End If
                                End If
                            Case cTLEPanel.PanelTypes.SegmentedRail
                                If cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                                    HeightStr = HghtAdj
                                Else
                                    ' Segmented-rail panels step by 24 rather than 30, so a
                                    ' level-2 tile that is not TH_30 lands at "30".
                                    HeightStr = HghtAdj + 24.0
                                End If
                            Case cTLEPanel.PanelTypes.Segmented
                                If cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Or _
                                   cTile(i).TileHeight = TLEPAD.TileHeights.TH_24 Then
                                    HeightStr = HghtAdj
                                Else
                                    ' Segmented panels step by 15, so a level-2 tile other than
                                    ' TH_30 or TH_24 lands at "21".
                                    HeightStr = HghtAdj + 15.0
                                End If
                            Case Else
                                ' Any other first-panel type, PT_None included, reaches this
                                ' branch. The height then comes from the second panel's height
                                ' string minus 1, not from cPanel(0).
                                HeightStr = cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                        End Select
                    Case 3
                        Select Case cPanel(0).Type
                            Case cTLEPanel.PanelTypes.Semi_Segmented
                                If cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                                    HeightStr = HghtAdj
                                ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                                    HeightStr = HghtAdj + 30.0
                                Else
                                    ' Example: a Semi_Segmented level-3 tile that is neither TH_60
                                    ' nor TH_30 gives 6 + 30 + 15 = "51".
                                    HeightStr = HghtAdj + 30.0 + 15.0
                                End If
                            Case cTLEPanel.PanelTypes.Standard
                                Select Case cPanel(0).pHeight

                                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36

                                        ' Two stacked standard panels: the sum of the first two
                                        ' height strings minus 1. Strings converting to 30 and 36
                                        ' give 65.
                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) +
                                                    cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1

                                    Case Else

                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1

                                End Select
                            Case cTLEPanel.PanelTypes.Segmented
                                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Or _
                                    cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                                    ' Short segmented panels place the level-3 tile one below the
                                    ' first panel's top, as for standard panels at level 2.
                                    HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1
                                ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Or _
                                    cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                                    ' For the two tallest segmented heights, a TH_45 tile sits at
                                    ' the offset, TH_30 sits 15 above it, and any other tile 30
                                    ' above it.
                                    If cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Then
                                        HeightStr = HghtAdj
                                    ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                                        HeightStr = HghtAdj + 15.0
                                    Else
                                        HeightStr = HghtAdj + 30.0
                                    End If
                                Else
                                    If cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Then
                                        HeightStr = HghtAdj
                                    ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_21 Then
                                        HeightStr = HghtAdj + 15.0
                                    Else
                                        HeightStr = HghtAdj + 30.0
                                    End If
                                End If
                            Case cTLEPanel.PanelTypes.SegmentedRail
                                If cTile(i).TileHeight = TLEPAD.TileHeights.TH_21 Or _
                                    cTile(i).TileHeight = TLEPAD.TileHeights.TH_12 Then
                                    ' On segmented rail the short TH_21 and TH_12 tiles take the
                                    ' 24 step, while TH_36 and TH_45 stay at the offset.
                                    HeightStr = HghtAdj + 24.0
                                ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Or _
                                    cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Then
                                    HeightStr = HghtAdj
                                Else
                                    HeightStr = HghtAdj + 30.0
                                End If
                            Case Else
                                ' Unlisted types such as PT_None add the second and third panel
                                ' height strings and subtract 1, ignoring cPanel(0) and the
                                ' offset.
                                HeightStr = cmm.ConvertStrToInt(cPanel(1).pHeightSTR) + _
                                cmm.ConvertStrToInt(cPanel(2).pHeightSTR) - 1
                        End Select
                    Case 4
                        Select Case cPanel(0).Type
                            Case cTLEPanel.PanelTypes.Semi_Segmented
                                ' A Semi_Segmented level-4 tile sits one below the first panel's
                                ' converted height.
                                HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1
                            Case cTLEPanel.PanelTypes.Standard
                                Select Case cPanel(0).pHeight

                                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36

                                        ' Three stacked short standard panels add all three height
                                        ' strings before subtracting 1; strings converting to 30,
                                        ' 30 and 36 give 95.
                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) +
                                                    cmm.ConvertStrToInt(cPanel(1).pHeightSTR) +
                                                    cmm.ConvertStrToInt(cPanel(2).pHeightSTR) - 1

                                    Case Else

                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) +
                                                    cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1

                                End Select
                            Case cTLEPanel.PanelTypes.SegmentedRail
                                Select Case cPanel(0).pHeight
                                    Case cTLEPanel.PanelHeights.PH_36
                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) +
                                                    cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1
                                    ' For a PH_66 segmented-rail panel the step depends on the
                                    ' tile height class; TH_15 yields 6 + 30 + 15 = "51".
                                    Case cTLEPanel.PanelHeights.PH_66
                                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                                            HeightStr = HghtAdj + 30.0
                                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_15 Then
                                            HeightStr = HghtAdj + 30.0 + 15.0
                                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                                            ' ToString gives the same text as the implicit
                                            ' conversion used elsewhere, "6" or "0".
                                            HeightStr = HghtAdj.ToString
                                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_36 Then
                                            HeightStr = HghtAdj + 24.0
                                        End If
                                End Select
                            Case cTLEPanel.PanelTypes.Segmented
                                Select Case cPanel(0).pHeight
                                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36
                                            HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) +
                                                        cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1
                                    Case cTLEPanel.PanelHeights.PH_66
                                        If cTile(i).TileHeight = TLEPAD.TileHeights.TH_60 Then
                                            HeightStr = HghtAdj.ToString
                                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_45 Then
                                            HeightStr = HghtAdj + 15.0
                                        ElseIf cTile(i).TileHeight = TLEPAD.TileHeights.TH_30 Then
                                            HeightStr = HghtAdj + 30.0
                                        Else
                                            ' Tile heights not listed take the largest step, 6 +
                                            ' 45 = "51".
                                            HeightStr = HghtAdj + 45.0
                                        End If
                                End Select
                        End Select
                    Case 5
                        ' Level 5 assigns a height only for Segmented, SegmentedRail and
                        ' Semi_Segmented first panels; other types keep "0".
                        If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Or _
                                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                                HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) + _
                                            cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                            Else
                                ' Segmented panels other than PH_42 and PH_51 put a level-5 tile
                                ' 60 above the offset, "66".
                                HeightStr = HghtAdj + 60.0
                            End If
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Or _
                                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) + _
                                            cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                                ' A PH_66 segmented-rail level-5 tile sits one below the first
                                ' panel's converted height.
                                HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) - 1
                            End If
                        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                            HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) + _
                            cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                        End If
                    Case 6
                        ' Level 6 always sums the first two panel height strings minus 1, whatever
                        ' the panel type.
                        HeightStr = cmm.ConvertStrToInt(cPanel(0).pHeightSTR) + _
                        cmm.ConvertStrToInt(cPanel(1).pHeightSTR) - 1
                End Select
                ' A stacked tile moves up by one when there is a panel type; CDbl parses the
                ' string built above, so "36" becomes "37". A level outside 1 to 6 leaves "0",
                ' which becomes "1" here. Both operands of And are evaluated.
                If cTile(i).StackOnLevel > 0 And cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Then
                    HeightStr = CDbl(HeightStr) + 1.0
                End If
        End Select

        NewHeights = HeightStr

    End Function

#End Region

#Region "Sub-Routines"


    ''' <summary>
    ''' Sets X, Y and Z for attribute iAttribute from the tile width and depth, with the same
    ''' numbering as FindAttribute. Most attributes stay at the origin; the install texts and the
    ''' four TLE markers are placed relative to the footprint. An unknown number leaves X, Y and Z
    ''' as the caller passed them.
    ''' </summary>
    Private Sub TextPlacementLocation(ByVal iAttribute As Short, ByVal iWidth As Double, ByVal _
                                      iDepth As Double, ByRef X As String, ByRef Y As String,
                                      ByRef Z As String)
        ' Install texts sit this far beyond the depth; PT_None uses 13 instead of 5, which moves
        ' them further out.
        Dim TextLoc As Integer = 5
        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
            TextLoc = 13
        End If
        Select Case iAttribute
            Case 1 'PN
                X = "0"
                Y = "0"
                Z = "0"
            Case 2 'PSQT
                X = "0"
                Y = "-1"
                Z = "0"
            Case 3 'ITEXT
                ' Example: width 30 and depth 2 give X = "16.5" and Y = "7", or "15" for PT_None.
                X = iWidth / 2 + 1.5
                Y = iDepth + TextLoc
                Z = "0"
            Case 4 'MFG
                X = "0"
                Y = "0"
                Z = "0"
            Case 5 'PSON
                X = "0"
                Y = "0"
                Z = "0"
            Case 6 'PSEC
                X = "0"
                Y = "0"
                Z = "0"
            Case 7 'TYPE
                X = "0"
                Y = "0"
                Z = "0"
            Case 8 'PST1
                X = "0"
                Y = "0"
                Z = "0"
            Case 9 'PST2
                X = "0"
                Y = "0"
                Z = "0"
            Case 10 'PST3
                X = "0"
                Y = "0"
                Z = "0"
            Case 11 'TLE1
                ' The four TLE markers sit half a depth from the footprint's ends: TLE1 at
                ' (depth/2, -depth/2), TLE2 at (depth/2, depth/2), TLE3 at (width + depth/2,
                ' depth/2) and TLE4 at (width + depth/2, -depth/2).
                X = iDepth / 2
                Y = -iDepth / 2
                Z = "0"
            Case 12 'TLE2
                ' When the first panel is hidden or has no type, TLE2 and TLE3 are instead centred
                ' along the width at Y = 14 and Y = -14.
                If cPanel(0).Visible = False Or cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                    X = iWidth / 2 + iDepth / 2
                    Y = "14"
                Else
                    X = iDepth / 2
                    Y = iDepth / 2
                End If
                Z = "0"
            Case 13 'TLE3
                If cPanel(0).Visible = False Or cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                    X = iWidth / 2 + iDepth / 2
                    Y = "-14"
                Else
                    X = iDepth / 2 + iWidth
                    Y = iDepth / 2
                End If
                Z = "0"
            Case 14 'TLE4
                X = iDepth / 2 + iWidth
                Y = -iDepth / 2
                Z = "0"
            Case 15 'PANELTYPE
                X = "0"
                Y = "0"
                Z = "0"
            Case 16  'ITEXT1
                X = iWidth / 2 + 1.5
                Y = iDepth + TextLoc
                Z = "0"
            Case 17  ' ITEXT2
                X = iWidth / 2 + 1.5
                ' Y is built by prefixing a minus sign to the sum, so depth 2 with offset 5 gives
                ' "-7", mirroring ITEXT1 across the X axis.
                Y = "-" & (iDepth + TextLoc)
                Z = "0"
        End Select

    End Sub

    ''' <summary>
    ''' Returns, through the ByRef parameters, the tag, prompt, value and sAttrAj code for attribute
    ''' iAttribute. iWid is the width placed in part numbers, paths and install text.
    ''' </summary>
    Public Sub FindAttribute(ByVal iAttribute As Short, ByRef sAttrTag As String, _
   ByRef sAttrPrompt As String, ByRef sAttrVal As String, ByRef sAttrAj As String, ByVal iWid As Double)

        ' The TLE tags and prompts stay empty when the first panel is PT_None, so attributes 11 to
        ' 14 then return a blank tag and prompt but still get a value.
        Dim TLE1Prompt = ""
        Dim TLE2Prompt = ""
        Dim TLE3Prompt = ""
        Dim TLE4Prompt = ""

        If cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Then
            TLE1Prompt = "TLE1"
            TLE2Prompt = "TLE2"
            TLE3Prompt = "TLE3"
            TLE4Prompt = "TLE4"
        End If

        ' Part number, PSON and TYPE read the panel at this index, while ITEXT2 and the TLE checks
        ' read cPanel(0) to cPanel(2) directly.
        Dim idx As Integer = mPanelInfo.BaseFormIndex()
        Select Case iAttribute
            Case 1 'PARTNUMB
                sAttrTag = "PARTNUMB"
                sAttrPrompt = "Part Number"
                If cPanel(idx).Flattened = True Then
                    ' A flattened panel's part number is the width, the trimmed cboTypes text and
                    ' ".SIF". A special panel keeps its stored number, and any other panel goes
                    ' through FindPartNumber_Full with the width.
                    sAttrVal = iWid.ToString & Trim(cboTypes.Text) & ".SIF"
                ElseIf cPanel(idx).Special.special Then
                    sAttrVal = cPanel(idx).PartNumber
                Else
                    sAttrVal = FindPartNumber_Full(cPanel(idx).PartNumber, iWid)
                End If
                sAttrAj = "BC"
            Case 2 'PSQT
                sAttrTag = "PSQT"
                sAttrPrompt = "Quantity"
                sAttrVal = "1"
                sAttrAj = "BC"
            Case 3 'ITEXT
                sAttrTag = "ITEXT"
                sAttrPrompt = "Install Text"
                ' Example: width 48 gives "48" followed by the trimmed panel type name.
                sAttrVal = iWid.ToString & Trim(strPanelTypeName)
                sAttrAj = "MC"
            Case 4 'MFG
                sAttrTag = "PSMC"
                sAttrPrompt = "MFG"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 5 'PSON
                sAttrTag = "PSON"
                sAttrPrompt = "PSON"
                Dim sPSON As String
                ' A flattened panel gets an empty PSON value.
                If cPanel(idx).Flattened = True Then
                    sAttrVal = ""
                Else
                    With cPanel(idx)
                        If .FrameON_Counter > 0 Then
                            Dim sOnStr As String = ""
                            Dim i As Integer
                            For i = 0 To .FrameON_Counter - 1
                                If sOnStr = "" Then
                                End If
                            Next i
                            sPSON = sOnStr
                        Else
                            ' Without frame counters the value is a fixed prefix followed by the
                            ' panel type name.
                            sPSON = "\ \ \" & strPanelTypeName
                        End If
                    End With
                    ' Question marks are removed from the PSON value before it is returned.
                    If InStr(sPSON, "?") > 0 Then
                        sPSON = Replace(sPSON, "?", "")
                    End If
                    sAttrVal = sPSON
                End If
                sAttrAj = "BC"
            Case 6 'PSEC
                sAttrTag = "PSEC"
                sAttrPrompt = "PSEC"
                sAttrVal = "TEK"
                sAttrAj = "BC"
            Case 7 'TYPE
                sAttrTag = "TYPE"
                sAttrPrompt = "TYPE Path"
                If cPanel(idx).Flattened = True Then
                    ' Example: width 48 gives the SIF directory, a backslash, "48", the panel type
                    ' name, and ".sif" for flattened panels or ".typ" otherwise.
                    sAttrVal = strTheSIFFiles_Dir & "\" & iWid & strPanelTypeName & ".sif"
                Else
                    sAttrVal = strTheSIFFiles_Dir & "\" & iWid & strPanelTypeName & ".typ"
                End If
                sAttrAj = "BC"
            Case 8 'PST1
                sAttrTag = "PST1"
                sAttrPrompt = "Tag 1"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 9 'PST2
                sAttrTag = "PST2"
                sAttrPrompt = "Tag 2"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 10 'PST3
                sAttrTag = "PST3"
                sAttrPrompt = "Tag 3"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 11 'TLE1
                sAttrTag = TLE1Prompt
                sAttrPrompt = TLE1Prompt
                ' All four TLE attributes take their value from FindAtrValue with the same width;
                ' only TextPlacementLocation gives them different positions.
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
            Case 12 'TLE2
                sAttrTag = TLE2Prompt
                sAttrPrompt = TLE2Prompt
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
            Case 13 'TLE3
                sAttrTag = TLE3Prompt
                sAttrPrompt = TLE3Prompt
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
            Case 14 'TLE4
                sAttrTag = TLE4Prompt
                sAttrPrompt = TLE4Prompt
                sAttrVal = FindAtrValue(iWid)
                sAttrAj = ""
            Case 15 'PANELTYPE
                sAttrTag = "PANELTYPE"
                sAttrPrompt = "PANELTYPE"
                sAttrVal = "PANELTYPE"
                sAttrAj = "BC"
            Case 16 'ITEXT1
                sAttrTag = "ITEXT1"
                sAttrPrompt = "Install Text"
                sAttrVal = strPanelTypeName
                sAttrAj = "MC"
            Case 17 'ITEXT2
                sAttrTag = "ITEXT2"
                sAttrPrompt = "Install Text"
                ' ITEXT2 lists the stacked panel heights joined by "+", then "/" and the width.
                ' Height strings "30" and "36" with width 48 give "30+36/48".
                If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                    ' With no first panel the list starts at cPanel(1), and cPanel(2) is added
                    ' only when it has a type.
                    If cPanel(2).Type <> cTLEPanel.PanelTypes.PT_None Then
                        sAttrVal = cPanel(1).pHeightSTR & "+" & cPanel(2).pHeightSTR & "/" & iWid
                    Else
                        sAttrVal = cPanel(1).pHeightSTR & "/" & iWid
                    End If
                Else
                    ' A StackOnCount of 2 lists three heights, any other positive count lists two,
                    ' and zero lists only the first panel's height.
                    If cPanel(0).StackOnCount > 0 Then
                        If cPanel(0).StackOnCount = 2 Then
                            sAttrVal = cPanel(0).pHeightSTR & "+" & cPanel(1).pHeightSTR & "+" & cPanel(2).pHeightSTR & "/" & iWid
                        Else
                            sAttrVal = cPanel(0).pHeightSTR & "+" & cPanel(1).pHeightSTR & "/" & iWid
                        End If
                    Else
                        sAttrVal = cPanel(0).pHeightSTR & "/" & iWid
                    End If
                End If
                sAttrAj = "MC"
            Case Else
                ' Unknown attribute numbers leave all four outputs unchanged.
                Exit Sub
        End Select

        Exit Sub

    End Sub


#End Region

End Class
