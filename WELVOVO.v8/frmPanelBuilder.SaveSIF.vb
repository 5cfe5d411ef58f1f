' Writes one or more .sif text files that list the parts of the panel being built in this form,
' one KEY=value line per field. Save_SIF picks the width or widths and the file path, then calls
' Save_SIF_Parts once per file. Save_SIF_Parts writes a ST header line, one part block per visible
' frame (SaveFrameSif), per placed tile (SaveTileSif) and for the top trim (SaveTopTrimSif), then
' a TL total line. Each part block starts with PN and ends with QT=1. All writers share the file
' number that Save_SIF takes from FreeFile, and Save_SIF closes the file after each call.
Imports SelreBex.v8
Imports WELVOVO.v8.mDeclare
Partial Public Class frmPanelBuilder
    Inherits Form
#Region "Variables"

#End Region
    ''' <summary>
    ''' Returns False when the path is empty, when a frame writer reports failure, or when an
    ''' exception is caught, and True otherwise.
    ''' </summary>
    Private Function Save_SIF_Parts(ByVal fileNumber As Integer, ByVal FileToSave As String, ByVal theWidth As Double, ByVal mc As String) As Boolean
        Try
            Dim panelIndex As Integer
            Dim Tag4 As String = ""

            ' With the flag set, width 42 gives a T4 value of 42 followed by strPanelTypeName.
            ' Otherwise T4 lines are written with nothing after the equals sign.
            If bool_TAG4 Then
                Tag4 = theWidth & strPanelTypeName
            End If

            ' The empty path is checked before the delete below, so nothing is removed when there
            ' is no target.
            If FileToSave = "" Then
                MsgBox("No file path specified to save to.", _
                MsgBoxStyle.Exclamation, "  No Save Path Specified")
                Return False
            End If
            If Dir(FileToSave) <> "" Then
                Kill(FileToSave) 'overwrites existing file
            End If
            ' Closing first frees the number in case it is still open from an earlier file, so the
            ' Output open below can reuse it.
            FileClose(fileNumber)
            FileOpen(fileNumber, FileToSave, OpenMode.Output)

            PrintLine(fileNumber, "ST" & "=ProjectPanel for Selrilia Leverage - " & cPanel(0).TypeDescription)

            'save the frames
            For panelIndex = 0 To 3
                ' Only panels 0 to 3 that are visible are written. On a False result the method
                ' returns while the file is still open, and Save_SIF closes it afterwards.
                If cPanel(panelIndex).Visible Then
                    If Not SaveFrameSif(theWidth, fileNumber, Tag4, panelIndex) Then
                        Return False
                    End If
                End If
            Next

            SaveTileSif(theWidth, fileNumber, Tag4, mc)
            SaveTopTrimSif(theWidth, fileNumber, Tag4)
            ' The TL line carries the running list price total. It is reset to zero afterwards so
            ' the next width's file starts from zero.
            PrintLine(fileNumber, "TL" & "=" & ListPriceTotal.ToString)

            ListPriceTotal = 0

        Catch ex As Exception
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save SIF File")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes one frame block only when the matching Insidepanel entry is also visible. The result
    ''' is True on every path, including after a caught exception, which is reported in a message
    ''' box.
    ''' </summary>
    Private Function SaveFrameSif(ByVal theWidth As Double, ByVal filenumber As Integer, ByVal Tag4 As String, ByVal panelIndex As Integer) As Boolean
        Try

            Dim thePanel As cTLEPanel = cPanel(panelIndex)
            'Frame
            If Insidepanel(panelIndex).Visible Then

                ' The width-specific part number is shown in the status bar in both branches. It
                ' is written to the file only for non-special frames.
                Dim full_part_number As String = FindPartNumber_Full(thePanel.PartNumber, theWidth)
                Status_Text_Icon(StatusBar, full_part_number, My.Resources.Button_Green, 1)
                Cursor = Cursors.WaitCursor

                ' A special frame writes its base part number, followed by the special's own
                ' number, description, notes and price.
                If thePanel.Special.special = True Then
                    'special
                    PrintLine(filenumber, "PN" & "=" & thePanel.PartNumber) 'print partnumber to file
                    PrintLine(filenumber, "SN" & "=" & thePanel.Special.sPartnumber)
                    PrintLine(filenumber, "PD" & "=" & thePanel.Special.sPartDescription)
                    PrintLine(filenumber, "NE" & "=" & thePanel.Special.sReportNote)
                    PrintLine(filenumber, "NL" & "=" & thePanel.Special.sSIFNote)
                    PrintLine(filenumber, "PL" & "=" & thePanel.Special.sListPrice) 'print price to file
                Else
                    PrintLine(filenumber, "PN" & "=" & full_part_number) 'print partnumber to file
                    PrintLine(filenumber, "PD" & "=")
                End If
                PrintLine(filenumber, "GC=")
                PrintLine(filenumber, "T4" & "=" & Tag4)
                ' SymmetricRail and NON_SymmetricRail match a case but write no T5 line, and
                ' neither do types not listed here.
                Select Case thePanel.Type
                    Case cTLEPanel.PanelTypes.Standard
                        PrintLine(filenumber, "T5=Standard Panel")
                    Case cTLEPanel.PanelTypes.Segmented
                        PrintLine(filenumber, "T5=Segmented Panel")
                    Case cTLEPanel.PanelTypes.SegmentedRail
                        PrintLine(filenumber, "T5=SegmentedRail Panel")
                    Case cTLEPanel.PanelTypes.Semi_Segmented
                        PrintLine(filenumber, "T5=Semi-Segmented Panel")
                    Case cTLEPanel.PanelTypes.Door
                        PrintLine(filenumber, "T5=Door")
                    Case cTLEPanel.PanelTypes.Symmetric
                        PrintLine(filenumber, "T5=Symmetric AddOn")
                    Case cTLEPanel.PanelTypes.Non_Symmetric
                        PrintLine(filenumber, "T5=non_symmentric AddOn")
                    Case cTLEPanel.PanelTypes.SymmetricRail
                    Case cTLEPanel.PanelTypes.NON_SymmetricRail
                End Select

                PrintLine(filenumber, "MC" & "=" & CatalogCode)
                PrintLine(filenumber, "QT=1")
            End If
            thePanel = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Error")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Walks the 15 tile slots and writes a block for each placed tile whose type is not one of the
    ''' eight glazed back types excluded below.
    ''' </summary>
    Private Sub SaveTileSif(ByVal theWidth As Double, ByVal fileNumber As Integer, ByVal tag4 As String, ByVal mc As String)
        Dim tileIndex As Integer
        For tileIndex = 0 To 14
            Dim atile As TLEPAD = cTile(tileIndex)
            If atile.Placed Then
                If Not (atile.Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Architectural_Glazed_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Double_Glazed_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Glazed_Back) And
        Not (atile.Type = TLEPAD.TileTypes.Glazed_Corridor_Back) Then
                    Dim full_part_number As String = FindPartNumber_Full(atile.PartNumber, theWidth)
                    Status_Text_Icon(StatusBar, full_part_number, My.Resources.Button_Green, 1)
                    Cursor = Cursors.WaitCursor

                    If atile.Specials.special = True Then
                        PrintLine(fileNumber, "PN" & "=" & atile.PartNumber)
                        PrintLine(fileNumber, "SN" & "=" & atile.Specials.sPartnumber)
                        PrintLine(fileNumber, "PD" & "=" & atile.Specials.sPartDescription)
                        PrintLine(fileNumber, "NE" & "=" & atile.Specials.sReportNote)
                        PrintLine(fileNumber, "NL" & "=" & atile.Specials.sSIFNote)
                        PrintLine(fileNumber, "PL" & "=" & atile.Specials.sListPrice)
                    Else
                        PrintLine(fileNumber, "PN" & "=" & full_part_number)
                    End If
                    PrintLine(fileNumber, "GC=")
                    PrintLine(fileNumber, "T4" & "=" & tag4)
                    If bool_TAG5_IsColor Then
                        PrintLine(fileNumber, "T5" & "=" & FindTileColorLabel(atile.ButtonColor, tileIndex))
                    Else
                        If atile.PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                            PrintLine(fileNumber, "T5" & "=" & strPanelTypeName & "I" & atile.Level)
                        Else
                            PrintLine(fileNumber, "T5" & "=" & strPanelTypeName & "O" & atile.Level)
                        End If
                    End If
                    ' Special tiles take the mc argument instead of CatalogCode. Save_SIF passes
                    ' CatalogCode for mc in both of its calls, so the value written is the same
                    ' either way.
                    If Not atile.Specials.special Then
                        PrintLine(fileNumber, "MC" & "=" & CatalogCode)
                    Else
                        PrintLine(fileNumber, "MC" & "=" & mc)
                    End If

                    PrintLine(fileNumber, "QT=1")
                End If
            End If
            atile = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Only panel 0's top trim is written, and nothing is written when its trim is N.
    ''' </summary>
    Private Sub SaveTopTrimSif(ByVal theWidth As Double, ByVal fileNumber As Integer, ByVal tag4 As String)
        With cPanel(0)
            If .TopTrim <> cTLEPanel.PanelTopTrim.N Then
                ' This part number only feeds the status bar. Both branches below write the number
                ' from FindPartNumber_TopTrim.
                Dim full_part_number As String = FindPartNumber_Full(.TopTrimPartNumber, theWidth)
                Status_Text_Icon(StatusBar, full_part_number, My.Resources.Button_Green, 1)
                Cursor = Cursors.WaitCursor

                If .SpecialTopTrim.special = True Then
                    PrintLine(fileNumber, "PN" & "=" & FindPartNumber_TopTrim(cPanel(0).TopTrim, theWidth))
                    PrintLine(fileNumber, "SN" & "=" & .SpecialTopTrim.sPartnumber)
                    PrintLine(fileNumber, "PD" & "=" & .SpecialTopTrim.sPartDescription)
                    PrintLine(fileNumber, "NE" & "=" & .SpecialTopTrim.sReportNote)
                    PrintLine(fileNumber, "NL" & "=" & .SpecialTopTrim.sSIFNote)
                    PrintLine(fileNumber, "PL" & "=" & .SpecialTopTrim.sListPrice)
                Else
                    PrintLine(fileNumber, "PN" & "=" & FindPartNumber_TopTrim(cPanel(0).TopTrim, theWidth))
                End If
                PrintLine(fileNumber, "GC=")
                PrintLine(fileNumber, "T4" & "=" & tag4)
                ' Only trims W, P and T get a T5 line.
                If .TopTrim = cTLEPanel.PanelTopTrim.W Then
                    PrintLine(fileNumber, "T5=Top Trim - Wood")
                ElseIf .TopTrim = cTLEPanel.PanelTopTrim.P Then
                    PrintLine(fileNumber, "T5=Top Trim - Metal")
                ElseIf .TopTrim = cTLEPanel.PanelTopTrim.T Then
                    PrintLine(fileNumber, "T5=Top Trim - Thick")
                End If
                PrintLine(fileNumber, "MC" & "=" & CatalogCode)
                PrintLine(fileNumber, "QT=1")
            End If
        End With
    End Sub

    ''' <summary>
    ''' A special build writes a single file at the special width. Otherwise every standard width
    ''' that passes WidthOK gets its own file in the FilePath folder.
    ''' </summary>
    Private Function Save_SIF(ByVal FilePath As String) As Boolean
        Dim ReturnVal, bFailed As Boolean
        Dim standardWidth As Integer
        Dim FileToSave As String
        Dim fileNumber As Integer = FreeFile()
        Try

            ' The file name returned here is used only in the special branch. The standard branch
            ' builds a new name for each width.
            FileToSave = KillExistingFile(FilePath, ".sif")

            Status_Text_Icon(StatusBar, "Saving SIF Files...", My.Resources.Button_Green, 0)

            If mSelriliaSpecials.MakeSpecial Then
                ' The special width is held as a string and converted to an integer before it is
                ' passed on as the width.
                ReturnVal = Save_SIF_Parts(fileNumber, FileToSave, cmm.ConvertStrToInt(mSelriliaSpecials.makeSpecialWidth), CatalogCode)
                FileClose(fileNumber)
            Else
                'Not a special
                For standardWidth = 24 To 60 Step 6
                    If WidthOK(standardWidth) Then
                        ' For example, width 36 produces FilePath\36 followed by strPanelTypeName
                        ' and .sif, so each width writes to a separate file.
                        FileToSave = FilePath & "\" & standardWidth.ToString & strPanelTypeName & ".sif"
                        Status_Text_Icon(StatusBar, "Saving " & IO.Path.GetFileName(FileToSave), My.Resources.Button_Green, 0)
                        ReturnVal = Save_SIF_Parts(fileNumber, FileToSave, standardWidth, CatalogCode)
                        ' bFailed remembers a failure at any width, because ReturnVal is
                        ' overwritten on every later width.
                        If Not ReturnVal Then bFailed = True
                    End If
                    ' The close runs on every pass, including widths that WidthOK skips, so no
                    ' file is left open between widths.
                    FileClose(fileNumber)
                Next
            End If
            Status_Text_Icon(StatusBar, "Sif files have been saved.", Nothing, 0)
        Catch ex As Exception
            FileClose(fileNumber)
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save Sif file")
            Return False
        End Try

        ' ReturnVal holds the last width written, and any earlier failed width also makes the
        ' result False. It stays False if no width passes WidthOK.
        Return ReturnVal And Not bFailed
    End Function

#Region "UI"

#End Region

End Class
