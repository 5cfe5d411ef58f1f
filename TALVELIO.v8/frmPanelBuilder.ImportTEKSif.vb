' Imports one panel type from a SIF text file into the panel builder form. Each importer reads the
' file line by line and splits each line at its first equals sign into a key that keeps the sign,
' such as "TPN=", and the value after it. It acts only on lines that follow a "TPN=" line whose
' value equals the requested type name. The base frame importer fills cPanel(fon) and its option
' groups, the top trim importer fills the top trim data on cPanel(0), and the element importer
' places tiles in cTile. Each importer returns at once when TypeExist reports False for the file.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file in two passes. The first pass fills cPanel(fon) and ends at the matched
    ''' type's "TTH=" line. The second pass reuses that fon, finds the "PN=" line whose part number
    ''' matches the panel's, and collects its option groups until "TK=".
    ''' </summary>
    Private Sub ImportBasePanelFrameFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        If TypeExist(fileName) = False Then Return
        '--------------------------------------------------------------------
        Dim ONCount As Integer = GetFrameOptionCountFromTekSif(fileName)
        Dim gCount As Integer = GetFrameOptionGTableCountFromTekSif(fileName)

        Dim ONMaterials(gCount, ONCount) As String
        Dim ONStyle(gCount, ONCount) As String
        Dim gONLoc(gCount, ONCount) As String
        Dim ONPost(gCount, ONCount) As String
        ' Holds the number of options in each group, indexed by group number; it is the only
        ' gathered array copied onto the panel.
        Dim gONLevel(gCount) As Integer
        Dim g As Integer = 0
        Dim ON_Last As Integer = 0
        Dim fon As Integer = 0

        Dim sPartNumber As String = ""
        Dim sDesc As String = ""
        Dim sTFR As String = ""
        Dim sCatCode As String = ""
        Dim sTH As String = ""
        Dim sHS As String = ""
        '--------------------------------------------------------------------
        Dim textLine As String 'One line of text read from SIF file
        Dim fSeperator As Integer 'Position of the seperator character within textLine
        Dim iValue As String 'Value of variable in textline
        Dim iVariable As String 'Name of variable in text line
        '--------------------------------------------------------------------
        Dim streamReader As New IO.StreamReader(fileName) 'Open the Sif File
        Dim fileDone As Boolean = False
        Dim ptSW As Boolean = False
        Dim nfoundSw As Boolean = False
        '--------------------------------------------------------------------
        While fileDone = False 'Loop to end of file
            textLine = streamReader.ReadLine 'Open A line of Text from the SIF
            If textLine Is Nothing Then Exit While
            ' InStr is 1-based, so for "TPN=ABC" it returns 4: the key becomes "TPN=" including
            ' the sign, and the value "ABC" starts at index 4. A line with no sign gives an empty
            ' key and the whole line as the value.
            fSeperator = InStr(textLine, "=") 'Locate the Equals sign
            iVariable = textLine.Substring(0, fSeperator) 'Variable is From Start to Equals sign
            iValue = textLine.Substring(fSeperator, textLine.Length - fSeperator) 'Value is from Equals to End
            ' A matching "TPN=" turns capture on and any other "TPN=" turns it off, so only keys
            ' inside the requested type's block are used.
            If iVariable = "TPN=" And iValue = typeName Then
                strPanelTypeName = iValue
                nfoundSw = True
            ElseIf iVariable = "TPN=" And iValue <> typeName Then
                nfoundSw = False
            End If
            If nfoundSw = True Then
                If iVariable = "TPD=" Then
                    sDesc = iValue
                ElseIf iVariable = "TFR=" Then 'Find Frame Style
                    sTFR = iValue
                    Select Case iValue
                        ' Two-wall styles target frame slot 0, the base frame.
                        Case "2", "3", "5", "7", "8", "9", "10", "11", "12", "16", "17", "18", "21", "22", "70", "71", "72", "73" '2 Wall Styles
                            fon = 0
                        ' Outside corner styles move to the next slot, so each such style read
                        ' adds another frame after the base. Codes in neither list leave fon
                        ' unchanged.
                        Case "4", "19", "86", "87" 'Outside Corner Styles
                            fon += 1
                    End Select
                ElseIf iVariable = "TMC=" Then
                    sCatCode = iValue
                ElseIf iVariable = "THT=" Then
                    ' Keeps only the whole number, so "42.5" gives a dot at position 3 and becomes
                    ' "42".
                    Dim i As Integer = InStr(iValue, ".")
                    If i > 0 Then
                        iValue = iValue.Substring(0, i - 1)
                    End If
                    sTH = iValue
                ElseIf iVariable = "TTH=" Then 'Find Toptrim Height
                    Dim i As Integer = InStr(iValue, ".")
                    If i > 0 Then
                        iValue = iValue.Substring(0, i - 1)
                    End If
                    sHS = iValue
                    ' "TTH=" triggers the store, so the description, style, catalog and height
                    ' keys must come before it in the type's block or their earlier values are
                    ' used.
                    With cPanel(fon)
                        .TypeDescription = sDesc
                        .TFR = sTFR
                        ConverteTFRtoPaneltypeFrameStyles(sTFR, fon)
                        .Index = fon
                        .pHeight = ConvertPanelHeight_STR_PH(sTH)
                        .pHeightTotal = ConvertPanelHeight_STR_PH(sHS)
                        CatalogCode = sCatCode
                        cboTypes.Text = strPanelTypeName

                        txtPanelTypeDescription.Text = .TypeDescription

                        ' The "xx" suffix stands in for the last two characters of the part
                        ' number. The second pass matches on everything before those two
                        ' characters.
                        .PartNumber = FindPartNumber_Panel(.Type, sTH, "xx")

                        ' Slot 0 sets up the base frame. A higher slot is recorded as an add-on of
                        ' the base panel with its own height and type.
                        If fon = 0 Then 'If this is saved to Frame #0 then set the base setting for the frame
                            TABG_14.Checked = True
                            SetBaseFrameInfo(cPanel(0).Type, True, False)
                            SetPanelOptionLabel()
                        Else
                            cPanel(0).AddOn_Add(cPanel(fon).pHeight, cPanel(fon).Type)
                            AddOn_Added(fon)
                        End If

                    End With
                    ' Runs only when "TTH=" was reached. Then the first pass stops, so later types
                    ' in the file are not read.
                    AssignPanelPartnumber(cPanel(0).StackOnCount)
                    fileDone = True
                End If
            End If
        End While
        streamReader.Close() 'Close the FileB

        fileDone = False

        ' Reopens the file to read it again from the start. nfoundSw is cleared and, in this pass,
        ' never turned off by a later "TPN=" line.
        streamReader = New IO.StreamReader(fileName) 'Open the Sif File
        nfoundSw = False
        '--------------------------------------------------------------------
        While fileDone = False
            textLine = streamReader.ReadLine 'Open A line of Text from the SIF
            If textLine Is Nothing Then Exit While
            fSeperator = InStr(textLine, "=")
            ' Guards lines with no equals sign so they match no key.
            If fSeperator > 0 Then
                iVariable = textLine.Substring(0, fSeperator) 'Variable is From Start to Equals sign
                iValue = textLine.Substring(fSeperator, textLine.Length - fSeperator) 'Value is from Equals to End
            Else
                iVariable = ""
                iValue = ""
            End If
            If iVariable = "TPN=" And iValue = typeName Then
                nfoundSw = True
            End If
            If nfoundSw = True Then
                If iVariable = "PN=" Then
                    sPartNumber = cPanel(fon).PartNumber
                    Try
                        ' Compares both part numbers without their last two characters, so
                        ' "ABC12xx" and "ABC1234" match on "ABC12". A value shorter than two
                        ' characters throws, and the empty Catch treats that line as no match.
                        ' Once set, ptSW stays on for the rest of the pass.
                        If sPartNumber.Substring(0, sPartNumber.Length - 2) = iValue.Substring(0, iValue.Length - 2) Then
                            ptSW = True
                        End If
                    Catch

                    End Try
                End If
                If ptSW = True Then
                    Select Case iVariable
                        Case "PD="
                        Case "WD="
                        Case "PL="
                        Case "WT="
                        Case "VO="
                        Case "OSL=" 'Option Start Level
                            ' A start level of "0" opens a new group. Without one before the first
                            ' "OG=", options land in group 0, which is not copied to the panel.
                            If iValue = "0" Then
                                g += 1
                                ON_Last = 0
                            End If
                        ' Each option-group line adds one option to the current group and records
                        ' the running count. For example, OSL=0, OG, OG, OSL=0, OG gives group 1
                        ' two options and group 2 one.
                        Case "OG=" 'Option G-Table
                            ON_Last += 1
                            gONLevel(g) = ON_Last
                            gONLoc(g, ON_Last) = iValue
                        ' "ON=", "OD=" and "OP=" fill the slot of the option opened by the latest
                        ' "OG=".
                        Case "ON="
                            ONMaterials(g, ON_Last) = iValue
                        Case "OD="
                            ONStyle(g, ON_Last) = iValue
                        Case "OP="
                            ONPost(g, ON_Last) = iValue
                        ' The terminator key ends the second pass and copies the option counts
                        ' onto the panel.
                        Case "TK="
                            fileDone = True
                            With cPanel(fon)
                                .FrameON_Counter = ONCount
                                .GTable_Counter = gCount
                                ' ReDim discards any earlier levels on the panel before the group
                                ' counts are copied into indices 1 to gCount.
                                ReDim .FrameON_Level(gCount)
                                For GI As Integer = 1 To gCount
                                    .FrameON_Level(GI) = gONLevel(GI)
                                Next
                                ' A frame with no options is forced incomplete. Otherwise the
                                ' picture follows the panel's own Complete flag.
                                If .FrameON_Counter > 0 Then
                                    If .Complete = True Then
                                        outsidePic(fon).Image = My.Resources.Complete
                                    Else
                                        outsidePic(fon).Image = My.Resources.Incomplete
                                    End If
                                Else
                                    .Complete = False
                                    outsidePic(fon).Image = My.Resources.Incomplete
                                End If
                            End With
                    End Select
                End If
            End If
        End While
        streamReader.Close() 'Close the File
    End Sub
    ''' <summary>
    ''' Reads the top trim block of the requested type into cPanel(0). It gathers option groups the
    ''' same way as the base frame importer, using the "I"-prefixed keys.
    ''' </summary>
    Private Sub ImportToptrimFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        Dim nfoundSw As Boolean = False 'Variable to track when the data for the selected Panel has been found
        Dim fenableTopTrim As Boolean = False
        Dim toptrimInformationComplete As Boolean = False
        Dim TG As Integer = 0
        Dim TON_Last As Integer = 0
        If TypeExist(fileName) = False Then Return
        '--------------------------------------------------------------------
        With cPanel(0)
            ' These counts are taken for this type name only and size the group and option arrays
            ' below.
            Dim ONCount As Integer = GetToptrimOptionCountFromTekSif(fileName, typeName)
            Dim gCount As Integer = GetTopTrimOptionGTableCountFromTekSif(fileName, typeName)

            Dim TONMaterials(gCount, ONCount) As String
            Dim TONStyle(gCount, ONCount) As String
            Dim TONLoc(gCount, ONCount) As String
            Dim TONPost(gCount, ONCount) As String
            Dim TONLevel(gCount) As Integer

            '--------------------------------------------------------------------
            Dim textLine As String 'One line of text read from SIF file
            Dim fSeperator As Integer 'Position of the seperator character within textLine
            Dim iValue As String 'Value of variable in textline
            Dim iVariable As String 'Name of variable in text line
            '--------------------------------------------------------------------
            Dim sw As New IO.StreamReader(fileName) 'Open the Sif File
            '--------------------------------------------------------------------
            While toptrimInformationComplete = False 'Loop to end of file
                textLine = sw.ReadLine 'Open A line of Text from the SIF
                If textLine Is Nothing Then Exit While
                fSeperator = InStr(textLine, "=") 'Locate the Equals sign
                iVariable = textLine.Substring(0, fSeperator) 'Variable is From Start to Equals sign
                iValue = textLine.Substring(fSeperator, textLine.Length - fSeperator) 'Value is from Equals to End
                If iVariable = "TPN=" And iValue = typeName Then
                    nfoundSw = True
                ElseIf iVariable = "TPN=" And iValue <> typeName Then
                    nfoundSw = False
                End If
                If nfoundSw = True Then
                    ' The comparison ignores case. Keys are only acted on after this "ITP=" value
                    ' has been seen inside the type's block.
                    If iVariable = "ITP=" AndAlso UCase(iValue) = "UNTT" Then 'Find Toptrim Type
                        fenableTopTrim = True
                    End If
                    If fenableTopTrim = True Then
                        Select Case iVariable 'The Variable Name 
                            Case "ITD="
                            Case "IXX="
                                ' A non-empty special part number marks the top trim as special.
                                ' An empty one clears the flag and stores the empty string.
                                If iValue <> "" Then
                                    .SpecialTopTrim.special = True
                                Else
                                    .SpecialTopTrim.special = False
                                End If
                                .SpecialTopTrim.sPartnumber = iValue
                            Case "INL="
                                .SpecialTopTrim.sSIFNote = iValue
                            Case "INE="
                                .SpecialTopTrim.sReportNote = iValue
                            ' Same grouping as the frame options. "0" starts a new group numbered
                            ' from 1, and each "IOG=" adds an option to it.
                            Case "ISL="
                                If iValue = "0" Then
                                    TG += 1
                                    TON_Last = 0
                                End If
                            Case "IOG="
                                TON_Last += 1
                                TONLevel(TG) = TON_Last
                                TONLoc(TG, TON_Last) = iValue
                            Case "ION="
                                TONMaterials(TG, TON_Last) = iValue
                            Case "IOD="
                                TONStyle(TG, TON_Last) = iValue
                            Case "IOP="
                                TONPost(TG, TON_Last) = iValue
                            ' Only "END=TP" ends the top trim block. Any other "END=" value is
                            ' ignored here.
                            Case "END="
                                If iValue = "TP" Then
                                    nfoundSw = False
                                    fenableTopTrim = False
                                    toptrimInformationComplete = True
                                End If
                        End Select
                    End If
                End If
            End While
            sw.Close() 'Close the File

            ' Uses the top trim type already set on cPanel(0); this routine does not set it. With
            ' no top trim, the option picture is cleared instead.
            If .TopTrim <> cTDIPanel.TopTrims.None Then
                .TopTrimPartNumber = FindPartNumber_TopTrim(.TopTrim, "xx")
                .TopTrimON_Counter = ONCount
                .TopTrim_Gtable_Counter = gCount
                ' Replaces the level array and copies each group's option count into indices 1 to
                ' TopTrim_Gtable_Counter.
                ReDim .TopTrimON_Level(gCount)
                For G As Integer = 1 To .TopTrim_Gtable_Counter
                    .TopTrimON_Level(G) = TONLevel(G)
                    For ON_Loop As Integer = 1 To .TopTrimON_Level(G)
                    Next
                Next
                If .TopTrimOptionComplete = True Then
                    picTopTrimOption.Image = My.Resources.Complete
                Else
                    picTopTrimOption.Image = My.Resources.Incomplete
                End If
            Else
                picTopTrimOption.Image = Nothing
            End If
            ' Runs whether or not a top trim is present.
            AssignToptrimPartnumber()
        End With
    End Sub
    ''' <summary>
    ''' Creates a tile for each "IT=ITEM" line in the type's block, fills it from the lines that
    ''' follow, and then loads options for tile indices 0 to the last one assigned.
    ''' </summary>
    Private Sub ImportElementFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        Dim proceedSw As Boolean = False
        Dim ITSw As Boolean = False
        ' Starts at 0, so keys read before the first "IT=ITEM" write to cTile(0).
        Dim AvailableItem As Integer
        If TypeExist(fileName) = False Then Return
        '--------------------------------------------------------------------
        Dim textLine As String 'One line of text read from SIF file
        Dim fSeperator As Integer 'Position of the seperator character within textLine
        Dim iValue As String 'Value of variable in textline
        Dim iVariable As String 'Name of variable in text line
        '--------------------------------------------------------------------
        Dim sw As New IO.StreamReader(fileName) 'Open the Sif File
        '--------------------------------------------------------------------
        While ITSw = False 'Loop to end of file
            textLine = sw.ReadLine 'Open A line of Text from the SIF
            If textLine Is Nothing Then Exit While
            fSeperator = InStr(textLine, "=")
            If fSeperator > 0 Then
                iVariable = textLine.Substring(0, fSeperator) 'Variable is From Start to Equals sign
                iValue = textLine.Substring(fSeperator, textLine.Length - fSeperator) 'Value is from Equals to End
            Else
                iVariable = ""
                iValue = ""
            End If
            If iVariable = "TPN=" And iValue = typeName Then
                proceedSw = True
            ElseIf iVariable = "TPN=" And iValue <> typeName Then
                proceedSw = False
            End If
            If proceedSw = True Then
                Select Case iVariable 'The Variable Name
                    Case "IT="
                        ' The comparison ignores case. Each item takes the next free tile index,
                        ' and the keys after it fill that tile.
                        If UCase(iValue) = "ITEM" Then
                            AvailableItem = FindAvailableTileIndex()
                            cTile(AvailableItem).Index = AvailableItem
                        End If
                    Case "ITP="
                        ' "^" is stored as the part number as it is. Otherwise the value without
                        ' its last two characters sets up the element, and the part number is
                        ' stored with "xx" appended.
                        If iValue <> "^" Then
                            SetupElementFromImport(iValue.Substring(0, iValue.Length - 2), AvailableItem)
                            cTile(AvailableItem).PartNumber = iValue & "xx"
                        Else
                            cTile(AvailableItem).PartNumber = "^"
                        End If
                    Case "IXX="
                        If iValue <> "" Then
                            cTile(AvailableItem).Specials.special = True
                        Else
                            cTile(AvailableItem).Specials.special = False
                        End If
                        cTile(AvailableItem).Specials.sPartnumber = iValue
                    Case "INL="
                        cTile(AvailableItem).Specials.sSIFNote = iValue
                    Case "INE="
                        cTile(AvailableItem).Specials.sReportNote = iValue
                    Case "ITD="
                    Case "IOR="
                        ' The file's level is one lower than the tile's, so "0" becomes level 1. A
                        ' non-numeric value makes CShort throw.
                        cTile(AvailableItem).Level = CShort(iValue) + 1
                    Case "ISD="
                        cTile(AvailableItem).PanelLocation = ConvertLocation_STR_PL(iValue)
                        ' A side value of "2" ends the whole scan and clears the current tile, so
                        ' no later tiles in the block are read.
                        If iValue = "2" Then
                            ITSw = True
                            ClearTile(AvailableItem)
                        End If
                    Case "IHT="
                        cTile(AvailableItem).TileHeight = ConvertTileHeight_STR_TH(iValue)
                    ' "END=IT" finishes one tile by snapping it into its location and showing it.
                    ' "END=TP" ends the scan.
                    Case "END="
                        If iValue = "IT" Then
                            SnapTileIntoPlace(AvailableItem, cTile(AvailableItem).PanelLocation)
                            cTile(AvailableItem).Imported = True
                            cTile(AvailableItem).Visible = True
                        ElseIf iValue = "TP" Then
                            ITSw = True
                        End If
                End Select
            End If
        End While
        sw.Close() 'Close the File
        ' Loops from 0 to the last tile index assigned, which may include tiles that existed
        ' before this import.
        For AI As Integer = 0 To AvailableItem
            GetElementOptionsFromTekSif(fileName, AI, typeName)
        Next
    End Sub
End Class
