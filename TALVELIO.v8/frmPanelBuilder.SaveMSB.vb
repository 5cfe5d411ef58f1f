' Writes a panel symbol library as sectioned text. The file holds a [Global] header, then a 2D and
' a 3D symbol for each allowed panel width, then one elevation symbol with its attributes.
' Save_MSB drives the run. It opens file number 1 and keeps it open until the end, because
' WriteSymbol_ELE, WriteAttribute_ELE and WriteAttribute all print to that same number. The counts
' written into each header (NumSym, NumComp, NumAttr) must match the sections that follow, so the
' counting code and the writing code have to change together.
Imports TALVELIO.v8.mDeclare
Imports System.IO
Imports TALVELIO.v8.mToolbar

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole file in one pass. It counts the symbols, picks the first width, writes the
    ''' header, writes the symbol pairs while stepping through the allowed widths, and finally
    ''' appends the elevation symbol.
    ''' </summary>
    Private Sub Save_MSB(ByVal FilePath As String)

        Dim dPHeight As Double
        Dim PW_final As Integer
        Dim LC_2D As String, LC_3D As String
        Dim IP0_3D As String, AT, AP As String
        Dim i, j As Integer, ST As String
        Dim NC_2D As Short
        Dim NA_2D As Short
        Dim TheSymbol As Integer, StInc As Integer, FinalSym As Integer


        ' These LC values are passed to every 2D or 3D component written below.
        LC_2D = CatalogCode & "_PanelBuilder_2D-999"
        LC_3D = CatalogCode & "_PanelBuilder_3D-999"
        ' Every component uses the origin as its insertion point unless it is given its own.
        ' Outside tiles take AP ("180") as their last WriteSymbol argument; every other component
        ' takes AT ("0").
        IP0_3D = "0,0,0"
        AT = "0"
        AP = "180"

        ' Called before anything is written. The 3D tile loop below reads boolFoundInside,
        ' boolFoundOutside, intTileInside and intTileOutside.
        FindInsideOutsideTiles()

        If FilePath = "" Then
            MsgBox("No file path specified to save to.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "  No Save Path Specified")
            Exit Sub
        End If
        If Dir(FilePath) <> "" Then Kill(FilePath)

        ' File number 1 is closed first in case it is still open. Every Print in this class writes
        ' to that number.
        FileClose(1)
        FileOpen(1, FilePath, OpenMode.Output)


        '----------------------------------------------------------------
        'This generates the header for the symbol
        '----------------------------------------------------------------
        j = 0

        ' Counts the widths that will get symbols: one for a special panel, otherwise each passing
        ' width among the 13 values 24, 30, … 96. For example, if 24, 30 and 36 pass, j = 3.
        If MakeSpecial() = True Then
            j = 1
        Else
            For i = 24 To 96 Step 6
                If WidthOK(i) = True Then
                    j = j + 1
                End If
            Next
        End If

        ' Each width gets a 2D and a 3D symbol, so three widths give FinalSym = 6.
        j = j * 2
        FinalSym = j

        '----------------------------------------------------------------
        'Here we get the width used for the symbols
        '----------------------------------------------------------------
        If MakeSpecial() = True Then
            ' The symbol loop starts at the smallest passing width and steps up from there.
            PW_final = CInt(makeSpecialWidth())
        Else
            For i = 24 To 96 Step 6
                If WidthOK(i) = True Then
                    PW_final = i
                    Exit For
                End If
            Next
        End If
        ' PW_final stays at its default 0 when no width passes. Nothing has been printed yet, so
        ' closing and deleting the file leaves nothing behind.
        If PW_final <= 0 Then
            MsgBox("The Fascias placed on this panel do not have matched width. So, It cannot be built.", MsgBoxStyle.Exclamation, "Invalid Panel Type")
            FileClose(1)
            Kill(FilePath)
            Exit Sub
        End If

        dPHeight = 3

        Status_Text_Icon("Saving " + Path.GetFileName(FilePath) + ".msb", My.Resources.Button_Green)


        PrintLine(1, "[Global]")
        ' One more than FinalSym, because the elevation symbol is appended after the loop as
        ' Sym_(FinalSym+1). Three widths give NumSym=7.
        PrintLine(1, "NumSym=" & CStr(j + 1))
        PrintLine(1, "IF=" & CatalogCode)
        PrintLine(1, "TY=" & Trim(strPanelTypeName))
        PrintLine(1, "MF=TEK")
        PrintLine(1, "SS= ")
        PrintLine(1, "SL=-TISMT.SYL")

        For TheSymbol = 1 To FinalSym
            StInc = TheSymbol


            'THIS chooses the symbol type depending on what you are doing
            If TheSymbol = 1 Or TheSymbol = 3 Or TheSymbol = 5 Or TheSymbol = 7 Or TheSymbol = 9 Or TheSymbol = 11 Or TheSymbol = 13 Or TheSymbol = 15 Or TheSymbol = 17 Or TheSymbol = 19 Or TheSymbol = 21 Or TheSymbol = 23 Or TheSymbol = 25 Then
                ST = "2D"
                NC_2D = Component2D()
                NA_2D = 17
            Else
                ST = "3D"
                NC_2D = Component3D()
                NA_2D = 0
            End If

            'MAKES THE INFORMATION FOR THE SYMBOL
            If WidthOK(PW_final) Or (MakeSpecial()) Then
                'Symbol Header
                PrintLine(1, "")
                PrintLine(1, "[Sym_" & CStr(StInc) & "]")
                PrintLine(1, "NumComp=" & CStr(NC_2D))
                PrintLine(1, "NumAttr=" & CStr(NA_2D))
                PrintLine(1, "ST=" & ST.Substring(0))
                PrintLine(1, "PW=" & CStr(PW_final))
                PrintLine(1, "PD=" & CStr(dPHeight))
                PrintLine(1, "W1=-12,-12")
                ' The window runs from -12,-12 to six past the width and 15 past the depth. With
                ' PW 24 and a depth of 3 this gives W2=30,18.
                PrintLine(1, "W2=" & CStr(PW_final + 6) & "," & CStr(dPHeight + 15))
                If ST = "2D" Then
                    ' The 2D and 3D names share the width and type prefix; the 3D one adds "-3".
                    ' With width 30 and type "X", they are "30X" and "30X-3".
                    PrintLine(1, "BL=" & PW_final.ToString + Trim(strPanelTypeName))
                Else
                    PrintLine(1, "BL=" & PW_final.ToString + Trim(strPanelTypeName) & "-3")
                End If
                PrintLine(1, "IP=" + IP0_3D)

                If ST = "2D" Then
                    Dim thePanelcp As Integer = 0
                    ' Only visible outside panels are written, and thePanelcp numbers them without
                    ' gaps. A top trim, if present, takes the next number.
                    For x As Integer = 0 To 1
                        If Outsidepanel(x).Visible = True Then
                            thePanelcp = thePanelcp + 1
                            WriteSymbol(thePanelcp, StInc, ST + ConvertePanelTypeToString(cPanel(x).Type), Symbol2DName(x, PW_final.ToString, False), LC_2D, IP0_3D, AT)
                        End If
                    Next
                    If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
                        thePanelcp = thePanelcp + 1
                        WriteSymbol(thePanelcp, StInc, ST & strPanelToptrimDesc, Symbol2DName(PW_final, cPanel(0).TopTrim), LC_2D, IP0_3D, AT)
                    End If
                Else
                    Dim intComp As Integer = 1
                    ' The base panel is always component 1 of a 3D symbol.
                    WriteSymbol(intComp, StInc, ST & ConvertePanelTypeToString(cPanel(0).Type), Symbol3DName(0, CStr(PW_final), True, False), LC_3D, IP0_3D, AT) 'Base
                    If Outsidepanel(1).Visible = True Then
                        intComp = intComp + 1
                        Select Case cPanel(1).Type
                            Case cTDIPanel.PanelTypes.AddOn_Window_SG
                                ' An add-on window is stacked on the base by setting its insertion
                                ' z to the base panel's height.
                                WriteSymbol(intComp, StInc, ST & ConvertePanelTypeToString(cPanel(1).Type), Symbol3DName(1, CStr(PW_final), True, False), LC_3D, "0,0," & cPanel(0).pHeightSTR, AT) 'Base
                            Case cTDIPanel.PanelTypes.AddOn_Window_DG
                                WriteSymbol(intComp, StInc, ST & ConvertePanelTypeToString(cPanel(1).Type), Symbol3DName(1, CStr(PW_final), True, False), LC_3D, "0,0," & cPanel(0).pHeightSTR, AT) 'Base
                        End Select
                    End If

                    'Tiles
                    For x As Integer = 1 To 6
                        If boolFoundInside(x) Then

                            ' Inside tiles of the none or glazed-back types are skipped without
                            ' using up a component number.
                            Select Case cTile(intTileInside(x)).Type
                                Case TDIPAD.TileTypes.None_PT, TDIPAD.TileTypes.SingleGlazed_BK, TDIPAD.TileTypes.DoubleGlazed_BK
                                Case Else
                                    intComp = intComp + 1
                                    WriteSymbol(intComp, StInc, ST & "In_Tile_" & intComp, Symbol3DName(intTileInside(x), CStr(PW_final), False, False), LC_3D, TileInsertionPoint_3D(PW_final, "0", Element_Z_InsertPoint(intTileInside(x))), AT)

                            End Select
                        End If
                        If boolFoundOutside(x) Then
                            intComp = intComp + 1
                            ' The component name embeds intComp, so the names stay unique within
                            ' the symbol (for example, "3DOut_Tile_4").
                            WriteSymbol(intComp, StInc, ST & "Out_Tile_" & intComp, Symbol3DName(intTileOutside(x), CStr(PW_final), False, False), LC_3D, TileInsertionPoint_3D(PW_final, "0", Element_Z_InsertPoint(intTileOutside(x))), AP)
                        End If
                    Next x

                    If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
                        intComp = intComp + 1
                        Dim dInsertPointy As Double
                        If cPanel(0).TopTrim = cTDIPanel.TopTrims.UYTT Then
                            ' The trim's z is the total panel height converted to an integer,
                            ' minus a small offset that differs for UYTT. A total of "40" gives
                            ' 39.7815 for UYTT and 39.7787 otherwise.
                            dInsertPointy = CInt(cPanel(0).pHeightTotalSTR) - 0.2185
                        Else
                            dInsertPointy = CInt(cPanel(0).pHeightTotalSTR) - 0.2213
                        End If

                        WriteSymbol(intComp, StInc, ST & "TopTrim", Symbol3DName(0, CStr(PW_final), False, True), LC_3D, "0,0," & dInsertPointy.ToString, AT)
                    End If

                    ' Moves to the next passing width only after a 3D symbol, so each 2D/3D pair
                    ' shares one width. If 24 and 36 pass but 30 does not, the width goes 24 → 36.
                    ' A special panel keeps its single width.
                    If Not MakeSpecial() Then
                        Do While PW_final < 96
                            PW_final = PW_final + 6
                            If WidthOK(PW_final) Then Exit Do
                        Loop
                    End If


                End If

                If ST = "2D" Then
                    ' The 17 attribute sections follow the 2D symbol's components and use the
                    ' width reached so far.
                    WriteAttribute(StInc, LC_2D, PW_final, dPHeight)
                End If

            End If


        Next

        PW_final = 36
        NA_2D = 17
        ST = "2D"
        ' The elevation symbol is numbered right after the last 3D symbol, which makes the NumSym
        ' total of j+1 hold.
        WriteSymbol_ELE(FinalSym + 1, dPHeight, IP0_3D, AT)
        WriteAttribute_ELE(FinalSym + 1)

        'This closes the symbol file 
        FileClose(1)


    End Sub

    ''' <summary>
    ''' Joins the height text and a type suffix: "30" and "FE" give "30FE".
    ''' </summary>
    Private Function SymbolName_ELE(ByVal pHeight As String, ByVal PT As String) As String

        Return pHeight & PT

    End Function

    ''' <summary>
    ''' Writes the elevation symbol. Components are counted first for the header, then written in
    ''' this order: HB, optional frame, outside tiles, inside tiles, top trim. WriteAttribute_ELE
    ''' writes its labels in the same order.
    ''' </summary>
    Private Sub WriteSymbol_ELE(ByVal theSymbol As Integer, ByVal Depth As Double, ByVal IP0 As String, ByVal RT0 As String)

        Dim Symbol_Name As String
        ' Symbol goes in the WriteSymbol slot where Save_MSB passes its LC value. Frame is the x
        ' offset given to inside elements.
        Dim Symbol As String = "Panel_001"
        Dim Component As String = "BASE"
        Dim Frame As String = "38"
        Dim Insertpoint_Dir As String = "0"

        ' The count starts at 1 for the HB component, then adds the frame, placed tiles and
        ' the top trim. NumAttr has the frame and type labels, so it is one more with no frame.
        Dim intcounts As Integer = 1
        Dim hasFrame As Boolean = False

        Select Case cPanel(0).Type
            Case cTDIPanel.PanelTypes.Elevated_Panel_Wall, cTDIPanel.PanelTypes.Elevated_Panel_GlassInset, cTDIPanel.PanelTypes.Flush_Panel_Wall, cTDIPanel.PanelTypes.Flush_Panel_GlassInset, cTDIPanel.PanelTypes.Convertible_Panel_Wall, cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
                hasFrame = True
        End Select
        If hasFrame Then intcounts += 1
        ' All 12 tile slots are scanned, and each placed tile adds one component.
        For x = 0 To 11
            If cTile(x).Placed Then intcounts += 1
        Next
        If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then intcounts += 1
        PrintLine(1, "")

        PrintLine(1, "[Sym_" & CStr(theSymbol) & "]")
        PrintLine(1, "NumComp=" & intcounts)
        PrintLine(1, "NumAttr=" & CStr(intcounts + If(hasFrame, 0, 1)))
        PrintLine(1, "ST=ELE")
        ' PW is left blank because an elevation symbol is not tied to one width.
        PrintLine(1, "PW=")
        PrintLine(1, "PD=" & CStr(Depth))
        PrintLine(1, "W1=-100,-100")
        PrintLine(1, "W2=100,100")

        PrintLine(1, "BL=" & strPanelTypeName & "_ELE")

        PrintLine(1, "IP=" + IP0)

        ' The total height as an integer is the y position of the top trim below.
        Dim getPanelHeight As Integer = cPanel(0).pHeightTotalSTR

        ' NumberOfComp is a field shared with the rest of the class. It is reset here so this
        ' symbol's components are numbered from 1.
        NumberOfComp = 1
        WriteSymbol(NumberOfComp, theSymbol, Component, "HB", Symbol, IP0, RT0)

        If hasFrame Then NumberOfComp += 1

        Component = "Frame"
        ' Add-on types write no frame, so NumberOfComp is advanced only when a frame is written.
        Select Case cPanel(0).Type
            Case cTDIPanel.PanelTypes.Elevated_Panel_Wall, cTDIPanel.PanelTypes.Elevated_Panel_GlassInset
                WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(0).pHeightSTR, "FE"), Symbol, IP0, RT0)

            Case cTDIPanel.PanelTypes.Flush_Panel_Wall, cTDIPanel.PanelTypes.Flush_Panel_GlassInset
                WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(0).pHeightSTR, "FF"), Symbol, IP0, RT0)

            Case cTDIPanel.PanelTypes.Convertible_Panel_Wall, cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
                WriteSymbol(NumberOfComp, theSymbol, Component, SymbolName_ELE(cPanel(0).pHeightSTR, "FC"), Symbol, IP0, RT0)

            Case cTDIPanel.PanelTypes.Addon_Panel_Wall, cTDIPanel.PanelTypes.Addon_Panel_GlassInset, cTDIPanel.PanelTypes.AddOn_Window_SG, cTDIPanel.PanelTypes.AddOn_Window_DG
                'Do nothing


        End Select

        ' Components are placed along y rather than z. Outside elements sit at x 0, inside
        ' elements at x 38, each at its tile's Element_Z_InsertPoint_ELE value.
        For z As Short = 0 To 11
            If cTile(z).Placed Then
                If cTile(z).PanelLocation = TDIPAD.PanelLocations.PanelOutside Then

                    NumberOfComp += 1
                    Component = "Element_Outside"
                    ' One-character heights get a leading zero, so "9" becomes "09E" while "12"
                    ' becomes "12E". The Replace call simply returns "0" plus the height.
                    Symbol_Name = SymbolName_ELE(IIf(cTile(z).HeightSTR.Length = 1, Replace(cTile(z).HeightSTR, cTile(z).HeightSTR, "0" & cTile(z).HeightSTR), cTile(z).HeightSTR), "E")

                    WriteSymbol(NumberOfComp, theSymbol, Component, Symbol_Name, Symbol, Insertpoint_Dir & "," & Element_Z_InsertPoint_ELE(z) & ",0", RT0)
                End If
            End If
        Next

        For z As Short = 0 To 11
            If cTile(z).Placed Then
                If cTile(z).PanelLocation = TDIPAD.PanelLocations.PanelInside Then

                    NumberOfComp += 1
                    Component = "Element_Inside"
                    Symbol_Name = SymbolName_ELE(IIf(cTile(z).HeightSTR.Length = 1, Replace(cTile(z).HeightSTR, cTile(z).HeightSTR, "0" & cTile(z).HeightSTR), cTile(z).HeightSTR), "E")

                    WriteSymbol(NumberOfComp, theSymbol, Component, Symbol_Name, Symbol, Frame & "," & Element_Z_InsertPoint_ELE(z) & ",0", RT0)
                End If
            End If
        Next

        If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
            Component = "Toptrim"
            NumberOfComp += 1
            ' The top trim sits at y equal to the integer total panel height.
            WriteSymbol(NumberOfComp, theSymbol, Component, "TT", Symbol, "0," & getPanelHeight.ToString & ",0", RT0)
        End If


    End Sub

    ''' <summary>
    ''' Writes the elevation labels in the same order as WriteSymbol_ELE's components: frame part
    ''' number, outside tiles, inside tiles, optional top trim, and the panel type last. The total
    ''' is the NumAttr that WriteSymbol_ELE declared.
    ''' </summary>
    Private Sub WriteAttribute_ELE(ByVal TheSymbol As Integer)
        Dim AttNum As Integer = 1
        ' AttNum numbers the sections from 1, while AttNumTruly trails it by one to suffix the
        ' tag. With one outside tile and no trim, the tags are ITEXT, ITEXT1, ITEXT2.
        Dim AttNumTruly As Integer = 0
        Dim AT As String
        Dim LC_Attribute As String = "ELEV_PN-255"
        AT = "ITEXT"

        PrintLine(1, "")
        PrintLine(1, "[Attr_" & CStr(TheSymbol) & "_" & AttNum.ToString & "]")
        PrintLine(1, "LC=" + LC_Attribute)
        PrintLine(1, "TH=5")
        PrintLine(1, "TW=0.5")
        PrintLine(1, "VI=1")
        ' The frame label sits left of the panel at half its height; pHeightSTR "30" gives
        ' TP=-2,15,0.
        PrintLine(1, "TP=-2," & (CInt(cPanel(0).pHeightSTR) / 2).ToString & ",0")
        PrintLine(1, "AT=" + AT)
        PrintLine(1, "AP=Frame Partnumber")
        PrintLine(1, "AV=" & cPanel(0).PartNumber)
        PrintLine(1, "AJ=MR")

        For x As Short = 0 To 11
            If cTile(x).Placed Then
                If cTile(x).PanelLocation = TDIPAD.PanelLocations.PanelOutside Then

                    AttNum += 1
                    AttNumTruly += 1
                    PrintLine(1, "")
                    PrintLine(1, "[Attr_" & CStr(TheSymbol) & "_" & AttNum.ToString & "]")
                    PrintLine(1, "LC=" + LC_Attribute)
                    PrintLine(1, "TH=5")
                    PrintLine(1, "TW=0.5")
                    PrintLine(1, "VI=1")
                    ' Outside labels sit at x 18 and inside labels at x 56, each at its tile's
                    ' ELEText_Z_Point height.
                    PrintLine(1, "TP=18," & ELEText_Z_Point(x) & ",0")
                    PrintLine(1, "AT=" + AT & AttNumTruly.ToString)
                    PrintLine(1, "AP=Element")
                    PrintLine(1, "AV=" & cTile(x).PartNumber)
                    PrintLine(1, "AJ=MC")
                End If
            End If
        Next x

        For x As Short = 0 To 11
            If cTile(x).Placed Then
                If cTile(x).PanelLocation = TDIPAD.PanelLocations.PanelInside Then

                    ' A glazed-back inside tile takes the part number of its matching tile on the
                    ' opposite side. A returned index of 100 is treated as no match. The copy is
                    ' stored back into cTile, so it persists after saving.
                    If (cTile(x).Type = TDIPAD.TileTypes.DoubleGlazed_BK Or cTile(x).Type = TDIPAD.TileTypes.SingleGlazed_BK) Then
                        Dim currentTile As Integer = FindTile_OppositeSide_Index(x)

                        If currentTile <> 100 Then
                            cTile(x).PartNumber = cTile(currentTile).PartNumber
                        End If
                    End If
                    AttNum += 1
                    AttNumTruly += 1
                    PrintLine(1, "")
                    PrintLine(1, "[Attr_" & CStr(TheSymbol) & "_" & AttNum.ToString & "]")
                    PrintLine(1, "LC=" + LC_Attribute)
                    PrintLine(1, "TH=5")
                    PrintLine(1, "TW=0.5")
                    PrintLine(1, "VI=1")
                    PrintLine(1, "TP=56," & ELEText_Z_Point(x) & ",0")
                    PrintLine(1, "AT=" + AT & AttNumTruly.ToString)
                    PrintLine(1, "AP=Element")
                    PrintLine(1, "AV=" & cTile(x).PartNumber)
                    PrintLine(1, "AJ=MC")
                End If
            End If
        Next x

        If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
            AttNum += 1
            AttNumTruly += 1
            PrintLine(1, "")
            PrintLine(1, "[Attr_" & CStr(TheSymbol) & "_" & AttNum.ToString & "]")
            PrintLine(1, "LC=" + LC_Attribute)
            PrintLine(1, "TH=5")
            PrintLine(1, "TW=0.5")
            PrintLine(1, "VI=1")
            ' The trim label sits two units above the integer total panel height.
            PrintLine(1, "TP=37," & (CInt(cPanel(0).pHeightTotalSTR) + 2).ToString & ",0")
            PrintLine(1, "AT=" + AT & AttNumTruly.ToString)
            PrintLine(1, "AP=Toptrim")
            PrintLine(1, "AV=" & cPanel(0).TopTrimPartNumber)
            PrintLine(1, "AJ=BC")
        End If

        ' The type label is always written, below the panel at y -6.
        AttNum += 1
        AttNumTruly += 1
        PrintLine(1, "")
        PrintLine(1, "[Attr_" & CStr(TheSymbol) & "_" & AttNum.ToString & "]")
        PrintLine(1, "LC=" + LC_Attribute)
        PrintLine(1, "TH=5")
        PrintLine(1, "TW=0.5")
        PrintLine(1, "VI=1")
        PrintLine(1, "TP=37,-6,0")
        PrintLine(1, "AT=" + AT & AttNumTruly.ToString)
        PrintLine(1, "AP=Type")
        PrintLine(1, "AV=" & strPanelTypeName)
        PrintLine(1, "AJ=TC")


    End Sub
    ''' <summary>
    ''' Writes the 17 attribute sections of a 2D symbol; Save_MSB declares NumAttr=17 to match. Only
    ''' the style lines depend on the attribute number here. Placement comes from
    ''' TextPlacementLocation, and the tag, prompt, value and justification come from FindAttribute,
    ''' both given the width.
    ''' </summary>
    Private Sub WriteAttribute(ByVal TheSymbol As Integer, ByVal LC_PanelBuilder_2D As String, ByVal iWidth As Double, ByVal Depth As Double)

        Dim LC_PanelBuilder_3D, LC_FasciaText, LC_TypeText As String
        Dim AttribNum As Short
        Dim sAT, sAP, sAV, sAJ As String
        Dim sTP As String
        Dim TP_X As String, TP_Y As String, TP_Z As String


        LC_PanelBuilder_3D = "A-FURN-P-PNLS-T1-003"
        LC_FasciaText = "A-FURN-P-PNLS-T2-003"
        LC_TypeText = "Specattr-003"

        For AttribNum = 1 To 17
            'Write the LC for the attribute based on the attribute number
            PrintLine(1, "")
            PrintLine(1, "[Attr_" & CStr(TheSymbol) & "_" & CStr(AttribNum) & "]")
            ' Attribute 3 uses the caller's 2D LC and is hidden. Attributes 16 and 17 are visible,
            ' each on a fixed LC. All the others share a hidden, smaller text style.
            Select Case AttribNum
                Case 3
                    PrintLine(1, "LC=" & LC_PanelBuilder_2D)
                    PrintLine(1, "TH=6")
                    PrintLine(1, "TW=0.5")
                    PrintLine(1, "VI=0")
                Case 16
                    PrintLine(1, "LC=" & LC_PanelBuilder_3D)
                    PrintLine(1, "TH=5")
                    PrintLine(1, "TW=0.5")
                    PrintLine(1, "VI=1")
                Case 17
                    PrintLine(1, "LC=" & LC_FasciaText)
                    PrintLine(1, "TH=5")
                    PrintLine(1, "TW=0.5")
                    PrintLine(1, "VI=1")
                Case Else
                    PrintLine(1, "LC=" & LC_TypeText)
                    PrintLine(1, "TH=0.7171")
                    PrintLine(1, "TW=0.625")
                    PrintLine(1, "VI=0")

            End Select
            ' Each coordinate is reset to "0" before the call, so no value from the previous
            ' attribute carries into this one.
            TP_X = "0"
            TP_Y = "0"
            TP_Z = "0"
            TextPlacementLocation(AttribNum, iWidth, Depth, TP_X, TP_Y, TP_Z)
            sTP = Trim(TP_X) & "," & Trim(TP_Y) & "," & Trim(TP_Z)
            PrintLine(1, "TP=" & sTP)
            ' The four fields are cleared for the same reason before FindAttribute fills them for
            ' this attribute number.
            sAT = ""
            sAP = ""
            sAV = ""
            sAJ = ""

            FindAttribute(AttribNum, sAT, sAP, sAV, sAJ, iWidth)
            PrintLine(1, "AT=" & sAT)
            PrintLine(1, "AP=" & sAP)
            PrintLine(1, "AV=" & sAV)
            PrintLine(1, "AJ=" & sAJ)
        Next
    End Sub

End Class
