' Writes the current panel type to a .pty text file, checks whether the placed tiles fill the
' panel's height, captures the type panel as a JPEG, and hands saved panel types to the print and
' preview code. Save_PTY reads the form's shared arrays cPanel, cTile, ColorColor and ColorText
' and writes them as [PanelBuilder Info], [Panels], [Tiles] and [Color] sections of key=value
' lines through VB file number 1. DoPrint and DoPrintPreview refuse to run while newType or
' typeChanged is set, so a type must be saved before it is printed or previewed. SavePanelBMP
' calls PicturePanelType to fill bmpPanelType before writing it, and SetupPanelOptionStructure
' fills one entry of mPanelBuilder.PanelOptionPreview from the same panel and tile state.
Option Strict Off
Option Explicit On

Imports SelreBex.v8.cCalcs
Imports SelreBex.v8.cEvents
Imports SelreBex.v8.cCaptureScreen
Imports SelreBex.v8.cComm
Imports SelreBex.v8.cPanelBuilder
Imports SelreBex.v8.cSecurity

Partial Public Class frmPanelBuilder
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Returns True when the whole file is written, or when the overwrite prompt hands off to
    ''' SaveAs and SaveAs succeeds; an empty path, a declined overwrite or any exception while
    ''' writing returns False.
    ''' </summary>
    Private Function Save_PTY(ByVal ptyFilePath As String) As Boolean

        Try

            If ptyFilePath = "" Then

                MsgBox("No file path specified to save to.", MsgBoxStyle.Exclamation, "  No Save Path Specified")
                Me.Cursor = Cursors.Default
                Save_PTY = False
                Exit Function

            Else

                ' When replacing is already allowed, an existing file is deleted up front without
                ' prompting, and the write below recreates it.
                If cmm.ReplaceExistingFile Then

                    If IO.File.Exists(ptyFilePath) Then Kill(ptyFilePath) ' gets rid of file so it won't ask anymore

                Else

                    If IO.File.Exists(ptyFilePath) Then
                        If cmm.ConfirmFileOverwrite(strPanelTypeName, STITLE) Then

                            ' cmm.ReplaceExistingFile is read again after the prompt; if it is
                            ' set, the old file is deleted and the save continues below, otherwise
                            ' the save is redirected to SaveAs and its result is returned without
                            ' writing anything here.
                            If cmm.ReplaceExistingFile Then

                                Kill(ptyFilePath)  ' gets rid of file so it won't ask anymore

                            Else


                                If SaveAs() Then

                                    Save_PTY = True

                                Else

                                    Save_PTY = False

                                End If

                                Exit Function

                            End If

                        Else

                            ' Declining the overwrite leaves typeChanged as it was, because nothing
                            ' was saved.

                            Me.Cursor = Cursors.Default

                            Save_PTY = False
                            Exit Function

                        End If

                    End If

                End If

            End If

            ' The wait cursor is set before writing; the error path puts it back to the default.
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            'Open file for output. 
            FileClose(1)
            ' File number 1 is closed first in case it is still open, so this open can use that
            ' number; OpenMode.Output creates the file or truncates an existing one.
            FileOpen(1, ptyFilePath, OpenMode.Output)
            ' The status text appends .pty to the file name taken from the path.
            Status_Text_Icon("Saving " & System.IO.Path.GetFileName(ptyFilePath) & ".pty", My.Resources.Button_Green)

            ' ********** WRITE PTY FILE **********

            Dim p As cTDIPanel
            Dim b As Short
            Dim i As Integer

            ' The header and top-trim keys all come from the base panel cPanel(0); only Total
            ' Stack Height is read from cPanel(1).
            p = cPanel(0)

            ' Write to filename.
            PrintLine(1, "[PanelBuilder Info]")
            PrintLine(1, "Name=ProjectPanel for Selrilia District")
            PrintLine(1, "Version=" & strVersion)
            PrintLine(1, "Location=")
            PrintLine(1, "INI Location=" & strPathINI)
            PrintLine(1, "Panel Type=" & strPanelTypeName)
            PrintLine(1, "Panel Type Discription=" & p.TypeDescription)
            PrintLine(1, "")

            PrintLine(1, "[Panels]")
            PrintLine(1, "Base Height=" & p.pHeightSTR)
            PrintLine(1, "Total Height=" & p.pHeightTotalSTR)
            PrintLine(1, "Total Stack Height=" & cPanel(1).pHeightTotalSTR)
            PrintLine(1, "Top Trim Special=" & p.SpecialTopTrim.special)
            ' The six special top trim keys are written only when the special flag is True, so a
            ' reader must treat them as optional.
            If p.SpecialTopTrim.special = True Then
                PrintLine(1, "Top Trim Special Width=" & p.SpecialTopTrim.sWidth)
                PrintLine(1, "Top Trim Special PartDesc=" & p.SpecialTopTrim.sPartDescription)
                PrintLine(1, "Top Trim Special ReportNote=" & p.SpecialTopTrim.sReportNote)
                PrintLine(1, "Top Trim Special SifNote=" & p.SpecialTopTrim.sSIFNote)
                PrintLine(1, "Top Trim Special ListPrice=" & p.SpecialTopTrim.sListPrice)
                PrintLine(1, "Top Trim Special CustomerRequest=" & p.SpecialTopTrim.sPartnumber)
            End If


            PrintLine(1, "pTopTrim=" & p.TopTrim)

            ' pTopTrimGlass appears only for the UYTT top trim.
            If p.TopTrim = cTDIPanel.TopTrims.UYTT Then
                PrintLine(1, "pTopTrimGlass=" & p.TopTrimWithInsertGlass)
            End If

            ' b and i have not been assigned yet, so both are 0 here: the keys come out as
            ' 0_trON_Complete, 0_0_trON_Counter and 0_trGtable_Counter.
            PrintLine(1, b & "_trON_Complete=" & p.TopTrimOptionComplete.ToString)
            PrintLine(1, b & "_" & i & "_trON_Counter=" & p.TopTrimON_Counter.ToString)
            PrintLine(1, b & "_trGtable_Counter=" & p.TopTrim_Gtable_Counter.ToString)

            ' One 0_i_trON_G_Counter line is written per level, with i from 1 to
            ' TopTrim_Gtable_Counter; a counter of 2 writes levels 1 and 2, and index 0 of
            ' TopTrimON_Level is not written.
            If p.TopTrim_Gtable_Counter > 0 Then
                For i = 1 To p.TopTrim_Gtable_Counter
                    PrintLine(1, b & "_" & i & "_trON_G_Counter=" & p.TopTrimON_Level(i).ToString)
                Next
            End If

            ' The visibility of Insidepanel(b) decides whether panel b's details are written; its
            ' _Visible line is written for both panels so a reader can tell which blocks follow.
            For b = 0 To 1
                PrintLine(1, b & "_Visible=" & Insidepanel(b).Visible)

                If Insidepanel(b).Visible Then
                    With cPanel(b)
                        PrintLine(1, b & "_pHeightSTR=" & .pHeightSTR)
                        PrintLine(1, b & "_pType=" & .Type)
                        PrintLine(1, b & "_pPartNumber=" & .PartNumber)
                        PrintLine(1, b & "_pFlattened=" & .Flattened)
                        PrintLine(1, b & "_pComplete=" & .Complete)
                        PrintLine(1, b & "_pONCounter=" & .FrameON_Counter)
                        PrintLine(1, b & "_pONCounter=" & .FrameON_Counter)
                        PrintLine(1, b & "_pGtableCounter=" & .GTable_Counter)

                        If .GTable_Counter > 0 Then
                            For i = 1 To .GTable_Counter
                                ' FrameON_Level is written from index 1 to GTable_Counter, keyed
                                ' as b_i_pONGtableCounter.
                                PrintLine(1, b & "_" & i & "_pONGtableCounter=" & .FrameON_Level(i).ToString)
                            Next
                        End If
                    End With
                End If
            Next

            PrintLine(1, "")
            PrintLine(1, "[Tiles]")

            ' *** Tiles are numbered 0 to 11 ***
            For b = 0 To 11
                ' Tiles that are placed or imported are saved, except the two BK types, which
                ' write no keys at all, not even tPlaced.
                If cTile(b).Placed Or cTile(b).Imported Then
                    With cTile(b)
                        'Only if not BK flows.
                        If .Type <> TDIPAD.TileTypes.SingleGlazed_BK And .Type <> TDIPAD.TileTypes.DoubleGlazed_BK Then
                            PrintLine(1, "Tile_" & b & "_tPlaced=" & cTile(b).Placed)
                            PrintLine(1, "Tile_" & b & "_tSpecial=" & .Specials.special)
                            PrintLine(1, "Tile_" & b & "_tSpecialWidth=" & .Specials.sWidth)
                            PrintLine(1, "Tile_" & b & "_tSpecialCustomerRequest=" & .Specials.sPartnumber)
                            ' This key and tSpecialReportNote carry a space before the =, so a
                            ' reader that matches keys by exact text must include it.
                            PrintLine(1, "Tile_" & b & "_tSpecialListPrice =" & .Specials.sListPrice)
                            PrintLine(1, "Tile_" & b & "_tSpecialPartDescription=" & .Specials.sPartDescription)
                            PrintLine(1, "Tile_" & b & "_tSpecialSIFNote=" & .Specials.sSIFNote)
                            PrintLine(1, "Tile_" & b & "_tSpecialReportNote =" & .Specials.sReportNote)
                            PrintLine(1, "Tile_" & b & "_tStackOnLevel=" & .StackOnLevel)
                            ' ButtonColor is stored as an OLE color integer so it can be written
                            ' as a plain number.
                            PrintLine(1, "Tile_" & b & "_tColor=" & System.Drawing.ColorTranslator.ToOle(.ButtonColor))
                            PrintLine(1, "Tile_" & b & "_tColor_ACAD=" & .ACADColor)
                            PrintLine(1, "Tile_" & b & "_tHeightSTR=" & .HeightSTR)
                            PrintLine(1, "Tile_" & b & "_tPowerCutOut=" & .PowerOutletConfiguration)
                            PrintLine(1, "Tile_" & b & "_tPowerIntCutOut=" & .InternationalPowerCutOut)
                            PrintLine(1, "Tile_" & b & "_tPowerOrin=" & .PowerCommHrOrientation)
                            PrintLine(1, "Tile_" & b & "_tPowerOrinFD=" & .PowerCommOrientationFD)
                            PrintLine(1, "Tile_" & b & "_tPowerVertOrin=" & .VertPowerCommOrientation)
                            PrintLine(1, "Tile_" & b & "_tStretchSide=" & .StretchSide)
                            PrintLine(1, "Tile_" & b & "_tLevel=" & .Level)
                            PrintLine(1, "Tile_" & b & "_tLocationSTR=" & .PanelLocation)
                            PrintLine(1, "Tile_" & b & "_tType=" & .Type)
                            PrintLine(1, "Tile_" & b & "_tONCounter=" & .TileON_Counter)
                            PrintLine(1, "Tile_" & b & "_tGtableCounter=" & .GTable_Counter)
                            If .GTable_Counter > 0 Then
                                For i = 1 To .GTable_Counter
                                    ' Tile levels run from 1 to GTable_Counter, as for the panels
                                    ' above.
                                    PrintLine(1, "Tile_" & b & "_" & i & "_tONGtableCounter=" & .TileON_Level(i))
                                Next
                            End If
                            PrintLine(1, "Tile_" & b & "_tComplete=" & .Complete)
                        End If
                    End With
                End If
            Next

            PrintLine(1, "")
            PrintLine(1, "[Color]")

            ' Color slots 1 to 10 are written; slot 0 of ColorColor and ColorText is not saved.
            For b = 1 To 10
                PrintLine(1, "Color_" & b & "_Color=" & ColorTranslator.ToOle(ColorColor(b)))
                PrintLine(1, "Color_" & b & "_Text=" & ColorText(b))
            Next

            ' The file is closed before the list is refreshed, so the new file is complete on disk
            ' by then.
            FileClose(1)

            lstTypesList.Refresh()

            Status_Text_Icon("File saved.", Nothing)

        Catch ex As Exception
            ' Any failure while writing shows the message plus the full exception text, closes
            ' file 1 so a later save can reopen that number, and returns False; a file already
            ' opened for output may be left partly written.
            MsgBox(ex.Message & ex.ToString, MsgBoxStyle.Information, "Save Pty File")

            FileClose(1)
            Me.Cursor = Cursors.Default
            Save_PTY = False
            Exit Function
        End Try

        Save_PTY = True


    End Function
	
	''' <summary>
	''' Returns False while the placed tiles' combined height is below the limit for the panel's
	''' total height; for a height outside the four listed, maxHeight is 0, the tile loop is
	''' skipped, and since 0 &lt; 0 fails the result is True.
	''' </summary>
	Private Function CheckIfPanelComplete() As Boolean
		Dim i, maxHeight As Integer
		
		' PH_42 needs 8: four placed tiles whose converted heights are 16 give 4 × 2 = 8, which is
		' not below 8, so the panel counts as complete, while three such tiles give 6 and it does
		' not.
		Select Case mPanelInfo.TotalHeight
			Case cTDIPanel.PanelHeights.PH_29
				maxHeight = 4
			Case cTDIPanel.PanelHeights.PH_42
				maxHeight = 8
			Case cTDIPanel.PanelHeights.PH_51
				maxHeight = 10
			Case cTDIPanel.PanelHeights.PH_66
				maxHeight = 12
			Case Else
				maxHeight = 0
		End Select

        cmm.ConvertStrToInt(lblTotalHeight.Text) 'Rounds off number

        Dim currentHeight As Double

        If maxHeight <> 0 Then
            For i = 0 To 11
                ' Only Placed tiles count here; a tile that is imported but not placed adds
                ' nothing.
                If cTile(i).Placed Then
                    ' Each placed tile adds its converted height divided by 8. The / is floating
                    ' division, and the running total keeps the fraction, so 16 adds 2 while 12
                    ' adds 1.5.
                    currentHeight = currentHeight + (CInt(mTileInfo.ConvertTileHeight_TH_STR(CType(cTile(i).Height, TDIPAD.TileHeights))) / 8)
                End If
            Next i
        End If


        If currentHeight < maxHeight Then
            CheckIfPanelComplete = False
        Else
            CheckIfPanelComplete = True
        End If

    End Function
	
	''' <summary>
	''' DoEvents lets pending paint messages run before pnlType is captured, so the image reflects
	''' the current layout; the capture is then passed to cmm.ResizedBitmap with the argument 0.85
	''' and kept in bmpPanelType for SavePanelBMP.
	''' </summary>
	Private Sub PicturePanelType()

        Windows.Forms.Application.DoEvents()

        bmpPanelType = cCopy.GetFormImage(pnlType)

        bmpPanelType = cmm.ResizedBitmap("0.85", bmpPanelType)

	End Sub
	
	Private Sub SavePanelBMP(ByVal filePath As String)
		'*** Used to save a bmp or jpg of the panelbuilder for the project manager.

        Dim saveAsString As String
        Dim BmpOrPng As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg

        ' Any error in capture or writing jumps to Err_Handler, which resumes at Err_Exit, so a
        ' failed image save returns with no message.
        On Error GoTo Err_Handler

        PicturePanelType()

        ' The extension comes from ImageFormat.ToString, so a filePath of Panel1 becomes
        ' Panel1.Jpeg.
        saveAsString = filePath & "." & BmpOrPng.ToString

        ' Written through a .NET stream, so that a \ path is mapped under Mono as well.
        Using jpegFile As New System.IO.FileStream(saveAsString, System.IO.FileMode.Create)
            ' The Using block closes the stream even when Save throws, before control reaches the
            ' error handler.
            bmpPanelType.Save(jpegFile, BmpOrPng)
        End Using

Err_Exit:
		Exit Sub
		
Err_Handler: 
		Resume Err_Exit
	End Sub
	
	''' <summary>
	''' Applies showMarkers to the option marker of each placed tile, the marker picture of each
	''' visible outside panel, and the top trim marker when a top trim is chosen; markers whose
	''' owner fails its check keep their current visibility.
	''' </summary>
	Private Sub OptionCheckMarkerOff(ByVal showMarkers As Boolean)
		Dim i As Integer
		
		For i = 0 To 11
            If cTile(i).Placed Then
                cTile(i).picOption.Visible = showMarkers
            End If
        Next i

        For i = 0 To 1
            If Outsidepanel(i).Visible Then
                outsidePic(i).Visible = showMarkers
            End If
        Next i

        If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
            picTopTrimOption.Visible = showMarkers
        End If

    End Sub
	
	Private Sub DoPrint()
		
		' *** PRINTS A LIST OF PTY FILES THAT MAY HAVE OPTIONS ASSOCIATED WITH IT ***
		If (newType = False) And (typeChanged = False) Then
			' *** USES A SEPARATE REPORT FILE THAN PCB1 ***
			SelreBex.v8.cPrint.PanelTypeName = strPanelTypeName
			' cPrint.PanelTypeName is set before this call; the returned index goes into
			' SelectedListIndex, and a negative value skips SetPrintVariables.
			SelectedListIndex = cPrint.DoPrint(strTheProjectPath, My.Resources.TALVELIO)

            ' *** CHECK TO SEE IF THERE IS OPTIONS IF NO OPTIONS MARK AS LOADED. 
            If SelectedListIndex >= 0 Then

                SetPrintVariables(cPrint.TotalPanelTypeToPrint, cPrint.SelectedTypesToPrint)

            End If
        Else

            MsgBox("To print, You must save this panel type.", MsgBoxStyle.Information, STITLE)

        End If

    End Sub

    ''' <summary>
    ''' Builds entry m of mPanelBuilder.PanelOptionPreview as parallel arrays PN, OC, OD, UL, Side
    ''' and IndexLevel, one index per item that has options. Index 0 belongs to the top trim; panels
    ''' and tiles increment j before writing, so they start at 1 and slot 0 stays unset when there
    ''' is no top trim. ItemCount receives j, the highest index used: a top trim, one panel and two
    ''' tiles give entries 0 to 3 and ItemCount 3.
    ''' </summary>
    Private Sub SetupPanelOptionStructure(m As Integer)

        Dim j As Integer
        Dim i As Integer
        Dim t As Integer

        ' *** Set Panel Top Trim for count ***

        If (cPanel(0).TopTrimON_Counter > 0) And (cPanel(0).TopTrim <> cTDIPanel.TopTrims.None) Then
            ' ReDim Preserve grows the outer array to include m and each inner array to include j
            ' while keeping the entries already written.
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m)
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).PN(j)
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).OC(j)
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).OD(j)
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).UL(j)
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).Side(j)
            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).IndexLevel(j)

            With mPanelBuilder.PanelOptionPreview(m)
                .PN(j) = cPanel(0).TopTrimPartNumber
                .Side(j) = " "
                ' IndexLevel 5 marks the top trim, while panels get t + 3 (3 or 4) and tiles get
                ' their vertical position.
                .IndexLevel(j) = 5
                .OC(j) = ""
                .OD(j) = ""
                .UL(j) = ""
            End With
        End If
        ' *****************************
        ' *** Set Panels for count ***
        For t = 0 To 1
            ' Here panels are chosen by cPanel(t).Visible and tiles by Placed alone, unlike
            ' Save_PTY, which uses Insidepanel visibility and also saves imported tiles.
            If (cPanel(t).Visible) Then
                If (cPanel(t).FrameON_Counter > 0) Then
                    j = j + 1

                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m)
                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m).PN(j)
                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m).OC(j)
                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m).OD(j)
                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m).UL(j)
                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m).Side(j)
                    ReDim Preserve mPanelBuilder.PanelOptionPreview(m).IndexLevel(j)

                    With mPanelBuilder.PanelOptionPreview(m)
                        .PN(j) = cPanel(t).PartNumber
                        .Side(j) = " "
                        .IndexLevel(j) = t + 3
                        .OC(j) = ""
                        .OD(j) = ""
                        .UL(j) = ""
                    End With
                End If
            End If
        Next t
        ' *********************************
        ' ********************************
        ' *** Set tiles ***
        For i = 0 To 11
            With cTile(i)
                If (.Placed = True) Then
                    'Only if not BK flows.
                    If .Type <> TDIPAD.TileTypes.SingleGlazed_BK And .Type <> TDIPAD.TileTypes.DoubleGlazed_BK Then
                        If (.TileON_Counter > 0) Then
                            j = j + 1

                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m)
                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).PN(j)
                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).OC(j)
                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).OD(j)
                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).UL(j)
                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).Side(j)
                            ReDim Preserve mPanelBuilder.PanelOptionPreview(m).IndexLevel(j)

                            mPanelBuilder.PanelOptionPreview(m).PN(j) = cTile(i).PartNumber
                            ' Tiles are the only items given a Side, converted from their panel
                            ' location; the top trim and panels get a single space.
                            mPanelBuilder.PanelOptionPreview(m).Side(j) = ConvertTileLocation_Str(cTile(i).PanelLocation)
                            mPanelBuilder.PanelOptionPreview(m).IndexLevel(j) = cTile(i).VeritcalPosition
                            mPanelBuilder.PanelOptionPreview(m).OC(j) = ""
                            mPanelBuilder.PanelOptionPreview(m).OD(j) = ""
                            mPanelBuilder.PanelOptionPreview(m).UL(j) = ""
                        End If
                    End If
                End If
            End With
        Next i
        ' **************
        mPanelBuilder.PanelOptionPreview(m).ItemCount = j
    End Sub

    ''' <summary>
    ''' Runs only when Outsidepanel(0) is visible and the type has been saved. SelectedTypes is
    ''' rebuilt at the list's size, so every slot is cleared, and only the slot whose text equals
    ''' the type name plus .pty is filled; if no item matches, all slots stay empty.
    ''' SelectedListIndex is fixed at 1, and the last list index is passed as the total.
    ''' </summary>
    Private Sub DoPrintPreview()
		Dim i As Integer
		
		'*** USE THIS TO PREVIEW THE PANEL TYPE OPTIONS ***
		If Outsidepanel(0).Visible = True Then 'if it has options 
			If (newType = True) Or (typeChanged = True) Then
				
				MsgBox("To preview, You must save this panel type.", MsgBoxStyle.Information, "Preview")
				
			Else
				
				ReDim SelectedTypes(lstTypesList.Items.Count - 1)
				
				Dim SingelSelectedPrintItem As String
				
				SingelSelectedPrintItem = strPanelTypeName & ".pty"
				
				For i = 0 To lstTypesList.Items.Count - 1
					If SingelSelectedPrintItem = CStr(lstTypesList.Items(i)) Then
						SelectedTypes(i) = SingelSelectedPrintItem
						Exit For
					End If
				Next 
				
				SelectedListIndex = 1
				
				' DoEvents lets the form process pending messages before the print variables are
				' set.
				System.Windows.Forms.Application.DoEvents()
				
				SetPrintVariables(lstTypesList.Items.Count - 1, SelectedTypes)
				
			End If
		End If
		
	End Sub
End Class
