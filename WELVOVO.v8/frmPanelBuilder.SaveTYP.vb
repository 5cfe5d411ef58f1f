' Writes a panel type out as .typ text files of KEY=value records, one file per allowed width or a
' single file at a special width. It also saves a JPEG snapshot of the panel and holds checks on
' tile placement, panel completeness and frame style changes. Save_TYP resets the shared typeItem
' structure, has LoadElementTypes fill it from cPanel and cTile level by level, and sorts it. It
' then calls Save_TYP_Parts for each file, which writes the header, the item records, the frame
' and top trim items and the Sif sections. KillExistingFile first removes earlier files that would
' share those names.
Imports SelreBex.v8
Imports System.IO
Imports WELVOVO.v8.mDeclare
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "SaveTYP"

    ''' <summary>
    ''' Builds one inside and one outside record per level. intStartCounter is the highest level
    ''' index, set by panel type and height. For example, a Standard panel with pHeight 80 starts at
    ''' 1, and two visible add-ons raise it to 3, so levels 0 to 3 are loaded. A Segmented or
    ''' SegmentedRail height not listed below leaves it at 0.
    ''' </summary>
    Private Sub LoadElementTypes()
        'this will load the values into the item type structure
        'that will be used to print to the typ file.
        Dim intStartCounter As Integer
        Dim intLevel As Integer
        Dim i As Integer

        Select Case cPanel(0).Type
            Case cTLEPanel.PanelTypes.Standard
                If cPanel(0).pHeight <= 91 Then
                    intStartCounter = 1
                Else
                    intStartCounter = 2
                End If
            Case cTLEPanel.PanelTypes.Semi_Segmented
                intStartCounter = 3
            Case cTLEPanel.PanelTypes.Segmented
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36
                        intStartCounter = 2
                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                        intStartCounter = 3
                    Case cTLEPanel.PanelHeights.PH_66
                        intStartCounter = 4
                End Select
            Case cTLEPanel.PanelTypes.SegmentedRail
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_36
                        intStartCounter = 2
                    Case cTLEPanel.PanelHeights.PH_42, cTLEPanel.PanelHeights.PH_51
                        intStartCounter = 3
                    Case cTLEPanel.PanelHeights.PH_66
                        intStartCounter = 4
                End Select
        End Select

        ' Each visible add-on panel among 1 to 3 adds one level above the base panel's own levels.
        For intLevel = 1 To 3
            If Outsidepanel(intLevel).Visible = True Then
                intStartCounter += 1
            End If
        Next intLevel

        ' The bound is inclusive, so intStartCounter + 1 levels are processed, each writing its
        ' inside tile before its outside tile.
        For intLevel = 0 To intStartCounter
            With cTile(intTileInside(intLevel))
                If TileOn_InsideLevel(intLevel) = True Then
                    ' A record is written only when the tile was found on this level and is placed
                    ' or imported; otherwise this level's inside slot gets nothing.
                    If boolFoundInside(intLevel) = True And (.Placed = True Or .Imported = True) Then
                        ' Glazed back tiles of every listed variant skip LoadPlaceHoldItem and are
                        ' written as a "< >" / None placeholder whose height ignores the stack-on
                        ' level.
                        If Not (.Type = TLEPAD.TileTypes.Glazed_Back) And Not (.Type = TLEPAD.TileTypes.Glazed_Corridor_Back) And Not (.Type = TLEPAD.TileTypes.Double_Glazed_Back) And Not (.Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back) And Not (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) And Not (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back) And Not (.Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) And Not (.Type = TLEPAD.TileTypes.Architectural_Glazed_Back) Then
                            LoadPlaceHoldItem(intTileInside(intLevel), intLevel)
                            ' The special width text is stripped from the part number so the
                            ' stored part does not carry one width.
                            typeItem.LoadItemType(intTileInside(intLevel), Replace(.PartNumber, cTile(intTileInside(intLevel)).Specials.sWidth, ""), ConvertTileType_TT_STR(.Type), .VeritcalPosition, .PanelLocation, ItemHeight(intLevel, .TileHeight, .StackOnLevel), False, False, .Specials.special, False)
                        Else
                            typeItem.LoadItemType(intTileInside(intLevel), "< >", "None", .VeritcalPosition, .PanelLocation, ItemHeight(intLevel, .TileHeight, 0), True, False, False, False)
                        End If
                    End If
                ElseIf intLevel = 0 Then
                    If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                        typeItem.LoadItemType(intTileInside(intLevel), "~", "None", 0, 1, ConvertTileHeight_TH_STR(TheLevelHeight(intLevel)), True, False, False, False)
                    End If
                Else
                    ' Empty upper levels get a "~" filler whose vertical position is shifted down
                    ' one for non-X styles. For example, an empty level 2 goes to position 2 under
                    ' X and to position 1 otherwise, matching the missing level 0 filler.
                    Select Case cPanel(0).panelFrameStyle
                        Case cTLEPanel.PanelFrameStyles.X
                            typeItem.LoadItemType(intTileInside(intLevel), "~", "None", intLevel, 1, ConvertTileHeight_TH_STR(TheLevelHeight(intLevel)), True, False, False, False)
                        Case Else
                            typeItem.LoadItemType(intTileInside(intLevel), "~", "None", intLevel - 1, 1, ConvertTileHeight_TH_STR(TheLevelHeight(intLevel)), True, False, False, False)
                    End Select
                End If
            End With

            ' The outside side mirrors the inside but has no glazed-back exception and passes 0
            ' instead of 1 as the location argument.
            With cTile(intTileOutside(intLevel))
                If TileOn_OutsideLevel(intLevel) = True Then
                    If boolFoundOutside(intLevel) = True And (.Placed = True Or .Imported = True) Then
                        LoadPlaceHoldItem(intTileOutside(intLevel), intLevel)
                        typeItem.LoadItemType(intTileOutside(intLevel), Replace(.PartNumber, cTile(intTileOutside(intLevel)).Specials.sWidth, ""), ConvertTileType_TT_STR(.Type), .VeritcalPosition, .PanelLocation, ItemHeight(intLevel, .TileHeight, .StackOnLevel), False, False, .Specials.special, False)
                    End If
                ElseIf intLevel = 0 Then
                    If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                        typeItem.LoadItemType(intTileOutside(intLevel), "~", "None", 0, 0, ConvertTileHeight_TH_STR(TheLevelHeight(intLevel)), True, False, False, False)
                    End If
                Else
                    Select Case cPanel(0).panelFrameStyle
                        Case cTLEPanel.PanelFrameStyles.X
                            typeItem.LoadItemType(intTileOutside(intLevel), "~", "None", intLevel, 0, ConvertTileHeight_TH_STR(TheLevelHeight(intLevel)), True, False, False, False)
                        Case Else
                            typeItem.LoadItemType(intTileOutside(intLevel), "~", "None", intLevel - 1, 0, ConvertTileHeight_TH_STR(TheLevelHeight(intLevel)), True, False, False, False)
                    End Select
                End If
            End With
        Next intLevel

        ' When the base panel type is PT_None, add-on level 1 is skipped and only levels 2 and 3
        ' are recorded.
        If cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Then 'if this isn't a door
            i = 1
        Else    'this is a door
            i = 2
        End If

        For intLevel = i To 3
            If Outsidepanel(intLevel).Visible = True Then
                ' Drops the last two characters of the add-on part number, so a part number
                ' shorter than two characters makes Substring throw.
                typeItem.LoadItemType(intLevel, cPanel(intLevel).PartNumber.Substring(0, cPanel(intLevel).PartNumber.Length - 2), "Panel Add-On", FindAddOnTopLevel(intLevel), 2, cPanel(intLevel).pHeightSTR, False, True, cPanel(intLevel).Special.special, False)
            End If
        Next intLevel

    End Sub
    ''' <summary>
    ''' Writes one .typ file and returns False when the path is empty or any exception occurs. It
    ''' expects typeItem to be loaded and sorted already, and leaves the file open for the caller to
    ''' close.
    ''' </summary>
    Private Function Save_TYP_Parts(fileNumber As Integer, FileToSave As String, theWidth As Integer, MC As String) As Boolean
        Dim itStart As Integer
        Dim leaf As Integer
        Dim i As Integer
        Dim SLC As Integer
        Dim FullPartNumber_Width As String = ""
        ' FullPartNumber_Width stays empty unless bool_TAG4 is set; for example, theWidth 36 gives
        ' "36" followed by the panel type name.
        If bool_TAG4 = True Then
            FullPartNumber_Width = theWidth & strPanelTypeName
        End If
        Try
            If FileToSave = "" Then
                MsgBox("No file path specified to save to.", MsgBoxStyle.Exclamation, "  No Save Path Specified")
                Save_TYP_Parts = False
                Exit Function
            End If
            ' The old file is deleted, and any file still open on this number is closed before it
            ' is reopened for output.
            If File.Exists(FileToSave) Then Kill(FileToSave)

            FileClose(fileNumber)
            FileOpen(fileNumber, FileToSave, OpenMode.Output)
            PrintLine(fileNumber, "TP=TYPE")
            PrintLine(fileNumber, "TPN=" & strPanelTypeName)

            PrintLine(fileNumber, "TPD=" & txtPanelTypeDescription.Text)
            PrintLine(fileNumber, "TMC=" & CatalogCode)
            PrintLine(fileNumber, "TMV=")
            PrintLine(fileNumber, "TME=")
            ' A PT_None base takes its frame and height header values from cPanel(1). Otherwise
            ' cPanel(0) is used, and its total height is converted to an integer first.
            If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                PrintLine(fileNumber, "TFR=" & cPanel(1).TFR)
                PrintLine(fileNumber, "THT=" & cPanel(1).pHeightSTR)
                PrintLine(fileNumber, "TTH=" & cPanel(1).pHeightTotalSTR)
            Else
                PrintLine(fileNumber, "TFR=" & cPanel(0).TFR)
                PrintLine(fileNumber, "THT=" & cPanel(0).pHeightSTR)
                PrintLine(fileNumber, "TTH=" & cmm.ConvertStrToInt(cPanel(0).pHeightTotalSTR))
            End If
            PrintLine(fileNumber, "")
            With typeItem
                ' Inclusive of itemTypeCount, so a count of -1 writes no item records.
                For leaf = 0 To .itemTypeCount
                    With .iType(leaf)
                        PrintLine(fileNumber, "IT=" & .IT)
                        PrintLine(fileNumber, "ITP=" & .ITP)
                        PrintLine(fileNumber, "ITD=" & .ITD)
                        ' The IXX, INL and INE lines appear only for items marked special.
                        If .SP.Special = True Then
                            PrintLine(fileNumber, "IXX=" & .SP.IXX)
                            PrintLine(fileNumber, "INL=" & .SP.INL)
                            PrintLine(fileNumber, "INE=" & .SP.INE)
                        End If
                        PrintLine(fileNumber, "IOR=" & .IOR)
                        PrintLine(fileNumber, "ISD=" & .ISD)
                        PrintLine(fileNumber, "IHT=" & .IHT)
                        PrintLine(fileNumber, "IFR=" & .IFR)
                        PrintLine(fileNumber, "IFS=" & .IFS)
                        PrintLine(fileNumber, "IMG=" & .IMG)
                        PrintLine(fileNumber, "ICG=" & .ICG)

                        ' Each stack-on entry from 1 to SLCounter with a non-Nothing ISL gets its
                        ' own block ended by soEND. Both branches end the item with itEND.
                        If Not .SO Is Nothing Then
                            For SLC = 1 To typeItem.SLCounter
                                If Not .SO(SLC).ISL Is Nothing Then
                                    PrintLine(fileNumber, "ISL=" & .SO(SLC).ISL)
                                    PrintLine(fileNumber, "IOG=" & .SO(SLC).IOG)
                                    PrintLine(fileNumber, "ION=" & .SO(SLC).ION)
                                    PrintLine(fileNumber, "IOD=" & .SO(SLC).IOD)
                                    PrintLine(fileNumber, "IOP=" & .SO(SLC).IOP)
                                    PrintLine(fileNumber, "END=" & .SO(SLC).soEND)
                                End If
                            Next SLC
                            PrintLine(fileNumber, "END=" & .itEND)
                        Else
                            PrintLine(fileNumber, "END=" & .itEND)
                        End If
                        PrintLine(fileNumber, "")
                    End With
                Next leaf

                With cPanel(0)

                    ' Non-PT_None panels get two extra items. The first is a frame item one level
                    ' above the top, with height 0 when nothing is stacked on and otherwise the
                    ' height of the topmost add-on. The second is a top trim item two levels
                    ' above.
                    If .Type <> cTLEPanel.PanelTypes.PT_None Then
                        PrintLine(fileNumber, "IT=ITEM")
                        If .StackOnCount = 0 Then
                            PrintLine(fileNumber, "IOR=" & FindBaseTopLevel() + 1)
                            PrintLine(fileNumber, "ISD=2")
                            PrintLine(fileNumber, "IHT=0")
                        Else
                            PrintLine(fileNumber, "IOR=" & FindAddOnTopLevel(.StackOnCount) + 1)
                            PrintLine(fileNumber, "ISD=2")
                            PrintLine(fileNumber, "IHT=" & cPanel(.StackOnCount).pHeightSTR)
                        End If

                        PrintLine(fileNumber, "IFR=")
                        PrintLine(fileNumber, "IFS=")
                        PrintLine(fileNumber, "IMG=")
                        PrintLine(fileNumber, "END=IT")
                        PrintLine(fileNumber, "")
                        ' With top trim N, a fixed "~" / None filler item takes the trim's place
                        ' at the same level.
                        If .TopTrim <> cTLEPanel.PanelTopTrim.N Then
                            PrintLine(fileNumber, "IT=ITEM")

                            ' The trim part number is expanded for the current width through
                            ' FindPartNumber_Full.
                            PrintLine(fileNumber, "ITP=" & FindPartNumber_Full(.TopTrimPartNumber, theWidth))


                            If .TopTrim = cTLEPanel.PanelTopTrim.P Then
                                PrintLine(fileNumber, "ITD=Metal Top Trim")
                            ElseIf .TopTrim = cTLEPanel.PanelTopTrim.W Then
                                PrintLine(fileNumber, "ITD=Wood Top Trim")
                            ElseIf .TopTrim = cTLEPanel.PanelTopTrim.T Then
                                PrintLine(fileNumber, "ITD=Thick Top Trim")
                            End If
                            If .SpecialTopTrim.special Then
                                PrintLine(fileNumber, "IXX=" & .SpecialTopTrim.sPartnumber)
                                PrintLine(fileNumber, "INL=" & .SpecialTopTrim.sSIFNote)
                                PrintLine(fileNumber, "INE=" & .SpecialTopTrim.sReportNote)
                            End If
                            PrintLine(fileNumber, "IOR=" & FindAddOnTopLevel(.StackOnCount) + 2)
                            PrintLine(fileNumber, "ISD=2")
                            PrintLine(fileNumber, "IHT=4.00")
                            PrintLine(fileNumber, "IFR=")
                            PrintLine(fileNumber, "IFS=")
                            PrintLine(fileNumber, "IMG=")
                            PrintLine(fileNumber, "ICG=")
                            PrintLine(fileNumber, "END=IT")


                        Else

                            PrintLine(fileNumber, "IT=ITEM")
                            PrintLine(fileNumber, "ITP=" & "~")
                            PrintLine(fileNumber, "ITD=" & "None")
                            PrintLine(fileNumber, "IOR=" & FindAddOnTopLevel(.StackOnCount) + 2)
                            PrintLine(fileNumber, "ISD=2")
                            PrintLine(fileNumber, "IHT=4.0")
                            PrintLine(fileNumber, "IFR=1")
                            PrintLine(fileNumber, "IFS=1")
                            PrintLine(fileNumber, "IMG=00203244")
                            PrintLine(fileNumber, "ICG=00203244")
                            PrintLine(fileNumber, "END=IT")
                        End If
                    End If
                End With
                PrintLine(fileNumber, "END=TP")
                PrintLine(fileNumber, "")
                ' Frame Sif sections start at level 2 only when the base type is PT_None and
                ' cPanel(0) is hidden, which is a stricter test than the one used for add-on
                ' records in LoadElementTypes.
                If cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Or cPanel(0).Visible = True Then 'if this isn't a door
                    itStart = 1
                Else    'this is a door
                    itStart = 2
                End If


                ' Writes one frame Sif section per level from itStart to 3 into the same open
                ' file, after END=TP.
                For i = itStart To 3 'save the frame
                    SaveFrameSif(theWidth, fileNumber, FullPartNumber_Width, i)
                Next i

                SaveTileSif(theWidth, fileNumber, FullPartNumber_Width, MC)


                SaveTopTrimSif(theWidth, fileNumber, FullPartNumber_Width)

            End With
        Catch ex As Exception
            ' The file is not closed here; Save_TYP closes it after the call.
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save TYP File")
            Save_TYP_Parts = False
            Exit Function
        End Try
        Save_TYP_Parts = True
    End Function


    ''' <summary>
    ''' Deletes earlier files for each width 24, 30, 36, 42, 48, 54 and 60, plus the special width
    ''' when MakeSpecial is set, but only when ReplaceExistingFile allows it. It returns the last
    ''' path built: the special-width path when MakeSpecial is set, otherwise the 60 path.
    ''' </summary>
    Private Function KillExistingFile(filepath As String, fileType As String) As String
        'This function will kill the existing typ file
        'before filling up a new one.
        Dim FullPathNameFile As String = filepath
        Dim IncrementalWidth As Integer
        Dim sW As String = makeSpecialWidth()
        For IncrementalWidth = 24 To 60 Step 6
            FullPathNameFile = filepath & "\" & CStr(IncrementalWidth) & strPanelTypeName & fileType
            If File.Exists(FullPathNameFile) And cmm.ReplaceExistingFile = True Then
                Kill(FullPathNameFile)
            End If
        Next

        If MakeSpecial() Then
            FullPathNameFile = filepath & "\" & sW & strPanelTypeName & fileType
            If File.Exists(FullPathNameFile) And cmm.ReplaceExistingFile = True Then
                Kill(FullPathNameFile)
            End If
        End If

        Return FullPathNameFile
    End Function
    ''' <summary>
    ''' Saves every .typ file for the panel type. typeItem is reset and SLCounter is set before
    ''' LoadElementTypes, which must run before SortItemTypeStructure so that the records are
    ''' written in sorted order.
    ''' </summary>
    Private Function Save_TYP(filePath As String) As Boolean
        'this will save the information 
        'that's on dimensions and Project page
        Dim sAns, bFailed As Boolean
        Dim FullPathNameFile As String = ""
        Dim bFW, fileNumber As Integer
        fileNumber = FreeFile()
        Try
            FullPathNameFile = KillExistingFile(filePath, ".typ")

            typeItem.itemTypeCount = -1 '' RESET FOR THE TYPE STRUCTURE
            typeItem.SLCounter = typeItem.FindSLCounter
            LoadElementTypes() 'load the element types to sort
            typeItem.SortItemTypeStructure()
            ' A special panel produces a single file at the special width, tagged with catalog
            ' code "SPC", using the path returned by KillExistingFile.
            If MakeSpecial() Then
                sAns = Save_TYP_Parts(fileNumber, FullPathNameFile, CInt(cmm.ConvertStrToInt(makeSpecialWidth())), "SPC")
                FileClose(fileNumber)
            Else
                ' Otherwise each width that passes WidthOK gets its own file with CatalogCode. The
                ' file number is closed after every width, including skipped ones.
                For bFW = 24 To 60 Step 6

                    If WidthOK(bFW) Then
                        FullPathNameFile = filePath & "\" & CStr(bFW) & strPanelTypeName & ".typ"
                        sAns = Save_TYP_Parts(fileNumber, FullPathNameFile, bFW, CatalogCode)
                        If Not sAns Then bFailed = True
                    End If
                    FileClose(fileNumber)
                Next
            End If
        Catch ex As Exception
            FileClose(fileNumber)
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save TYP File")
            Return False
        End Try
        ' sAns holds the result of the last width handed to Save_TYP_Parts, and any earlier
        ' failed width also makes the result False. If no width passes WidthOK it stays False.
        Return sAns And Not bFailed

    End Function


#End Region

    ''' <summary>
    ''' Only frame style X is checked. It returns True at the first placed baseboard or corridor
    ''' baseboard on the outside among tiles 0 to 14, and otherwise ends with the default False.
    ''' </summary>
    Private Function BaseboardPlacedOutside() As Boolean
        'this will check to see if a baseboard is placed
        'at or below the floor line.
        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
            Dim intCounter As Integer
            For intCounter = 0 To 14
                If (cTile(intCounter).Placed = True) Then
                    If cTile(intCounter).Type = TLEPAD.TileTypes.BaseBoard Or cTile(intCounter).Type = TLEPAD.TileTypes.BaseBoard_Corridor Then
                        If cTile(intCounter).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                            Return True
                        End If
                    End If
                End If
            Next intCounter
        End If
    End Function
    ''' <summary>
    ''' Same scan as BaseboardPlacedOutside, but for the inside location; it also returns False
    ''' under any frame style other than X.
    ''' </summary>
    Private Function BaseboardPlacedInside() As Boolean
        'this will check to see if a baseboard is placed
        'at or below the floor line.
        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
            Dim intCounter As Integer
            For intCounter = 0 To 14
                If (cTile(intCounter).Placed = True And cTile(intCounter).PanelLocation = TLEPAD.PanelLocations.PanelInside) Then
                    If cTile(intCounter).Type = TLEPAD.TileTypes.BaseBoard Or cTile(intCounter).Type = TLEPAD.TileTypes.BaseBoard_Corridor Then
                        Return True
                    End If
                End If
            Next intCounter
        End If
    End Function

    ''' <summary>
    ''' Captures pnlType into bmpPanelType at 0.85 scale with option markers hidden. DoEvents lets
    ''' the form repaint without the markers before the capture, and the markers and panel width are
    ''' restored afterwards.
    ''' </summary>
    Private Sub PicturePanelType()
        OptionCheckMarkerOff(False)

        Application.DoEvents()

        bmpPanelType = cCopy.GetFormImage(pnlType)
        bmpPanelType = cmm.ResizedBitmap("0.85", bmpPanelType)
        OptionCheckMarkerOff(True)
    End Sub
    Private Sub SavePanelBMP(filePath As String)
        Dim FullPathNameBMP As String
        Dim bmpFormat As Imaging.ImageFormat
        bmpFormat = Imaging.ImageFormat.Jpeg

        PicturePanelType()
        ' ImageFormat.Jpeg formats as "Jpeg", so the file is written as filePath followed by
        ' ".Jpeg". FileMode.Create overwrites an existing file.
        FullPathNameBMP = filePath & "." & bmpFormat.ToString
        ' Written through a .NET stream, so that a \ path is mapped under Mono as well.
        Using jpegFile As New System.IO.FileStream(FullPathNameBMP, System.IO.FileMode.Create)
            bmpPanelType.Save(jpegFile, bmpFormat)
        End Using
    End Sub


    ''' <summary>
    ''' Shows or hides the option marker of each placed tile. When any of Outsidepanel 0 to 3 is
    ''' visible, pnlType is narrowed to 245 while hiding and widened to 325 while showing.
    ''' </summary>
    Private Sub OptionCheckMarkerOff(taking As Boolean)
        Dim intItem As Integer
        For intItem = 0 To 14
            If cTile(intItem).Placed = True Then
                cTile(intItem).picOption.Visible = taking
            End If
        Next intItem

        For intItem = 0 To 3
            If Outsidepanel(intItem).Visible = True Then
                If taking = False Then
                    pnlType.Width = 245
                Else
                    pnlType.Width = 325
                End If
            End If
        Next intItem

    End Sub
    ''' <summary>
    ''' A panel counts as complete when the placed tile heights sum to at least twice the total
    ''' height minus 6. For example, a total height of 66 needs 120, so tiles summing to 114 return
    ''' False.
    ''' </summary>
    Private Function CheckIfPanelComplete() As Boolean
        Dim intItem As Integer
        Dim intPanelHeight, intTotalTileHeight As Integer
        Dim PanelFrameMinusBase As Integer

        intPanelHeight = cmm.ConvertStrToInt(lblTotalHeight.Text)

        ' For a Door the target stays 0, so the sum is skipped and the result is True. A total
        ' height of 6 also gives 0 and returns True.
        If cPanel(0).Type <> cTLEPanel.PanelTypes.Door Then 'if this isn't a door
            PanelFrameMinusBase = (intPanelHeight - 6) * 2
        End If

        If PanelFrameMinusBase Then
            For intItem = 0 To 14
                If cTile(intItem).Placed = True Then
                    intTotalTileHeight += cmm.ConvertStrToInt(ConvertTileHeight_TH_STR(cTile(intItem).TileHeight))
                End If
            Next intItem
        End If

        If intTotalTileHeight < PanelFrameMinusBase Then
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Returns True when any placed tile is a floor-flush or baseboard type. FloorTile records the
    ''' tile's own index for those tiles and -1 for other placed tiles, and entries of unplaced
    ''' tiles are left unchanged.
    ''' </summary>
    Private Function TilePlacedAtFloor() As Boolean
        'this will check to see if a baseboard is placed
        'at or below the floor line.

        Dim intCounter As Integer
        ' The scan does not stop at the first match, so FloorTile is updated for every placed
        ' tile.
        For intCounter = 0 To 14
            If (cTile(intCounter).Placed = True) Then
                Select Case cTile(intCounter).Type
                    Case TLEPAD.TileTypes.Acoustic_FloorFlush, TLEPAD.TileTypes.Fabric_FloorFlush, TLEPAD.TileTypes.BaseBoard, TLEPAD.TileTypes.Architectural_FloorFlush, _
                        TLEPAD.TileTypes.Architectural_FloorFlush_Corridor, TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor, TLEPAD.TileTypes.BaseBoard_Corridor
                        TilePlacedAtFloor = True
                        FloorTile(intCounter) = intCounter

                    Case Else
                        FloorTile(intCounter) = -1
                End Select
            End If

        Next intCounter

    End Function

    ''' <summary>
    ''' Asks for confirmation only when a previous style is recorded (nonzero), it differs from the
    ''' current style, and tiles are placed or add-on 1 is visible. Declining restores the previous
    ''' style. PrePanelFrameStyle is updated here only when no confirmation was needed.
    ''' </summary>
    Private Sub CheckChangePanelFrameStyles()
        'this will check to see if the panel frame styles changed
        'if so then it will delete all of the parts that are the stacking frame
        Dim bChanged, bCheck As Boolean
        Dim intItem, intPost As Integer

        If PrePanelFrameStyle Then
            If PrePanelFrameStyle <> cPanel(0).panelFrameStyle Then
                If TilePlaced() = True Then
                    bCheck = True
                ElseIf Outsidepanel(1).Visible = True Then
                    bCheck = True
                Else
                    bCheck = False
                End If
            Else
                bCheck = False
            End If
        Else
            bCheck = False
        End If

        If bCheck = True Then
            If MsgBox("Changing the panel frame style will result in the removal all of the placed tiles the Stacking Frame." & vbCr & vbCr & "Are you sure you want to change the panel frame style?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, STITLE) = MsgBoxResult.Yes Then
                bChanged = True
            Else
                cPanel(0).panelFrameStyle = PrePanelFrameStyle
            End If
        Else
            PrePanelFrameStyle = cPanel(0).panelFrameStyle
        End If

        ' After confirmation, every placed tile is cleared and one add-on is removed per stacked
        ' level.
        If bChanged Then
            For intItem = 0 To 14
                If cTile(intItem).Placed Then
                    ClearTile(intItem)
                End If
            Next
            If cPanel(0).StackOnCount > 0 Then
                ' The loop bound is read once at loop start, so AddOn_Remove runs exactly the
                ' original StackOnCount times.
                For intPost = 1 To cPanel(0).StackOnCount
                    AddOn_Remove()
                Next
            End If
        End If
    End Sub


End Class
