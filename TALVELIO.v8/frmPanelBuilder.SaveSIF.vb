' Writes the panel on the form out as plain-text files with one KEY=value pair per line, using the
' Visual Basic file-number API. Save_SIF writes either one file at a special width or one file per
' accepted standard width, calling Save_SIF_Parts for each. Save_TYP_Parts writes a type
' definition followed by the same part records. Both hand the part records to SaveFrameSif,
' SaveTileSif and SaveTopTrimSif, which write to a file number the caller has already opened and
' do not open or close it. Shared form state such as cPanel, cTile, typeItem, strPanelTypeName,
' CatalogCode and ListPriceTotal supplies the data.
Imports System.IO
Imports C1.C1Excel
Imports C1.Win.Command
Imports SelreBex.v8
Imports PBPrint
Imports TALVELIO.v8.mDeclare
Imports JalmeVo.v8
Imports JalmeVo.v8.cTekTypeStructure

Partial Public Class frmPanelBuilder
    Inherits Form

#Region "Save SIF Files"

    ''' <summary>
    ''' Builds a type file: a TP header, one block per entry in typeItem, a closing top-trim item,
    ''' END=TP, and then the frame, tile and top-trim part records in the same file. Returns False
    ''' on an empty path or on any exception, and True otherwise.
    ''' </summary>
    Private Function Save_TYP_Parts(fileNumber As Integer, FileToSave As String, theWidth As Integer, MC As String) As Boolean
        Try
            Dim Tag4 As String
            ' Tag4 joins the width and the type name, so width 36 gives "36" followed by
            ' strPanelTypeName. When bool_Tag4 is off it stays unassigned and the T4 lines come
            ' out empty.
            If bool_Tag4 Then
                Tag4 = theWidth & strPanelTypeName
            End If

            If FileToSave = "" Then
                MsgBox("No file path specified to save to.", MsgBoxStyle.Exclamation, "  No Save Path Specified")
                Save_TYP_Parts = False
                Exit Function
            End If

            If File.Exists(FileToSave) Then
                Kill(FileToSave)
            End If
            ' FileOpen fails on a number that is still open, so the number is released first in
            ' case an earlier save left it open.
            FileClose(fileNumber)
            FileOpen(fileNumber, FileToSave, OpenMode.Output)

            PrintLine(fileNumber, "TP=TYPE")
            PrintLine(fileNumber, "TPN=" & strPanelTypeName)
            PrintLine(fileNumber, "TPD=" & cPanel(0).TypeDescription)
            PrintLine(fileNumber, "TMC=" & CatalogCode)
            PrintLine(fileNumber, "TMV=")
            PrintLine(fileNumber, "TME=")

            PrintLine(fileNumber, "TFR=" & cPanel(0).TFR)
            PrintLine(fileNumber, "THT=" & cPanel(0).pHeightSTR)
            PrintLine(fileNumber, "TTH=" & cmm.ConvertStrToInt(cPanel(0).pHeightTotalSTR))

            PrintLine(fileNumber, "")

            ' The upper bound is inclusive, so itemTypeCount is the last index rather than a
            ' count: a value of 3 writes the four items 0 to 3.
            For idx As Integer = 0 To typeItem.itemTypeCount

                With typeItem.iType(idx)

                    PrintLine(fileNumber, "IT=" & .IT)
                    PrintLine(fileNumber, "ITP=" & .ITP)
                    PrintLine(fileNumber, "ITD=" & .ITD)
                    If .SP.Special Then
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

                    If Not .SO Is Nothing Then
                        ' Option slots are read from index 1 up to SLCounter, and slots whose ISL
                        ' is Nothing are skipped. Each written option gets its own END line before
                        ' the item's closing END.
                        For soIDX As Integer = 1 To typeItem.SLCounter
                            If Not .SO(soIDX).ISL Is Nothing Then
                                PrintLine(fileNumber, "ISL=" & .SO(soIDX).ISL)
                                PrintLine(fileNumber, "IOG=" & .SO(soIDX).IOG)
                                PrintLine(fileNumber, "ION=" & .SO(soIDX).ION)
                                PrintLine(fileNumber, "IOD=" & .SO(soIDX).IOD)
                                PrintLine(fileNumber, "IOP=" & .SO(soIDX).IOP)
                                PrintLine(fileNumber, "END=" & .SO(soIDX).soEND)
                            End If
                        Next soIDX
                        PrintLine(fileNumber, "END=" & .itEND)
                    Else
                        PrintLine(fileNumber, "END=" & .itEND)
                    End If

                    PrintLine(fileNumber, "")

                End With
            Next idx

            ' A final item for the top trim is always appended after the listed items. When no
            ' trim is chosen, a placeholder item with fixed values is written instead.
            With cPanel(0)
                If Not .TopTrim = cTDIPanel.TopTrims.None Then

                    PrintLine(fileNumber, "IT=ITEM")
                    PrintLine(fileNumber, "ITP=" & FindPartNumber_Full(.TopTrimPartNumber, CStr(theWidth)))
                    PrintLine(fileNumber, "ITD=Top Trim")
                    If .SpecialTopTrim.special Then
                        PrintLine(fileNumber, "IXX=" & .SpecialTopTrim.sPartnumber)
                        PrintLine(fileNumber, "INL=" & .SpecialTopTrim.sSIFNote)
                        PrintLine(fileNumber, "INE=" & .SpecialTopTrim.sReportNote)
                    End If

                    ' In this line + binds tighter than &, so the level is incremented before it
                    ' is joined to the text. A panel with stacked-on parts puts the trim one level
                    ' above the top level.
                    If .StackOnCount > 0 Then
                        PrintLine(fileNumber, "IOR=" & FindTheTopLevel() + 1)
                    Else
                        PrintLine(fileNumber, "IOR=" & FindTheTopLevel())
                    End If

                    PrintLine(fileNumber, "ISD=2")
                    PrintLine(fileNumber, "IHT=4.0")
                    PrintLine(fileNumber, "IFR=")
                    PrintLine(fileNumber, "IFS=")
                    PrintLine(fileNumber, "IMG=")
                    PrintLine(fileNumber, "ICG=")
                    PrintLine(fileNumber, "END=IT")

                Else

                    PrintLine(fileNumber, "IT=ITEM")
                    PrintLine(fileNumber, "ITP=" & "~")
                    PrintLine(fileNumber, "ITD=None")
                    If .StackOnCount > 0 Then
                        PrintLine(fileNumber, "IOR=" & FindTheTopLevel() + 1)
                    Else
                        PrintLine(fileNumber, "IOR=" & FindTheTopLevel())
                    End If

                    PrintLine(fileNumber, "ISD=2")
                    PrintLine(fileNumber, "IHT=4.0")
                    PrintLine(fileNumber, "IFR=1")
                    PrintLine(fileNumber, "IFS=1")
                    PrintLine(fileNumber, "IMG=00203244")
                    PrintLine(fileNumber, "ICG=00203244")
                    PrintLine(fileNumber, "END=IT")
                End If
            End With
            ' The type section closes here, and the SIF part records follow it in the same file.
            PrintLine(fileNumber, "END=TP")
            PrintLine(fileNumber, "")
            ' Only the second panel's frame is written here, and only when it is visible. The
            ' first panel's frame record is not part of the type file.
            If Insidepanel(1).Visible Then
                SaveFrameSif(theWidth, fileNumber, Tag4, 1)
            End If
            SaveTileSif(theWidth, fileNumber, Tag4)
            SaveTopTrimSif(theWidth, fileNumber, Tag4)
            FileClose(fileNumber)

        Catch ex As Exception
            ' The file is closed on failure too, so the number is not left open for the next save.
            FileClose(fileNumber)
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save TYP File")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes the SIF output under FilePath and returns whether it succeeded. A special panel
    ''' produces one file at its own width. Otherwise there is one file per standard width that
    ''' passes WidthOK.
    ''' </summary>
    Private Function Save_SIF(FilePath As String) As Boolean
        Dim SIF As String
        Dim anyFailed As Boolean = False
        ' One free file number is taken here and reused for every width, which is why it is closed
        ' after each pass.
        Dim fileNumber As Integer = FileSystem.FreeFile
        Try
            SIF = KillExistingFile(FilePath, ".sif")

            If MakeSpecial() Then
                Save_SIF = Save_SIF_Parts(fileNumber, SIF, CInt(makeSpecialWidth()), CatalogCode)
                FileClose(fileNumber)
            Else

                ' The candidates are 24, 30, 36, and so on up to 96, which is thirteen widths.
                ' Width 42, for example, is saved as FilePath\42 followed by strPanelTypeName and
                ' ".sif".
                For idx As Integer = 24 To 96 Step 6 'changed 7/1/2024 to allow for 24" width'
                    If WidthOK(idx) Then
                        SIF = FilePath & "\" & idx & strPanelTypeName & ".sif"

                        Status_Text_Icon("Saving " & CStr(idx) & strPanelTypeName & ".sif", My.Resources.Button_Green)

                        ' Save_SIF is False if any accepted width's file failed to write. If no
                        ' width passes WidthOK, it keeps its default of False.
                        If Not Save_SIF_Parts(fileNumber, SIF, CDbl(idx), CatalogCode) Then
                            anyFailed = True
                        End If
                        Save_SIF = Not anyFailed
                    End If
                    ' This runs for every candidate width, whether or not a file was written for
                    ' it.
                    FileClose(fileNumber)
                Next

            End If

        Catch ex As Exception
            FileClose(fileNumber)
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save Sif file")
            Return False
        End Try
        Return Save_SIF
    End Function
    ''' <summary>
    ''' Writes one SIF file for one width. It deletes any existing file, writes the ST header, both
    ''' frames, the tiles and the top trim, then the TL list-price total. Returns False on an empty
    ''' path or an exception.
    ''' </summary>
    Private Function Save_SIF_Parts(fileNumber As Integer, fileToSave As String, theWidth As Double, mc As String) As Boolean
        Try
            Dim Tag4 As String = ""
            If bool_Tag4 Then
                Tag4 = theWidth & strPanelTypeName
            End If

            If fileToSave = "" Then
                MsgBox("No file path specified to save to.", MsgBoxStyle.Exclamation, "  No Save Path Specified")
                Save_SIF_Parts = False
                Exit Function
            End If
            ' Dir returns an empty string when no normal file matches, so Kill runs only when the
            ' file already exists.
            If Not Dir(fileToSave, FileAttribute.Normal) = "" Then
                Kill(fileToSave)
            End If
            FileSystem.FileClose(fileNumber)
            FileSystem.FileOpen(fileNumber, fileToSave, OpenMode.Output)
            PrintLine(fileNumber, "ST=" & cPanel(0).TypeDescription)
            ' Panels 0 and 1 are both offered, and SaveFrameSif writes each one only if its
            ' Insidepanel is visible.
            For idx = 0 To 1
                SaveFrameSif(theWidth, fileNumber, Tag4, idx)
            Next
            SaveTileSif(theWidth, fileNumber, Tag4)
            SaveTopTrimSif(theWidth, fileNumber, Tag4)
            PrintLine(fileNumber, "TL=" & ListPriceTotal.ToString)
            ' The total is cleared after it is written, so the next width's file does not carry it
            ' over.
            ListPriceTotal = 0
            FileClose(fileNumber)
        Catch ex As Exception
            FileClose(fileNumber)
            MsgBox(ex.Message, MsgBoxStyle.Information, "Save " & "sif" & " File")
            Return False
        End Try

        Save_SIF_Parts = True

    End Function

    ''' <summary>
    ''' Writes a part record for the top trim when one is chosen. A special trim adds SN, PD, NE, NL
    ''' and PL lines after PN.
    ''' </summary>
    Private Sub SaveTopTrimSif(theWidth As Double, fileNumber As Integer, tag4 As String)
        With cPanel(0)
            If Not .TopTrim = cTDIPanel.TopTrims.None Then
                Dim tempPartnumber As String = FindPartNumber_Full(.TopTrimPartNumber, CStr(theWidth))
                Cursor = Cursors.WaitCursor
                If .SpecialTopTrim.special Then
                    ' For a special trim, PN stays the standard top-trim number for this width,
                    ' while SN holds the special's part number resolved for the same width.
                    PrintLine(fileNumber, "PN=" & mPanelInfo.FindPartNumber_TopTrim(.TopTrim, CStr(theWidth)))
                    PrintLine(fileNumber, "SN=" & FindPartNumber_Full(.SpecialTopTrim.sPartnumber, CStr(theWidth)))
                    PrintLine(fileNumber, "PD=" & .SpecialTopTrim.sPartDescription)
                    PrintLine(fileNumber, "NE=" & .SpecialTopTrim.sReportNote)
                    PrintLine(fileNumber, "NL=" & .SpecialTopTrim.sSIFNote)
                    PrintLine(fileNumber, "PL=" & .SpecialTopTrim.sListPrice)
                Else
                    PrintLine(fileNumber, "PN=" & mPanelInfo.FindPartNumber_TopTrim(cPanel(0).TopTrim, CStr(theWidth)))

                End If

                PrintLine(fileNumber, "GC=")
                PrintLine(fileNumber, "T4=" & tag4)
                PrintLine(fileNumber, "T5=" & strPanelToptrimDesc)
                PrintLine(fileNumber, "MC=" & mDeclare.CatalogCode)
                PrintLine(fileNumber, "QT=" & "1")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes a part record for each of the twelve tile slots that is placed or imported. Glazed
    ''' _BK tile types are left out.
    ''' </summary>
    Private Sub SaveTileSif(theWidth As Double, fileNumber As Integer, tag4 As String)

        For idx = 0 To 11
            With cTile(idx)
                If (.Placed Or .Imported) AndAlso Not (.Type = TDIPAD.TileTypes.DoubleGlazed_BK _
                                                       Or .Type = TDIPAD.TileTypes.SingleGlazed_BK) Then

                    Dim tempPartnumber As String = FindPartNumber_Full(.PartNumber, CStr(theWidth))

                    Cursor = Cursors.WaitCursor
                    'dont' need to find special anymore- it is in partnumber full already

                    If .Specials.special Then
                        ' For a special tile, PN is the stored part number as it is, and only the
                        ' special's number in SN is resolved for the width. Non-special tiles use
                        ' the width-resolved number.
                        PrintLine(fileNumber, "PN=" & .PartNumber)
                        PrintLine(fileNumber, "SN=" & FindPartNumber_Full(.Specials.sPartnumber, CStr(theWidth)))
                        PrintLine(fileNumber, "PD=" & .Specials.sPartDescription)
                        PrintLine(fileNumber, "NE=" & .Specials.sReportNote)
                        PrintLine(fileNumber, "NL=" & .Specials.sSIFNote)
                        PrintLine(fileNumber, "PL=" & .Specials.sListPrice)
                    Else
                        PrintLine(fileNumber, "PN=" & tempPartnumber)
                    End If
                    PrintLine(fileNumber, "GC=")
                    PrintLine(fileNumber, "T4=" & tag4)

                    '"designed to handle glass, because the AllTek files don't have tile color
                    If bool_Tag5_IsColor Then
                        PrintLine(fileNumber, "T5=" & FindTileColorLabel(.ButtonColor, idx))
                    ElseIf .PanelLocation = TDIPAD.PanelLocations.PanelInside Then
                        ' The level is truncated before CInt because CInt alone rounds half to
                        ' even. With Truncate, level 3.5 gives 3 rather than 4.
                        PrintLine(fileNumber, "T5=" & strPanelTypeName & "I" & CInt(Math.Truncate(.Level)))
                    Else
                        PrintLine(fileNumber, "T5=" & strPanelTypeName & "O" & CInt(Math.Truncate(.Level)))
                    End If

                    PrintLine(fileNumber, "MC=" & mDeclare.CatalogCode)
                    PrintLine(fileNumber, "QT=" & "1")
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Writes the frame record for one panel index, and only when that panel's Insidepanel is
    ''' visible. T5 carries the panel type as text.
    ''' </summary>
    Private Sub SaveFrameSif(theWidth As Double, fileNumber As Integer, tag4 As String, panelIndex As Integer)

        If Insidepanel(panelIndex).Visible Then
            With cPanel(panelIndex)
                Dim tempPartnumber As String = FindPartNumber_Full(.PartNumber, CStr(theWidth))
                Cursor = Cursors.WaitCursor
                If .Special.special Then
                    PrintLine(fileNumber, "PN=" & .PartNumber)
                    ' Unlike the tile and top-trim records, the special frame's SN is written
                    ' without resolving it for the width.
                    PrintLine(fileNumber, "SN=" & .Special.sPartnumber)
                    PrintLine(fileNumber, "PD=" & .Special.sPartDescription)
                    PrintLine(fileNumber, "NE=" & .Special.sReportNote)
                    PrintLine(fileNumber, "NL=" & .Special.sSIFNote)
                    PrintLine(fileNumber, "PL=" & .Special.sListPrice)
                Else
                    PrintLine(fileNumber, "PN=" & tempPartnumber)
                End If
                PrintLine(fileNumber, "GC=")
                PrintLine(fileNumber, "T4=" & tag4)
                PrintLine(fileNumber, "T5=" & ConvertePanelTypeToString(cPanel(panelIndex).Type))
                PrintLine(fileNumber, "MC=" & CatalogCode)
                PrintLine(fileNumber, "QT=" & "1")
            End With
        End If
    End Sub
#End Region
End Class
