' Imports panel data for the panel builder form from a .tek-sif file, a text file of NAME=value
' lines grouped under TPN= type headers. Each import scans the file line by line: a TPN= line that
' matches typeName switches capture on, one that doesn't switches it off, and the keys in between
' fill cPanel or cTile. The base panel import makes two passes over the file: the first fills the
' frame, height and part number, and the second uses that part number to find the matching option
' block. The top trim import and the element import fill cPanel(0) and the cTile slots from the
' same kind of keyed blocks.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ' Import a new base panel from tek-sif file and assign it to cPanel
    Private Sub ImportBasePanelFrameFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        ' foundTYPE tracks whether the current line is inside the requested type's block,
        ' importFound ends each pass, and foundX marks that the option block for the panel's part
        ' number has been reached.
        Dim foundX As Boolean, foundTYPE As Boolean, importFound As Boolean
        Dim index As Integer
        ' panelIndex keeps its value from the first pass into the second, so options are stored on
        ' the same cPanel slot that the frame data went to.
        Dim frameONCount, frameONGCount, panelIndex As Integer

        ' Nothing is read or changed unless TypeExist accepts the file.
        If TypeExist(fileName) Then
            ' The option counts come from a separate scan of the file and size the option arrays
            ' before this reader is opened.
            Dim frameOptionCount As Integer = GetFrameOptionCountFromTekSif(fileName)
            Dim frameGTableCount As Integer = GetFrameOptionGTableCountFromTekSif(fileName)
            ' VB array bounds are upper bounds, so a count of 3 gives indexes 0 to 3; index 0
            ' stays unused because both counters are incremented before they are first used as
            ' indexes.
            Dim ONNum(frameGTableCount, frameOptionCount) As String
            Dim ONDia(frameGTableCount, frameOptionCount) As String
            Dim OD(frameGTableCount, frameOptionCount) As String
            Dim Prefix(frameGTableCount, frameOptionCount) As String
            Dim G_Level(frameGTableCount) As Integer
            Dim filePartnumber As String = ""
            ' The Try opens after the reader, so the Finally closes whichever reader is current,
            ' whether that is the first pass's reader or the one reopened for the second pass.
            Dim sif As New IO.StreamReader(fileName)
            Try
            Dim fileLine, fileLineName, fileLineValue As String
            Dim sifCatalogCode As String = ""
            Dim sifTFR As String = ""
            Dim sifPT As String = ""
            Dim sifTH As String = ""
            Dim sifFH As String = ""

            ' Find start where .tek-sif file contains the base panel importing data
            Do Until importFound = True
                fileLine = sif.ReadLine
                If fileLine Is Nothing Then
                    Exit Do
                End If
                ' InStr is 1-based, so for "TPN=ABC" index is 4: the name keeps the "=" ("TPN=")
                ' and the value is "ABC". With no "=", index is 0, the name becomes "" and the
                ' value is the whole line.
                index = InStr(fileLine, "=")
                fileLineName = fileLine.Substring(0, index)
                fileLineValue = fileLine.Substring(index, fileLine.Length - index)
                ' Any later TPN= line for another type turns capture off again, so keys from other
                ' types' blocks are ignored.
                If fileLineName = "TPN=" And _
                    fileLineValue = typeName Then
                    ' The combo box shows the matched type name at once; it is overwritten again
                    ' once the panel has been assigned.
                    cboTypes.Text = fileLineValue
                    foundTYPE = True
                ElseIf fileLineName = "TPN=" And _
                    fileLineValue <> typeName Then
                    foundTYPE = False
                End If

                If foundTYPE = True Then
                    ' Import TPD - Type Description
                    If fileLineName = "TPD=" Then
                        sifCatalogCode = fileLineValue
                    ElseIf fileLineName = "TFR=" Then
                        ' Import TFR and find the panel it belongs to
                        sifTFR = fileLineValue
                        ' Base frame codes reset the target to slot 0, while stack-on codes move
                        ' to the next slot. A code in neither list leaves panelIndex unchanged
                        ' from the previous TFR line.
                        Select Case fileLineValue

                            Case "2", "3", "5", "7", "8", "9", "10", "11", "12", "16", "17", "18", "21", "22", "70", "71", "72", "73"
                                panelIndex = 0

                            Case "4", "19", "86", "87"
                                panelIndex += 1
                        End Select
                        ' TMC - catalog code
                    ElseIf fileLineName = "TMC=" Then
                        sifPT = fileLineValue
                        ' THT - height
                    ElseIf fileLineName = "THT=" Then
                        ' Only the integer part of the height is kept: for "24.5", dotPosition is
                        ' 3 and Substring(0, 2) gives "24".
                        Dim dotPosition As Integer = InStr(fileLineValue, ".")
                        If dotPosition > 0 Then
                            fileLineValue = fileLineValue.Substring(0, dotPosition - 1)
                        End If
                        sifTH = fileLineValue
                        ' TTH - Total Assembly Height
                    ElseIf fileLineName = "TTH=" Then
                        Dim dotPositionTotal As Integer = InStr(fileLineValue, ".")
                        If dotPositionTotal > 0 Then
                            fileLineValue = fileLineValue.Substring(0, dotPositionTotal - 1)
                        End If
                        sifFH = fileLineValue

                        ' Assign information from sif file into cPanel
                        ' Total height must be read after Total Assembly Height
                        With cPanel(panelIndex)
                            .TypeDescription = sifCatalogCode
                            .TFR = sifTFR

                            ' This runs before .Type is read below, so the frame style derived
                            ' from TFR is in place before the part number lookup.
                            ConverteTFRtoPaneltypeFrameStyles(sifTFR, panelIndex)

                            .Index = panelIndex
                            .pHeight = ConvertPanelHeight_STR_PH(sifTH, panelIndex)
                            .pHeightTotal = ConvertPanelHeight_STR_PH(sifFH, panelIndex)

                            ' Callculate Partnumber

                            CatalogCode = sifPT
                            cboTypes.Text = strPanelTypeName
                            txtPanelTypeDescription.Text = .TypeDescription


                            ' The height passed here is the truncated THT text, and "xx" is passed
                            ' in place of the last two characters, which the second pass ignores
                            ' when matching PN= lines.
                            .PartNumber = FindPartNumber_Panel(.Type, sifTH, "xx")

                            ' Finished importing panel info
                            If panelIndex = 0 Then
                                CheckTabG(0)
                                SetBaseFrameInfo(cPanel(0).Type, True)
                                SetPanelOptionLabel()
                            Else
                                cPanel(0).AddOn_Add(cPanel(panelIndex).pHeight, cPanel(panelIndex).Type)
                                Addon_Added(panelIndex)
                            End If
                        End With

                        ' The assembly part number is rebuilt from the stack-on count for every
                        ' import, for both a base panel and an add-on.
                        AssignPanelPartnumber(cPanel(0).StackOnCount)
                        ' Only the first type block that reaches TTH= is imported; the pass stops
                        ' there.
                        importFound = True
                    End If

                End If
            Loop
            sif.Close()
            '------------------------------------------------------------------------------------------------------

            ' Find Base Panel Option Information and import it into cPanel

            importFound = False

            ' The second pass reopens the file and starts reading from the top again; once TPN=
            ' has matched, foundTYPE is never cleared in this pass.
            sif = New IO.StreamReader(fileName)
            foundTYPE = False

            Do Until importFound = True
                fileLine = sif.ReadLine
                If fileLine Is Nothing Then
                    Exit Do
                End If
                index = InStr(fileLine, "=")
                ' Unlike the first pass, a line without "=" is given an empty name and value, so
                ' it matches no key below.
                If index > 0 Then
                    fileLineName = fileLine.Substring(0, index)
                    fileLineValue = fileLine.Substring(index, fileLine.Length - index)
                Else
                    fileLineName = ""
                    fileLineValue = ""
                End If

                If fileLineName = "TPN=" And _
                    fileLineValue = typeName Then
                    foundTYPE = True
                End If

                If foundTYPE = True Then

                    If fileLineName = "PN=" Then
                        filePartnumber = cPanel(panelIndex).PartNumber
                        Try
                            ' Part numbers are compared without their last two characters:
                            ' "ABC12xx" and "ABC1207" both reduce to "ABC12" and match. If either
                            ' string is shorter than two characters or missing, Substring throws,
                            ' the Catch swallows it, and the line is simply skipped.
                            If filePartnumber.Substring(0, filePartnumber.Length - 2) = _
                                fileLineValue.Substring(0, fileLineValue.Length - 2) Then
                                foundX = True
                            End If
                        Catch
                        End Try

                    End If

                    ' Once foundX is set it stays set, so every later key in the file is processed
                    ' until TK= is reached.
                    If foundX Then
                        Select Case fileLineName
                            Case "PD="
                                'Import option prefix

                            Case "WD="
                                'Import Option Width

                            Case "PL="
                                'Import panel length

                            Case "WT="
                                'Import Panel Width total

                            Case "VO="
                                'Import Volt Option

                            Case "OSL=" ' Default base frame option = 0
                                ' Each OSL=0 line opens a new gable group: the group number goes
                                ' up by one and the option counter within it resets. For example,
                                ' OSL=0, OG=, OG=, OSL=0, OG= gives G_Level(1)=2 and G_Level(2)=1.
                                If fileLineValue = "0" Then
                                    frameONGCount += 1
                                    frameONCount = 0
                                End If

                            Case "OG=" ' Gable
                                ' OG= opens the next option in the current group; the ON=, OD= and
                                ' OP= lines that follow are stored at that same position. A group
                                ' count or option count beyond the sizes from the earlier scan
                                ' would go past the array bounds.
                                frameONCount = (frameONCount + 1)
                                G_Level(frameONGCount) = frameONCount
                                OD(frameONGCount, frameONCount) = fileLineValue
                            Case "ON="
                                ONNum(frameONGCount, frameONCount) = fileLineValue
                            Case "OD="
                                ONDia(frameONGCount, frameONCount) = fileLineValue
                            Case "OP="
                                Prefix(frameONGCount, frameONCount) = fileLineValue
                            ' TK= ends the option block and commits the results to the panel.
                            Case "TK="
                                importFound = True
                                With cPanel(panelIndex)
                                    ' The stored counters are the pre-scanned totals, not the
                                    ' counters reached while reading these lines.
                                    .FrameON_Counter = frameOptionCount
                                    .GTable_Counter = frameGTableCount
                                    ' The levels read per gable group, indexes 1 to
                                    ' frameGTableCount.
                                    .FrameON_Level = G_Level
                                    ' A panel with no frame options is always shown as incomplete
                                    ' and has Complete forced to False. Otherwise the picture
                                    ' follows the panel's own Complete value.
                                    If .FrameON_Counter > 0 Then
                                        If .Complete = True Then
                                            outsidePic(panelIndex).Image = My.Resources.Complete
                                        Else
                                            outsidePic(panelIndex).Image = My.Resources.Incomplete
                                        End If
                                    Else
                                        .Complete = False
                                        outsidePic(panelIndex).Image = My.Resources.Incomplete
                                    End If

                                End With
                        End Select
                    End If

                End If


            Loop
            Finally
                sif.Close()
            End Try
        End If
    End Sub

    Private Sub ImportBasePanelFrameFromTEKSif(ByVal fileName As String)

    End Sub
    Private Sub ImportToptrimFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        '' Read from .tek-sif
        Dim foundTYPE As Boolean
        ' importEnd stops the scan at END=TP, and importFound marks that a top trim item
        ' (ITP=KTRXX or KTRDXX) has been entered inside the type block.
        Dim importEnd As Boolean
        Dim index As Integer
        Dim TopTrimONCount As Integer
        Dim TopTrimGCount As Integer
        Dim TopTrimONGCount As Integer
        Dim TopTrimGableIndex As Integer

        Dim TopTrimONNum(,) As String
        Dim TopTrimONDia(,) As String
        Dim TopTrimOD(,) As String
        Dim TopTrimPrefix(,) As String
        Dim TopTrimG_Level() As Integer
        Dim sif As IO.StreamReader
        Dim fileLine As String, fileLineName As String, fileLineValue As String
        Dim importFound As Boolean

        If TypeExist(fileName) Then

            ' Unlike the frame counts, the top trim counts are scanned for this type only.
            TopTrimONCount = GetToptrimOptionCountFromTekSif(fileName, typeName) ' TopTrimON is a 2D array that store topTrimOptionName from .tek-sif.
            TopTrimGCount = GetTopTrimOptionGTableCountFromTekSif(fileName, typeName)
            ' These arrays are sized the same way as the frame option arrays, with upper bounds
            ' equal to the counts and index 0 left unused.
            TopTrimONNum = New String(TopTrimGCount, TopTrimONCount) {}
            TopTrimONDia = New String(TopTrimGCount, TopTrimONCount) {}
            TopTrimOD = New String(TopTrimGCount, TopTrimONCount) {}
            TopTrimPrefix = New String(TopTrimGCount, TopTrimONCount) {}
            TopTrimG_Level = New Integer(TopTrimGCount) {}

            sif = New IO.StreamReader(fileName)

            ' Inside this With block, .SpecialTopTrim refers to the base panel's top trim.
            With cPanel(0)
                Do Until importEnd = True
                    fileLine = sif.ReadLine
                    If fileLine Is Nothing Then
                        Exit Do
                    End If
                    index = InStr(fileLine, "=")
                    ' This pass has no guard for lines without "="; such a line gets an empty name
                    ' and matches no key.
                    fileLineName = fileLine.Substring(0, index)
                    fileLineValue = fileLine.Substring(index, fileLine.Length - index)
                    If fileLineName = "TPN=" And _
                        fileLineValue = typeName Then
                        foundTYPE = True
                    ElseIf fileLineName = "TPN=" And _
                        fileLineValue <> typeName Then
                        foundTYPE = False
                    End If

                    ' Import element prefix
                    If foundTYPE = True Then

                        ' Import prefix for topTrim
                        If fileLineName = "ITP=" AndAlso _
                           (UCase(fileLineValue) = "KTRXX" Or _
                           UCase(fileLineValue) = "KTRDXX") Then
                            importFound = True
                        End If

                        If importFound Then
                            Select Case fileLineName
                                Case "ITD="
                                    ' add code to import itd with special
                                Case "IXX=" ' Specials

                                    ' Any non-empty IXX= value marks the top trim as special and
                                    ' is kept as its part number; an empty value clears the flag.
                                    If fileLineValue <> "" Then
                                        .SpecialTopTrim.special = True
                                    Else
                                        .SpecialTopTrim.special = False
                                    End If
                                    .SpecialTopTrim.sPartnumber = fileLineValue
                                    ' End Of Partnumber

                                Case "INL=" ' SIF Note
                                    .SpecialTopTrim.sSIFNote = fileLineValue
                                    ' End Of SIF Note

                                Case "INE=" ' Report Note
                                    .SpecialTopTrim.sReportNote = fileLineValue
                                    ' End of Report Note

                                Case "ISL=" ' Default Top Trim Option = 0
                                    ' ISL=0 starts a new gable group, using the same grouping
                                    ' scheme as OSL= in the frame option pass.
                                    If fileLineValue = "0" Then
                                        TopTrimGableIndex = TopTrimGableIndex + 1
                                        TopTrimONGCount = 0
                                    End If

                                Case "IOG=" ' Gable
                                    TopTrimONGCount = TopTrimONGCount + 1
                                    TopTrimG_Level(TopTrimGableIndex) = TopTrimONGCount ' Get the gable level for the top trim option
                                    TopTrimOD(TopTrimGableIndex, TopTrimONGCount) = fileLineValue
                                Case "ION="
                                    TopTrimONNum(TopTrimGableIndex, TopTrimONGCount) = fileLineValue
                                Case "IOD="
                                    TopTrimONDia(TopTrimGableIndex, TopTrimONGCount) = fileLineValue
                                Case "IOP="
                                    TopTrimPrefix(TopTrimGableIndex, TopTrimONGCount) = fileLineValue
                                Case "END="
                                    ' Only END=TP stops the scan; END= lines with other values are
                                    ' ignored.
                                    If fileLineValue = "TP" Then
                                        importFound = False
                                        foundTYPE = False
                                        importEnd = True ' Stop finding for asm option
                                    End If
                            End Select

                        End If
                    End If
                Loop

                sif.Close()


                ' Top trim option data is stored only when the panel has a top trim; with TopTrim
                ' equal to N, the status picture is cleared and none of these counters are set.
                If cPanel(0).TopTrim <> cTLEPanel.PanelTopTrim.N Then
                    cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, "xx")
                    cPanel(0).TopTrimON_Counter = TopTrimONCount
                    cPanel(0).TopTrim_Gtable_Counter = TopTrimGCount
                    cPanel(0).TopTrimON_Level = TopTrimG_Level


                    If cPanel(0).TopTrimOptionComplete Then
                        picTopTrimOption.Image = My.Resources.Complete
                    Else
                        picTopTrimOption.Image = My.Resources.Incomplete
                    End If
                Else
                    picTopTrimOption.Image = Nothing
                End If

                ' The top trim part number is reassigned in both branches, including when there is
                ' no top trim.
                AssignToptrimPartnumber()
            End With
        End If
    End Sub
    Private Sub ImportElementFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        Dim foundTYPE As Boolean, importFound As Boolean
        ' elementCounter holds the cTile slot that the current item's keys are written to; it
        ' stays 0 until the first IT=ITEM line.
        Dim elementCounter As Integer
        Dim index As Integer

        Dim sif As IO.StreamReader
        Dim fileLine As String, fileLineName As String, fileLineValue As String

        '' Read from .tek-sif
        If TypeExist(fileName) Then

            sif = New IO.StreamReader(fileName)
            Do Until importFound = True
                fileLine = sif.ReadLine
                If fileLine Is Nothing Then
                    Exit Do
                End If
                index = InStr(fileLine, "=")
                If index > 0 Then
                    fileLineName = fileLine.Substring(0, index)
                    fileLineValue = fileLine.Substring(index, fileLine.Length - index)
                Else
                    fileLineName = ""
                    fileLineValue = ""
                End If

                If fileLineName = "TPN=" And _
                    fileLineValue = typeName Then
                    foundTYPE = True
                ElseIf fileLineName = "TPN=" And _
                    fileLineValue <> typeName Then
                    foundTYPE = False
                End If

                ' Import element prefix
                If foundTYPE = True Then


                    Select Case fileLineName

                        ' Each IT=ITEM line claims a free tile slot, and every key up to the next
                        ' item is written into that slot.
                        Case "IT=" 'Start import a TileElement of a panel
                            ' Find an empty slot of the new TileElement
                            If UCase(fileLineValue) = "ITEM" Then
                                elementCounter = FindAvailableTileIndex()
                                cTile(elementCounter).Index = CShort(elementCounter)
                            End If

                        Case "ITP="
                            ' Import element specification and individual setting
                            If fileLineValue <> "^" Then
                                ' The last two characters of the ITP value are stripped for setup,
                                ' and then "xx" is appended to the full value: "ABC1207" sets up
                                ' from "ABC12" and stores "ABC1207xx".
                                SetupElementFromImport(fileLineValue.Substring(0, fileLineValue.Length - 2), elementCounter)
                                cTile(elementCounter).PartNumber = fileLineValue & "xx"
                                ' End Of Part Prefix
                            Else
                                ' A "^" value is stored as the part number with no element setup.
                                cTile(elementCounter).PartNumber = "^"
                            End If

                        Case "IXX=" ' Specials
                            If fileLineValue <> "" Then
                                cTile(elementCounter).Specials.special = True
                            Else
                                cTile(elementCounter).Specials.special = False
                            End If
                            cTile(elementCounter).Specials.sPartnumber = fileLineValue
                            ' End Of Partnumber

                        Case "INL=" ' SIF Note
                            cTile(elementCounter).Specials.sSIFNote = fileLineValue
                            ' End Of SIF Note

                        Case "INE=" ' Report Note
                            cTile(elementCounter).Specials.sReportNote = fileLineValue
                            ' End of Report Note

                        Case "ITD="

                        Case "IOR="
                            ' The file value is zero-based and Level is one-based, so IOR=0 gives
                            ' Level 1; CShort throws on a non-numeric value.
                            cTile(elementCounter).Level = CShort(fileLineValue) + 1

                        Case "ISD="
                            ' The location is stored before the check below, so a side value of
                            ' "2" is converted first and then discarded together with the tile.
                            cTile(elementCounter).PanelLocation = ConvertLocation_STR_PL(fileLineValue)
                            If fileLineValue = "2" Then ' Left for base panel only
                                ' This also ends the whole scan, so no items after this one are
                                ' read.
                                importFound = True
                                ClearTile(elementCounter)
                            End If

                        Case "IHT="
                            cTile(elementCounter).TileHeight = ConvertTileHeight_STR_TH(fileLineValue)

                        Case "END="
                            If fileLineValue = "IT" Then
                                ' A tile is placed on the panel and shown only when its item block
                                ' closes with END=IT.
                                SnapTileIntoPlace(elementCounter, cTile(elementCounter).PanelLocation)
                                cTile(elementCounter).Imported = True
                                cTile(elementCounter).Visible = True
                            ElseIf fileLineValue = "TP" Then
                                importFound = True
                            End If
                    End Select
                End If
            Loop

            sif.Close()

            ' Options are read for every slot index from 0 up to the last slot claimed, including
            ' slot 0 when no item was found. Each call is given the file name and reads the file
            ' again on its own.
            For elementImportNo As Integer = 0 To elementCounter
                'Import ElementImport Options

                GetElementOptionsFromTekSif(fileName, elementImportNo, typeName)


            Next
        End If

    End Sub


End Class
