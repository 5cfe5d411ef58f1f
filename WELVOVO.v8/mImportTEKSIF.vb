''' <summary>
''' Scans TEKSIF text files, where each line is a FIELD=value pair, to answer questions about one
''' panel type: whether certain lines or items exist, and how many options or ISL=0 groups an item,
''' or the whole file, holds. Each function opens its own StreamReader and reads forward from the
''' start. Scans for a type begin at its TPN= line and stop at END=IT, END=TP, the next item, a
''' matching line or the end of the file. GetElementOptionsFromTekSif calls the two element counting
''' functions to size its arrays before a third pass, then writes the counts and group levels into
''' the shared cTile entry. AddOnExist also writes each TPN= name it passes into the shared
''' strPanelTypeName.
''' </summary>
Module mImportTEKSIF
    ''' <summary>
    ''' Returns True as soon as a line reads exactly GR=TYPES. If the file ends without one, the
    ''' result keeps its default of False.
    ''' </summary>
    Public Function TypeExist(ByVal tmpfile As String) As Boolean
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String

        tr = New System.IO.StreamReader(tmpfile)
        Do Until tr.EndOfStream
            strLine = tr.ReadLine
            If strLine = "GR=TYPES" Then
                TypeExist = True
                tr.Close()
                Exit Function
            End If
        Loop
        tr.Close()
    End Function
    ''' <summary>
    ''' Returns True when, after the TPN= line for typename, an ITP= line holds KTRXX or KTRDXX in
    ''' any case. Reaching END=TP or the end of the file first returns False.
    ''' </summary>
    Public Function ToptrimExist(ByVal filename As String, ByVal typename As String) As Boolean
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim NotEOF As Boolean

        tr = New System.IO.StreamReader(filename)
        Do Until NotEOF Or tr.EndOfStream
            strLine = tr.ReadLine
            ' InStr is 1-based, so for TPN=ABC pos is 4, strField is "TPN=" with its equals sign
            ' and strTemp is "ABC". A line with no equals sign gives pos 0, an empty field and the
            ' whole line as its value. The same split is used by every scan below.
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = typename Then
                bTypeName = True
            End If
            If bTypeName Then
                Select Case strField
                    Case "ITP="
                        Select Case UCase(strTemp)
                            Case "KTRXX", "KTRDXX"
                                NotEOF = True
                                ToptrimExist = True
                        End Select
                    Case "END="
                        If strTemp = "TP" Then
                            NotEOF = True
                        End If
                End Select
            End If
        Loop
        tr.Close()
    End Function
    ''' <summary>
    ''' Reads the THT= and TTH= values that follow the TPN= line for typename. It returns True only
    ''' when the two differ as strings and cComm.ConvertStrToInt gives a larger number for the TTH=
    ''' value.
    ''' </summary>
    Public Function AddOnExist(ByVal filename As String, ByVal typename As String) As Boolean

        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim NotEOF As Boolean
        Dim thickness As String
        Dim PanelToptrimThickness As String = ""
        Dim AddOnToptrimThickness As String = ""
        AddOnExist = False
        'Open the TEKSIF file related to the PanelType
        tr = New System.IO.StreamReader(filename)
        While Not NotEOF And Not tr.EndOfStream
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            Select Case strField
                Case "TPN="
                    ' Every TPN= line read, matching or not, overwrites the shared
                    ' strPanelTypeName. After the call it holds the last type name passed, which
                    ' is typename when that type's TTH= line comes before any later TPN= line.
                    strPanelTypeName = strTemp
                    If strTemp = typename Then
                        bTypeName = True
                    End If
            End Select

            If bTypeName Then

                Select Case strField
                    Case "THT="
                        PanelToptrimThickness = strTemp
                    Case "TTH="
                        AddOnToptrimThickness = strTemp
                        ' The first TTH= line after the match ends the scan. A THT= line is only
                        ' seen if it comes before it; otherwise PanelToptrimThickness stays empty.
                        NotEOF = True
                End Select
            End If
        End While
        tr.Close()
        Dim ic As New SelreBex.v8.cComm
        If AddOnToptrimThickness <> PanelToptrimThickness And ic.ConvertStrToInt(AddOnToptrimThickness) > ic.ConvertStrToInt(PanelToptrimThickness) Then
            AddOnExist = True
        Else
            ic = Nothing
        End If
    End Function
    ''' <summary>
    ''' Counts ISL=0 lines inside the Index-th add-on item of typename. An add-on is an ITP= value
    ''' whose text, without its last two characters, is KPOW, KPOBW, KPOBF or KPOF. Index is
    ''' 1-based, because ItemCount is raised on each such ITP= line before it is compared.
    ''' </summary>
    Public Function GetAddOnOptionGTableCountFromTekSif(ByVal fileName As String, ByVal Index As Integer, ByVal typeName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim bAddOn As Boolean
        Dim ItemCount As Integer
        Dim strTemp1 As String
        Dim end2 As Boolean
        tr = New System.IO.StreamReader(fileName)
        ' end2 is the only way out of the loop. It is set at END=IT inside the requested add-on,
        ' at IT=ITEM once ItemCount has reached Index, or once a later add-on pushes ItemCount
        ' past Index.
        While Not end2
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = typeName Then
                bTypeName = True
            End If

            If bTypeName Then
                Select Case strField
                    Case "ITP="
                        ' The last two characters are dropped before comparing, so KPOW01 and
                        ' KPOWXX both match KPOW. The comparison is case-sensitive.
                        strTemp1 = strTemp.Substring(0, strTemp.Length - 2)
                        If strTemp1 = "KPOW" Or strTemp1 = "KPOBW" _
                        Or strTemp1 = "KPOBF" Or strTemp1 = "KPOF" Then
                            bAddOn = True
                            ItemCount += 1
                        End If
                    ' Reaching IT=ITEM while inside an add-on ends that add-on, and ends the whole
                    ' scan once the requested add-on has been reached.
                    Case "IT="
                        If bAddOn Then
                            Select Case UCase(strTemp)
                                Case "ITEM"
                                    bAddOn = False
                                    If ItemCount >= Index Then end2 = True
                            End Select
                        End If
                End Select
                ' Lines count only while bAddOn is set and the current add-on is the requested
                ' one. Lines of earlier add-ons, and of other items between them, are skipped.
                If bAddOn And ItemCount = Index Then
                    Select Case strField
                        Case "ISL="
                            If strTemp = "" Then Exit Select
                            Select Case strTemp
                                Case "0"
                                    GetAddOnOptionGTableCountFromTekSif += 1
                            End Select
                        Case "END="
                            If strTemp = "IT" Then end2 = True
                    End Select
                ElseIf ItemCount > Index Then
                    end2 = True
                End If
            End If
        End While
        tr.Close()
    End Function
    ''' <summary>
    ''' Same walk as GetAddOnOptionGTableCountFromTekSif, with the same 1-based Index and add-on
    ''' test. It counts ION= lines of the requested add-on, giving its total number of options
    ''' rather than its number of ISL=0 groups.
    ''' </summary>
    Public Function GetAddOnOptionCountFromTekSif(ByVal fileName As String, ByVal index As Integer, ByVal typeName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim bAddOn As Boolean
        Dim ItemCount As Integer
        Dim strTemp1 As String
        Dim end2 As Boolean
        tr = New System.IO.StreamReader(fileName)
        While Not end2
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = typeName Then
                bTypeName = True
            End If

            If bTypeName Then
                Select Case strField
                    Case "ITP="
                        strTemp1 = strTemp.Substring(0, strTemp.Length - 2)
                        If strTemp1 = "KPOW" Or strTemp1 = "KPOBW" _
                         Or strTemp1 = "KPOBF" Or strTemp1 = "KPOF" Then
                            bAddOn = True
                            ItemCount += 1
                        End If
                    Case "IT="
                        If bAddOn Then
                            Select Case UCase(strTemp)
                                Case "ITEM"
                                    bAddOn = False
                                    If ItemCount >= index Then end2 = True
                            End Select
                        End If
                End Select
                If bAddOn And ItemCount = index Then
                    Select Case strField
                        Case "ION="
                            GetAddOnOptionCountFromTekSif += 1
                        Case "END="
                            If strTemp = "IT" Then end2 = True
                    End Select
                ElseIf ItemCount > index Then
                    end2 = True
                End If
            End If
        End While
        tr.Close()
    End Function
    ''' <summary>
    ''' Counts every ON= line in the whole file, for all types. Because strField keeps the text up
    ''' to the first equals sign, ION= lines are not counted, and a line with no equals sign gives
    ''' an empty field and is skipped.
    ''' </summary>
    Public Function GetFrameOptionCountFromTekSif(ByVal fileName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim pos As Integer
        Dim strField As String

        tr = New System.IO.StreamReader(fileName)
        ' Peek returns -1 only at the end of the stream, so this acts as the same end test as
        ' EndOfStream.
        While tr.Peek <> -1

            strLine = tr.ReadLine()
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            Select Case strField
                Case "ON="
                    GetFrameOptionCountFromTekSif += 1
            End Select
        End While
        tr.Close()
    End Function
    ''' <summary>
    ''' Counts OSL=0 lines across the whole file, whatever the type. Empty and other OSL= values add
    ''' nothing.
    ''' </summary>
    Public Function GetFrameOptionGTableCountFromTekSif(ByVal fileName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String

        tr = New System.IO.StreamReader(fileName)
        While tr.Peek <> -1
            strLine = tr.ReadLine()
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            Select Case strField
                Case "OSL="
                    If strTemp <> "" Then
                        If strTemp = "0" Then
                            GetFrameOptionGTableCountFromTekSif += 1
                        End If
                    End If
            End Select

        End While
        tr.Close()
    End Function

    ''' <summary>
    ''' Reads the options of the index-th item of typename in three passes. The two count functions
    ''' size the arrays first. This pass then records, for each ISL=0 group, how many options it
    ''' holds and stores each option's fields. Finally the counts and levels are copied into
    ''' cTile(index).
    ''' </summary>
    Public Sub GetElementOptionsFromTekSif(ByVal filename As String, ByVal index As Integer, ByVal typename As String)
        Try
            Dim count As Integer
            Dim counter As Integer
            Dim counter1 As Integer
            Dim optionCountPanTop As Integer
            Dim tr As System.IO.StreamReader
            Dim strLine As String
            Dim strTemp As String
            Dim pos As Integer
            Dim strField As String
            Dim bTypeName As Boolean
            Dim ItemCount As Integer
            Dim end2 As Boolean
            Dim strONL(,) As String
            Dim strIOG(,) As String
            Dim strISL(,) As String
            Dim strIOP(,) As String
            Dim arrONL() As Integer
            ' Both counters use the same zero-based item index as this pass. count is the item's
            ' number of ION= lines, and optionCountPanTop is its number of ISL=0 lines.
            count = GetElementOptionCountFromTekSif(filename, index, typename)
            optionCountPanTop = GetElementOptionGTableCountFromTekSif(filename, index, typename)

            ' ReDim takes upper bounds, so each dimension has one slot more than its count. Group
            ' 0 holds options met before the first ISL=0, and positions after an ISL= line start
            ' at 1.
            ReDim strONL(optionCountPanTop, count)
            ReDim strIOG(optionCountPanTop, count)
            ReDim strISL(optionCountPanTop, count)
            ReDim strIOP(optionCountPanTop, count)
            ReDim arrONL(optionCountPanTop)
            tr = New System.IO.StreamReader(filename)
            ' Starting at -1 makes the first IT=ITEM after the TPN= line item 0. Index is
            ' therefore zero-based here, unlike in the add-on functions.
            ItemCount = -1

            While end2 = False And Not tr.EndOfStream
                strLine = tr.ReadLine
                pos = InStr(strLine, "=")
                strField = strLine.Substring(0, pos)
                strTemp = strLine.Substring(pos, strLine.Length - pos)
                If strField = "TPN=" And strTemp = typename Then
                    bTypeName = True
                End If
                If bTypeName Then
                    Select Case strField
                        Case "IT="
                            If UCase(strTemp) = "ITEM" Then
                                ItemCount += 1
                            End If
                    End Select
                    If ItemCount = index Then
                        Select Case strField
                            Case "ISL="
                                ' Each ISL=0 opens a new group, and every ISL= line, whatever its
                                ' value, adds one option to the current group. For example, ISL
                                ' values 0,1,1,0,1 give arrONL(1)=3 and arrONL(2)=2, the last
                                ' position reached in each group.
                                Select Case strTemp
                                    Case "0"
                                        counter += 1
                                        counter1 = 0
                                End Select
                                counter1 += 1
                                arrONL(counter) = counter1
                            ' The IOG=, ION=, IOD= and IOP= values are stored at the (group,
                            ' position) slot of the most recent ISL= line, so they must follow
                            ' their own ISL= line to land in the right slot.
                            Case "IOG="
                                strISL(counter, counter1) = strTemp
                            Case "ION="
                                strONL(counter, counter1) = strTemp
                            Case "IOD="
                                strIOG(counter, counter1) = strTemp
                            Case "IOP="
                                strIOP(counter, counter1) = strTemp
                            Case "END="
                                If strTemp = "IT" Then end2 = True
                        End Select
                    Else
                        ' Reaching the next item ends the scan even when no END=IT line was seen.
                        If ItemCount > index Then end2 = True
                    End If
                End If
            End While

            tr.Close()
            ' The same index selects both the item in the file and the cTile entry. Values are
            ' copied only when PartNumber is neither empty nor ^; otherwise ClearTile(index) runs
            ' and what was read is not kept.
            With cTile(index)
                If .PartNumber <> "^" And .PartNumber <> "" Then
                    .TileON_Counter = count
                    .GTable_Counter = optionCountPanTop
                    ' The levels read per group replace any earlier TileON_Level values.
                    .TileON_Level = arrONL
                Else
                    ClearTile(index)
                End If
            End With

        Catch sqlException As Exception
            MsgBox(sqlException.ToString, MsgBoxStyle.Information, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Counts ION= lines in the index-th (zero-based) IT=ITEM item after the TPN= line for
    ''' TypeName. It stops at END=IT, at the next item or at the end of the file. bTypeName is never
    ''' cleared, so item numbering continues past the end of the type.
    ''' </summary>
    Public Function GetElementOptionCountFromTekSif(ByVal fileName As String, ByVal index As Integer, ByVal TypeName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim end1 As Boolean
        Dim ItemCount As Integer

        tr = New System.IO.StreamReader(fileName)
        ItemCount = -1
        While end1 = False And Not tr.EndOfStream
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = TypeName Then
                bTypeName = True
            End If
            If bTypeName = True Then
                Select Case strField
                    Case "IT="
                        If UCase(strTemp) = "ITEM" Then
                            ItemCount += 1
                        End If
                End Select
                If ItemCount = index Then
                    Select Case strField
                        Case "ION="
                            GetElementOptionCountFromTekSif += 1
                        Case "END="
                            If strTemp = "IT" Then end1 = True
                    End Select
                Else
                    If ItemCount > index Then end1 = True
                End If
            End If
        End While
        tr.Close()
    End Function
    ''' <summary>
    ''' Same item walk as GetElementOptionCountFromTekSif, but counts ISL=0 lines.
    ''' GetElementOptionsFromTekSif uses this as its number of groups.
    ''' </summary>
    Public Function GetElementOptionGTableCountFromTekSif(ByVal fileName As String, ByVal index As Integer, ByVal typeName As String) As Integer

        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim end1 As Boolean
        Dim ItemCount As Integer

        tr = New System.IO.StreamReader(fileName)
        ItemCount = -1
        While end1 = False And Not tr.EndOfStream
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = typeName Then
                bTypeName = True
            End If
            If bTypeName = True Then
                Select Case strField
                    Case "IT="
                        If UCase(strTemp) = "ITEM" Then
                            ItemCount += 1
                        End If
                End Select
                If ItemCount = index Then
                    Select Case strField
                        Case "ISL="
                            Select Case strTemp
                                Case "0"
                                    GetElementOptionGTableCountFromTekSif += 1
                            End Select
                        Case "END="
                            If strTemp = "IT" Then end1 = True
                    End Select
                Else
                    If ItemCount > index Then end1 = True
                End If
            End If
        End While
        tr.Close()
    End Function
    ''' <summary>
    ''' Counts ISL=0 lines from the first KTR or KTRD item after typename up to END=TP or the end of
    ''' the file.
    ''' </summary>
    Public Function GetTopTrimOptionGTableCountFromTekSif(ByVal fileName As String, ByVal typeName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim bTopTrim As Boolean
        Dim end2 As Boolean

        tr = New System.IO.StreamReader(fileName)
        While end2 = False And Not tr.EndOfStream
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = typeName Then
                bTypeName = True
            End If

            If bTypeName = True Then
                If strField = "ITP=" Then
                    ' Dropping the last two characters and comparing case-sensitively accepts any
                    ' two-character suffix, so KTRXX and KTR01 both match.
                    ' GetToptrimOptionCountFromTekSif accepts only KTRXX or KTRDXX.
                    If strTemp.Substring(0, strTemp.Length - 2) = "KTR" Or strTemp.Substring(0, strTemp.Length - 2) = "KTRD" Then bTopTrim = True
                End If
                If bTopTrim Then
                    Select Case strField
                        Case "ISL="
                            If strTemp = "" Then Exit Select
                            Select Case strTemp
                                Case "0"
                                    GetTopTrimOptionGTableCountFromTekSif += 1
                            End Select
                        Case "END="
                            ' END=TP is acted on only once a matching item has been seen. Until
                            ' then the scan carries on past the end of the type.
                            If strTemp = "TP" Then end2 = True
                    End Select
                End If
            End If
        End While
        tr.Close()
    End Function
    ''' <summary>
    ''' Counts ION= lines from the first KTRXX or KTRDXX item after typename up to END=TP or the end of
    ''' the file. bTopTrim is never reset, so options of any later items before END=TP are counted too.
    ''' </summary>
    Public Function GetToptrimOptionCountFromTekSif(ByVal fileName As String, ByVal typeName As String) As Integer
        Dim tr As System.IO.StreamReader
        Dim strLine As String
        Dim strTemp As String
        Dim pos As Integer
        Dim strField As String
        Dim bTypeName As Boolean
        Dim bTopTrim As Boolean
        Dim end2 As Boolean

        tr = New System.IO.StreamReader(fileName)
        While end2 = False And Not tr.EndOfStream
            strLine = tr.ReadLine
            pos = InStr(strLine, "=")
            strField = strLine.Substring(0, pos)
            strTemp = strLine.Substring(pos, strLine.Length - pos)
            If strField = "TPN=" And strTemp = typeName Then
                bTypeName = True
            End If

            If bTypeName = True Then
                Select Case strField
                    Case "ITP="
                        ' UCase makes this test case-insensitive, so ktrxx matches as well.
                        Select Case UCase(strTemp)
                            Case "KTRXX", "KTRDXX"
                                bTopTrim = True
                        End Select
                End Select
                If bTopTrim Then
                    Select Case strField
                        Case "ION="
                            GetToptrimOptionCountFromTekSif += 1
                        Case "END="
                            If strTemp = "TP" Then end2 = True
                    End Select
                End If
            End If
        End While
        tr.Close()
    End Function
End Module
