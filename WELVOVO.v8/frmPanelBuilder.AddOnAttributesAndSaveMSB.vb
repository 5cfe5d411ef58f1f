' Writes the MSB symbol file for the panel being designed and builds the attribute text that goes
' with it. Save_MSB opens file number 1 and writes a [Global] section. It then writes a 2D and a
' 3D [Sym_n] section for each allowed width (or for the one special width), and finally one
' elevation section through WriteSymbol_ELE. Save_MSB and WriteSymbol_ELE both print to file
' number 1, so WriteSymbol_ELE must only run while Save_MSB has that file open. Every method reads
' the shared panel array cPanel, where cPanel(0) carries StackOnCount and TopTrim for the
' assembly, and the tile array cTile.
Imports System.ComponentModel
Imports System.Math
Imports JalmeVo.v8.TP
Imports JalmeVo.v8.TN
Imports SelreBex.v8.cComm
Imports System.IO
Imports DragButtonLib.v8
Imports PBPrint.v8
Imports PBPrint.v8.cPBPrint

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the four ByRef outputs for attribute number 1 to 13: tag, prompt, value and
    ''' justification ("BC" or "MC"). Any other number leaves all four as the caller passed them, so
    ''' the caller should only loop over 1 to 13.
    ''' </summary>
    Sub FindAttribute_AddoOnly(iAttribute As Int16, ByRef sAttrTag As String, ByRef sAttrPrompt As String, ByRef sAttrVal As String, ByRef sAttrAj As String, ByVal iWid As Double)

        ' Part number, PSON and TYPE depend on the panel chosen by BaseFormIndex; ITEXT2 reads
        ' cPanel(0) to cPanel(2) directly.
        Dim iPnl As Integer = BaseFormIndex()

        Select Case iAttribute

            Case 1
                sAttrTag = "PARTNUMB"
                sAttrPrompt = "Part Number"
                ' A flattened panel gets the width, then the trimmed combo text, then ".SIF", e.g.
                ' 48 and "ABC" give "48ABC.SIF".
                If cPanel(iPnl).Flattened Then
                    sAttrVal = iWid.ToString & Trim(cboTypes.Text) & ".SIF"
                Else
                    ' A special panel keeps its stored part number unchanged; otherwise
                    ' FindPartNumber_Full derives it from the stored number and the width.
                    If cPanel(iPnl).Special.special Then
                        sAttrVal = cPanel(iPnl).PartNumber
                    Else
                        sAttrVal = FindPartNumber_Full(cPanel(iPnl).PartNumber, iWid)
                    End If
                End If
                sAttrAj = "BC"
            Case 2
                sAttrTag = "PSQT"
                sAttrPrompt = "Quantity"
                sAttrVal = "1"
                sAttrAj = "BC"
            Case 3
                sAttrTag = "ITEXT"
                sAttrPrompt = "Install Text"
                sAttrVal = iWid.ToString & Trim(strPanelTypeName)
                sAttrAj = "MC"
            Case 4
                sAttrTag = "PSMC"
                sAttrPrompt = "MFG"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 5
                sAttrTag = "PSON"
                sAttrPrompt = "PSON"
                ' Flattened panels get an empty PSON.
                If cPanel(iPnl).Flattened Then
                    sAttrVal = ""
                Else
                    Dim s As String
                    Dim sFrames As String = ""
                    With cPanel(iPnl)
                        ' With a frame counter above zero the value comes from sFrames, which is
                        ' still empty here.
                        If .FrameON_Counter > 0 Then
                            s = sFrames
                        Else
                            s = "\ \ \" & strPanelTypeName
                        End If
                    End With
                    ' Any "?" characters are removed from the PSON text before it is returned.
                    If InStr(s, "?") > 0 Then
                        s = Replace(s, "?", "")
                    End If
                    sAttrVal = s
                End If
                sAttrAj = "BC"
            Case 6
                sAttrTag = "PSEC"
                sAttrPrompt = "PSEC"
                sAttrVal = "TEK"
                sAttrAj = "BC"
            Case 7
                sAttrTag = "TYPE"
                sAttrPrompt = "TYPE Path"
                ' Both branches build directory\width+type name; only the extension differs,
                ' ".sif" when flattened and ".typ" otherwise.
                If cPanel(iPnl).Flattened Then
                    sAttrVal = strTheSIFFiles_Dir & "\" & iWid & strPanelTypeName & ".sif"
                Else
                    sAttrVal = strTheSIFFiles_Dir & "\" & iWid & strPanelTypeName & ".typ"
                End If
                sAttrAj = "BC"
            Case 8
                sAttrTag = "PST1"
                sAttrPrompt = "Tag 1"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 9
                sAttrTag = "PST2"
                sAttrPrompt = "Tag 2"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 10
                sAttrTag = "PST3"
                sAttrPrompt = "Tag 3"
                sAttrVal = ""
                sAttrAj = "BC"
            Case 11
                sAttrTag = "PANELTYPE"
                sAttrPrompt = "PANELTYPE"
                sAttrVal = "PANELTYPE"
                sAttrAj = "BC"
            Case 12
                sAttrTag = "ITEXT1"
                sAttrPrompt = "Install Text"
                sAttrVal = strPanelTypeName
                sAttrAj = "MC"
            Case 13
                sAttrTag = "ITEXT2"
                sAttrPrompt = "Install Text"
                ' ITEXT2 is a heights-over-width summary. With no base panel it starts at
                ' cPanel(1), e.g. heights "36" and "12" at width 48 give "36+12/48".
                If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                    If cPanel(2).Type <> cTLEPanel.PanelTypes.PT_None Then
                        sAttrVal = cPanel(1).pHeightSTR & "+" & cPanel(2).pHeightSTR & "/" & iWid
                    Else
                        sAttrVal = cPanel(1).pHeightSTR & "/" & iWid
                    End If
                Else
                    ' A StackOnCount of exactly 2 lists three heights; any other positive count
                    ' lists two, and zero lists only the base height.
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
        End Select

    End Sub

    ''' <summary>
    ''' Builds a dash-separated key from the width text and the base panel state: width, total
    ''' height, the literal "N", top trim, base height, stack count and three stacked heights. For
    ''' example, WW "48" with one stacked panel ends in "-1-&lt;PH1&gt;-0-0".
    ''' </summary>
    Public Function FindAtrValue(ByVal WW As String) As String

        ' CNT is compared as text, so only counts of exactly 1, 2 or 3 fill stacked heights; any
        ' other count leaves all three at "0".
        Dim CNT As String = cPanel(0).StackOnCount.ToString
        Dim TT As String = cPanel(0).TopTrim.ToString
        Dim PH As String = cPanel(0).pHeightTotalSTR
        Dim PHstr As String = cPanel(0).pHeightSTR

        Dim PH1 As String = "0"
        Dim PH2 As String = "0"
        Dim PH3 As String = "0"

        ' Each stacked height is converted from the panel's numeric height and type, so it can
        ' differ from that panel's pHeightSTR.
        If CNT = "1" Then
            PH1 = ConvertPanelHeight_PH_STR(cPanel(1).pHeight, cPanel(1).Type)
        ElseIf CNT = "2" Then
            PH1 = ConvertPanelHeight_PH_STR(cPanel(1).pHeight, cPanel(1).Type)
            PH2 = ConvertPanelHeight_PH_STR(cPanel(2).pHeight, cPanel(2).Type)
        ElseIf CNT = "3" Then
            PH1 = ConvertPanelHeight_PH_STR(cPanel(1).pHeight, cPanel(1).Type)
            PH2 = ConvertPanelHeight_PH_STR(cPanel(2).pHeight, cPanel(2).Type)
            PH3 = ConvertPanelHeight_PH_STR(cPanel(3).pHeight, cPanel(3).Type)
        End If

        ' Unused stacked slots keep "0", so the key always has nine fields whatever the stack
        ' count.
        Return (WW & "-" & PH & "-" & "N" & "-" & TT & "-" & PHstr & "-" & CNT & "-" & PH1 & "-" & PH2 & "-" & PH3)

    End Function

    ''' <summary>
    ''' Writes the complete MSB file to FilePath. Any exception is shown in a message box and the
    ''' file handle is closed, so the caller gets no error back.
    ''' </summary>
    Private Sub Save_MSB(ByVal FilePath As String)

        Dim DEPTH As Double
        Dim WidthPointer As Double

        Dim i As Integer
        Dim NumberOfAttirutes As Int16
        Dim NumOfComp As Int16


        Dim Symbol2DFolder As String = CatalogCode & "_PanelBuilder_2D" & "-999"
        Dim Symbol3DFolder As String = CatalogCode & "_PanelBuilder_3D" & "-999"

        Dim IP0 As String = "0,0,0"
        Dim RT0 As String = "0"
        Dim RT180 As String = "180"

        Dim C As Integer
        Dim c1 As Integer
        Dim k As Integer
        Dim W As Integer
        Dim ComponentType As String

        Dim NumOfSym As Integer
        Dim iSym As Integer

        Try
            Status_Text_Icon(StatusBar, "Saving MSB File.......", My.Resources.Button_Green, 0)
            ' Called before the file is written because the 3D loop below reads boolFoundInside,
            ' boolFoundOutside, intTileInside and intTileOutside.
            FindInsideOutsideTiles()

            ' Closes file number 1 first so FileOpen cannot fail because that number is still in
            ' use; Output mode replaces any existing file.
            FileClose(1)
            FileOpen(1, FilePath, OpenMode.Output)

            k = 0
            ' A special panel yields one width. Otherwise each width from 24 to 60 in steps of 6
            ' (seven candidates) that passes WidthOK counts once.
            If MakeSpecial() Then
                k = 1
            Else
                For i = 24 To 60 Step 6
                    If WidthOK(i) Then
                        k = k + 1
                    End If
                Next i
            End If

            ' Each width gets two sections, a 2D one and a 3D one. For example, three valid widths
            ' give NumOfSym = 6.
            k = k * 2

            NumOfSym = k

            ' WidthPointer starts at the special width or at the first valid width; the 3D branch
            ' later moves it forward.
            If MakeSpecial() Then
                WidthPointer = cmm.ConvertStrToDbl(makeSpecialWidth())
            Else
                For i = 24 To 60 Step 6
                    If WidthOK(i) Then
                        WidthPointer = i
                        Exit For
                    End If
                Next i
            End If

            DEPTH = 3.0

            PrintLine(1, "[Global]")
            ' One more than NumOfSym, because the elevation section written after the loop is
            ' numbered NumOfSym + 1.
            PrintLine(1, "NumSym=" & NumOfSym + 1)
            PrintLine(1, "IF=" & CatalogCode)
            PrintLine(1, "TY=" & Trim(strPanelTypeName))
            PrintLine(1, "MF=TEK")
            PrintLine(1, "SS= ")
            PrintLine(1, "SL=-TESMT.SYL")

            ' Odd section numbers are 2D and even ones are 3D, so each width's 2D and 3D sections
            ' sit next to each other. The odd list reaches 15, which covers the largest count of
            ' 14.
            For iSym = 1 To NumOfSym
                c1 = iSym
                If iSym = 1 Or iSym = 3 Or iSym = 5 Or iSym = 7 Or iSym = 9 Or iSym = 11 Or iSym = 13 Or iSym = 15 Then
                    ComponentType = "2D"
                    NumOfComp = Component2D()
                    ' 2D sections declare 13 attributes when the base panel is hidden or has no
                    ' type, and 17 otherwise; 3D sections declare none.
                    If cPanel(0).Visible = False Or cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                        NumberOfAttirutes = 13
                    Else
                        NumberOfAttirutes = 17
                    End If
                Else
                    ComponentType = "3D"
                    NumOfComp = Component3D()
                    NumberOfAttirutes = 0
                End If

                ' A section is written only when the current width is valid or the panel is
                ' special; otherwise that section number is skipped without moving WidthPointer.
                If WidthOK(WidthPointer) Or MakeSpecial() Then
                    PrintLine(1, "")
                    PrintLine(1, "[Sym_" & c1 & "]")
                    PrintLine(1, "NumComp=" & NumOfComp)
                    PrintLine(1, "NumAttr=" & NumberOfAttirutes)
                    PrintLine(1, "ST=" & ComponentType.Substring(0))
                    PrintLine(1, "PW=" & WidthPointer)
                    PrintLine(1, "PD=" & DEPTH)
                    PrintLine(1, "W1=-12,-24")
                    ' The second window corner is the width plus 6 and the depth plus 23, e.g.
                    ' width 36 gives "W2=42,26".
                    PrintLine(1, "W2=" & WidthPointer + 6 & "," & DEPTH + 23)

                    If ComponentType = "2D" Then
                        ' The block name is the width plus the panel type name, and 3D blocks add
                        ' "-3", e.g. "36XYZ" and "36XYZ-3".
                        PrintLine(1, "BL=" & WidthPointer.ToString & Trim(strPanelTypeName))
                    Else
                        PrintLine(1, "BL=" & WidthPointer.ToString & Trim(strPanelTypeName) & "-3")
                    End If
                    PrintLine(1, "IP=" & IP0)
                    If ComponentType = "2D" Then
                        ' 2D components are numbered from C: the base panel as 1 when it has a
                        ' type, then each visible stacked panel, then the top trim. Hidden stacked
                        ' panels take no number.
                        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                            C = 0
                        Else
                            C = 1
                            WriteSymbol(C, c1, ComponentType & ConvertPanelType_STR_PT(cPanel(0).Type).ToString, Symbol2DName(WidthPointer, cPanel(0).Type), Symbol2DFolder, IP0, RT0, False)
                        End If
                        ' Only stacked panels 1 to StackOnCount are read; higher entries in cPanel
                        ' are ignored.
                        If cPanel(0).StackOnCount > 0 Then
                            For i = 1 To cPanel(0).StackOnCount
                                If cPanel(i).Visible Then
                                    C += 1
                                    WriteSymbol(C, c1, ComponentType & ConvertPanelType_STR_PT(cPanel(i).Type).ToString, Symbol2DName(WidthPointer, cPanel(i).Type), Symbol2DFolder, IP0, RT0, False)
                                End If
                            Next i
                        End If

                        If cPanel(0).TopTrim Then
                            C += 1
                            WriteSymbol(C, c1, ComponentType & "Top Trim", "-TE" & WidthPointer & "TS", Symbol2DFolder, IP0, RT0, False)
                        End If
                    Else
                        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                            W = 0
                        Else
                            W = 1
                            WriteSymbol(W, c1, ComponentType & ConvertPanelType_STR_PT(cPanel(0).Type).ToString, Symbol3DName(0, WidthPointer.ToString, True, False), Symbol3DFolder, IP0, RT0, False)
                        End If

                        ' Unlike the 2D branch, every stacked panel gets a 3D component even when
                        ' hidden. The first one uses the first AddOnIPZ flag for its Z height and
                        ' later ones use the second flag.
                        If cPanel(0).StackOnCount > 0 Then
                            For i = 1 To cPanel(0).StackOnCount
                                W += 1
                                If i = 1 Then
                                    WriteSymbol(W, c1, ComponentType & ConvertPanelType_STR_PT(cPanel(i).Type).ToString, Symbol3DName(i, WidthPointer.ToString, True, False), Symbol3DFolder, "0,0," & AddOnIPZ(True, False, False, False), RT0, False)
                                Else
                                    WriteSymbol(W, c1, ComponentType & ConvertPanelType_STR_PT(cPanel(i).Type).ToString, Symbol3DName(i, WidthPointer.ToString, True, False), Symbol3DFolder, "0,0," & AddOnIPZ(False, True, False, False), RT0, False)
                                End If
                            Next i
                        End If

                        For i = 0 To 6
                            If boolFoundInside(i) Then

                                ' Inside tiles of any glazed-back type and tiles of type None_PT
                                ' are left out and take no component number.
                                If Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.None_PT _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Glazed_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Glazed_Corridor_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Double_Glazed_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Architectural_Glazed_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back _
                                        And Not cTile(intTileInside(i)).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back Then
                                    ' do not place GLAZED back tiles in the 3D representation
                                    W += 1
                                    WriteSymbol(W, c1, ComponentType & "In_Tile_" & W, Symbol3DName(intTileInside(i), WidthPointer.ToString, False, False), Symbol3DFolder, TileInsertionPoint_3D(WidthPointer, 0, NewHeights(intTileInside(i))), RT0, False)
                                End If
                            End If
                            If boolFoundOutside(i) Then
                                W += 1
                                ' Outside tiles always take a number. Glazed-back types are
                                ' inserted at 0 degrees and all other types at 180 degrees, so
                                ' they face the other way.
                                Select Case cTile(intTileOutside(i)).Type
                                    Case TLEPAD.TileTypes.Glazed_Back, TLEPAD.TileTypes.Glazed_Corridor_Back, TLEPAD.TileTypes.Double_Glazed_Back, TLEPAD.TileTypes.Double_Glaze_Corridor_Back, TLEPAD.TileTypes.Architectural_Glazed_Back, TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back, TLEPAD.TileTypes.Double_Architectural_Glazed_Back, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back
                                        WriteSymbol(W, c1, ComponentType & "Out_Tile_" & W, Symbol3DName(intTileOutside(i), WidthPointer.ToString, False, False), Symbol3DFolder, TileInsertionPoint_3D(WidthPointer, 0, NewHeights(intTileOutside(i))), RT0, False)
                                    Case Else
                                        WriteSymbol(W, c1, ComponentType & "Out_Tile_" & W, Symbol3DName(intTileOutside(i), WidthPointer.ToString, False, False), Symbol3DFolder, TileInsertionPoint_3D(WidthPointer, 0, NewHeights(intTileOutside(i))), RT180, False)
                                End Select
                            End If
                        Next i

                        If cPanel(0).TopTrim Then
                            ' add the top trim
                            W += 1
                            ' Z is the total height label minus 0.0625; arithmetic binds tighter
                            ' than &, so 96 gives "0,0,95.9375".
                            WriteSymbol(W, c1, ComponentType & "Top Trim", Symbol3DName(0, WidthPointer.ToString, False, True), Symbol3DFolder, "0,0," & cmm.ConvertStrToInt(lblTotalHeight.Text) - 0.0625, RT0, False)
                        End If

                        ' The width advances only after a 3D section, so the next 2D and 3D pair
                        ' share a new width. It steps 6 and a further 6 when CheckWidth is True,
                        ' and stops advancing at 60.
                        If Not MakeSpecial() Then
                            If WidthPointer < 60 Then
                                WidthPointer = WidthPointer + 6
                                If CheckWidth(WidthPointer) Then
                                    WidthPointer = WidthPointer + 6
                                End If
                            End If
                        End If
                    End If

                    ' Attributes are written only for 2D sections, using WidthPointer, which the
                    ' 3D branch may already have advanced.
                    If ComponentType = "2D" Then
                        WriteAttribute(c1, Symbol2DFolder, WidthPointer, DEPTH)
                    End If
                End If
            Next iSym

            '------------output modification---------------
            WidthPointer = 36
            NumberOfAttirutes = 17
            ComponentType = "2D"
            ' The elevation section takes the number after the last 2D and 3D section, matching
            ' the NumSym count written in [Global].
            WriteSymbol_ELE(NumOfSym + 1, DEPTH, IP0, RT0)
            WriteAttribute_ELE(NumOfSym + 1)
            '------------------------------------------------

            Status_Text_Icon(StatusBar, "MSB File has been saved.", Nothing, 0)
        Catch ex As Exception
            ' The file is closed here and again after the Try block; closing twice is harmless
            ' because FileClose ignores file numbers that are not open.
            MsgBox(ex.Message + vbCr + ex.ToString, vbInformation, "Save MSB file")
            FileClose(1)
            Cursor = Cursors.Default
        End Try

        FileClose(1)

    End Sub

    ''' <summary>
    ''' Joins a height string and a symbol code, e.g. "36" and "FE" give "36FE".
    ''' </summary>
    Private Function SymbolName_ELE(ByVal pHeight As String, ByVal PT As String) As String
        Dim s As String

        s = pHeight & PT

        Return (s)

    End Function

    ''' <summary>
    ''' Writes the elevation section "ELE". Components are laid out in X and Y with Z always 0,
    ''' starting with the base "HB" block, then frame, stacked rails, outside tiles, inside tiles
    ''' and top trim, all from block Panel_001. Each component number comes from the shared
    ''' NumberOfComp counter.
    ''' </summary>
    Private Sub WriteSymbol_ELE(ByVal theSymbol As Integer, ByVal Depth As Double, ByVal IP0 As String, ByVal RT0 As String)
        Dim BlockName As String = "Panel_001"
        Dim Component As String = "BASE"
        Dim OFFSET As Double = 0.25
        Dim i As Integer
        Dim W As Integer = 1
        Dim CompName As String

        ' The declared count is 1 for the base, plus visible panels 0 to 3, placed tiles 0 to 14
        ' and the top trim. The same value is written as both NumComp and NumAttr.
        For i = 0 To 3
            If cPanel(i).Visible Then W += 1
        Next i

        For i = 0 To 14
            If cTile(i).Placed Then W += 1
        Next i

        If cPanel(0).TopTrim Then W += 1

        PrintLine(1, "")
        PrintLine(1, "[Sym_" & theSymbol & "]")

        PrintLine(1, "NumComp=" & W)
        PrintLine(1, "NumAttr=" & W)
        PrintLine(1, "ST=" & "ELE")
        PrintLine(1, "PW=")
        PrintLine(1, "PD=" & Depth)
        PrintLine(1, "W1=-100,-100")
        PrintLine(1, "W2=100,100")
        PrintLine(1, "BL=" & strPanelTypeName & "_ELE")
        PrintLine(1, "IP=" & IP0)


        ' The total height string is converted to an Integer, so any fraction is rounded before
        ' the trim position is worked out.
        Dim Total_PHT As Integer = cPanel(0).pHeightTotalSTR
        NumberOfComp = 1
        ' write the Base first
        WriteSymbol(NumberOfComp, theSymbol, Component, "HB", BlockName, IP0, RT0, True)
        NumberOfComp += 1

        Component = "Frame"
        ' With a base panel, its frame style chooses the frame code: E gives FE, X gives FF, and W
        ' or U gives FC. Other styles write no frame, but the stacked numbering still goes on from
        ' the current counter.
        If cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Then
            Select Case cPanel(0).panelFrameStyle
                Case cTLEPanel.PanelFrameStyles.E
                    WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(0).pHeightSTR, "FE"), BlockName, IP0, RT0, False)
                Case cTLEPanel.PanelFrameStyles.X
                    WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(0).pHeightSTR, "FF"), BlockName, IP0, RT0, False)
                Case cTLEPanel.PanelFrameStyles.W, cTLEPanel.PanelFrameStyles.U
                    WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(0).pHeightSTR, "FC"), BlockName, IP0, RT0, False)
            End Select

            If cPanel(0).StackOnCount > 0 Then
                Component = "Stack"

                For i = 1 To cPanel(0).StackOnCount

                    ' A leading zero is dropped from the stacked height, e.g. "08" becomes "8FS".
                    ' Only the second character is kept, so "0" followed by two digits would lose
                    ' its last digit.
                    CompName = SymbolName_ELE(IIf(cPanel(i).pHeightSTR.Substring(0, 1) = "0", cPanel(i).pHeightSTR.Substring(1, 1), cPanel(i).pHeightSTR), "FS")

                    If i = 1 Then
                        NumberOfComp += 1
                        ' Stack rails use the AddOnIPZ height, truncated to an integer and lowered
                        ' by OFFSET 0.25, as the Y coordinate; the 3D sections use it as Z.
                        WriteSymbol(NumberOfComp, theSymbol, Component, CompName, BlockName, "0," & (CInt(AddOnIPZ(True, False, False, False)) - OFFSET).ToString & ",0", RT0, False)
                    Else
                        NumberOfComp += 1
                        WriteSymbol(NumberOfComp, theSymbol, Component, CompName, BlockName, "0," & (CInt(AddOnIPZ(False, True, False, False)) - OFFSET).ToString & ",0", RT0, False)
                    End If
                Next i
            End If
        Else
            'Now to draw the rest three pannels (inside) (Panel_001.sym 'FA')
            WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(1).pHeightSTR, "FA"), BlockName, IP0, RT0, False)

            ' and now to check to see IF we need to draw the top or bottom rail of the stack (Panel_001.sym 'FS')
            If cPanel(2).Visible Then
                ' With no base panel, the frame comes from cPanel(1) as "FA", and a rail for
                ' cPanel(2) is added only when that panel is visible.
                CompName = SymbolName_ELE(IIf(cPanel(2).pHeightSTR.Substring(0, 1) = "0", cPanel(2).pHeightSTR.Substring(1, 1), cPanel(2).pHeightSTR), "FS")
                NumberOfComp += 1
                WriteSymbol(NumberOfComp, theSymbol, Component, CompName, BlockName, "0," & (CInt(AddOnIPZ(False, True, False, False)) - OFFSET).ToString & ",0", RT0, False)
            End If

        End If

        ' now to place the tiles

        Dim n As Int16
        ' Outside tiles are all written before inside tiles, both scanning tile slots 0 to 14 in
        ' order.
        For n = 0 To 14
            If cTile(n).Placed = True AndAlso cTile(n).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                NumberOfComp += 1
                Component = "Element_Outside"
                ' One-character heights are padded with a zero, e.g. "8" becomes "08E"; longer
                ' heights are used as they are.
                CompName = SymbolName_ELE(IIf(cTile(n).HeightSTR.Length = 1, Replace(cTile(n).HeightSTR, cTile(n).HeightSTR, "0" & cTile(n).HeightSTR), cTile(n).HeightSTR), "E")

                WriteSymbol(NumberOfComp, theSymbol, Component, CompName, BlockName, "0," & Element_Y_InsertPoint_ELE(n).ToString & ",0", RT0, False)
            End If
        Next n
        For n = 0 To 14
            If cTile(n).Placed = True AndAlso cTile(n).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                NumberOfComp += 1
                Component = "Element_Inside"
                CompName = SymbolName_ELE(IIf(cTile(n).HeightSTR.Length = 1, Replace(cTile(n).HeightSTR, cTile(n).HeightSTR, "0" & cTile(n).HeightSTR), cTile(n).HeightSTR), "E")
                ' Inside tiles are drawn 38 units to the right of the outside tiles, at the same Y
                ' as given by Element_Y_InsertPoint_ELE.
                WriteSymbol(NumberOfComp, theSymbol, Component, CompName, BlockName, "38," & Element_Y_InsertPoint_ELE(n).ToString & ",0", RT0, False)
            End If
        Next n

        If cPanel(0).TopTrim Then
            ' add the top trim
            Component = "Top Trim"
            NumberOfComp += 1
            ' The top trim sits at the integer total height minus 0.25, e.g. 96 gives "0,95.75,0".
            WriteSymbol(NumberOfComp, theSymbol, Component, "TT", BlockName, "0," & (Total_PHT - OFFSET).ToString & ",0", RT0, False)
        End If

    End Sub

End Class
