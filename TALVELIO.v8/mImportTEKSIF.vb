''' <summary>
''' Reads a line-based KEY=value text file to answer questions about one named type. It covers
''' whether the type has a top-trim or add-on block, how many options and option groups a block
''' holds, and the per-group option levels of one item. Each function opens the file again and scans
''' from the top. It splits every line at its first "=", finds the type by a TPN= line, and uses the
''' IT=ITEM, ITP= and END= markers to track the current block. GetElementOptionsFromTekSif runs the
''' two element counters first, sizes its arrays from them, then makes a third pass and writes into
''' cTile.
''' </summary>
Module mImportTEKSIF
    Public Function TypeExist(ByVal tmpfile As String) As Boolean
        Dim inputstream As New IO.StreamReader(tmpfile)

        While Not inputstream.EndOfStream
            ' Whole lines are compared exactly, so a GR=TYPES line with extra spaces or different
            ' case does not match; with no match the function returns its default False.
            If inputstream.ReadLine = "GR=TYPES" Then
                TypeExist = True
                ' Leaves the loop at the first match so the rest of the file is not read.
                GoTo start
            End If
        End While

start:
        inputstream.Close()

FinishUp:

    End Function
    ''' <summary>
    ''' Returns True when an ITP= line with value KTRXX or KTRDXX, in any case, follows the TPN=
    ''' line naming typename before an END=TP line; reaching END=TP first or the end of the file
    ''' leaves the result False.
    ''' </summary>
    Public Function ToptrimExist(ByVal filename As String, ByVal typename As String) As Boolean
        Dim inputstream As New IO.StreamReader(filename)
        ' declare a line string variable to receive each line read from disk.
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim start As Boolean
        Dim TheCharacters As String
        Dim TheData As String
        Dim finish As Boolean

        Try
        Do While Not finish
            line = inputstream.ReadLine
            If line Is Nothing Then Exit Do
            ' InStr is 1-based, so for "TPN=ABC" it gives 4; Substring(0, 4) is "TPN=" including
            ' the "=", and Substring(4, 3) is "ABC". A line without "=" gives 0, an empty key and
            ' the whole line as data.
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            ' start is never reset, so once the type is found every later line is examined until
            ' finish is set; the TPN match is exact and case-sensitive.
            If TheCharacters = "TPN=" And TheData = typename Then start = True
            If start Then
                Select Case TheCharacters
                    Case "ITP="
                        If UCase(TheData) = "KTRXX" Or UCase(TheData) = "KTRDXX" Then
                            finish = True
                            ToptrimExist = True
                        End If
                    Case "END="
                        If TheData = "TP" Then finish = True
                End Select
            End If

        Loop
        Finally
            ' Finally closes the reader whether the loop ends normally or throws.
            inputstream.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads the THT= and TTH= values of the named type and returns True only when the TTH number
    ''' is greater than the THT number. For THT=2 and TTH=5 the result is True. Equal values give
    ''' False, and so does a type that is never found, because both strings then stay empty.
    ''' </summary>
    Public Function AddOnExist(ByVal filename As String, ByVal typename As String) As Boolean
        Dim inputstream As New IO.StreamReader(filename)
        ' declare a line string variable to receive each line read from disk.
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim start As Boolean
        Dim TheCharacters As String
        Dim TheData As String
        Dim finish As Boolean
        Dim addonamount As String = ""
        Dim panelamount As String = ""

        Do While Not finish
            line = inputstream.ReadLine
            If line Is Nothing Then Exit Do
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" Then
                ' Every TPN= value seen goes into the shared strPanelTypeName, so after the scan
                ' it holds the last type name read before stopping.
                strPanelTypeName = TheData
                If TheData = typename Then start = True
            End If
            If start Then
                Select Case TheCharacters
                    Case "THT="
                        addonamount = TheData
                    Case "TTH="
                        panelamount = TheData
                        ' The first TTH= after the type starts ends the scan, so a THT= placed
                        ' after it is never read.
                        finish = True
                End Select
            End If
        Loop
        inputstream.Close()

        Dim cmm As New SelreBex.v8.cComm

        ' Both values go through cComm.ConvertStrToInt before the numeric comparison; the string
        ' inequality also rules out identical texts.
        If panelamount <> addonamount And cmm.ConvertStrToInt(panelamount) > cmm.ConvertStrToInt(addonamount) Then
            AddOnExist = True
            GoTo finishasap
        End If
        cmm = Nothing

start:
finishasap:
    End Function

    ''' <summary>
    ''' Counts option groups, meaning ISL= lines with value 0, in the Index-th add-on block of the
    ''' named type. Blocks are numbered from 1 in file order, so Index 0 returns 0.
    ''' </summary>
    Public Function GetAddOnOptionGTableCountFromTekSif(ByVal fileName As String, ByVal Index As Integer, ByVal typeName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim start As Boolean
        Dim count As Integer
        Dim ITPNumber As Integer
        Dim TypeFound As Boolean
        Dim finish As Boolean

        While Not finish
            'loop through the file looking for the GR=TYPES section
            line = reader.ReadLine
            If line Is Nothing Then Exit While
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = typeName Then TypeFound = True

            If TypeFound Then
                If TheCharacters = "ITP=" Then
                    'Count ON options
                    If TheData.Substring(0, TheData.Length - 2) = "KPOW" Or TheData.Substring(0, TheData.Length - 2) = "KPOBW" Or TheData.Substring(0, TheData.Length - 2) = "KPOBF" Or TheData.Substring(0, TheData.Length - 2) = "KPOF" Then
                        start = True
                        ITPNumber += 1
                    End If
                End If
                ' The first IT=ITEM after an add-on block has begun ends the whole scan, so add-on
                ' blocks must come before the item entries to be counted.
                If start AndAlso TheCharacters = "IT=" AndAlso UCase(TheData) = "ITEM" Then
                    'End Add-On options GTable
                    start = False
                    finish = True
                End If

                'Begin counting add-on option options
                If start And ITPNumber = Index Then

                    If TheCharacters = "ISL=" Then
                        ' ISL=0 marks the first option of a group, so each one adds one group.
                        If TheData <> "" AndAlso TheData = "0" Then count += 1
                    End If

                    ' END=IT ends the scan; any other END= value just moves on to the next line.
                    If TheCharacters = "END=" Then
                        If TheData = "IT" Then finish = True
                        GoTo start
                    End If
                ElseIf ITPNumber > Index Then
                    finish = True
                End If
            End If
start:
        End While
        reader.Close()
        GetAddOnOptionGTableCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Uses the same block tracking as GetAddOnOptionGTableCountFromTekSif, but counts every ION=
    ''' line (each option) in the Index-th add-on block instead of only the group starts.
    ''' </summary>
    Public Function GetAddOnOptionCountFromTekSif(ByVal fileName As String, ByVal index As Integer, ByVal typeName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim start As Boolean
        Dim count As Integer
        Dim ITPNumber As Integer
        Dim TypeFound As Boolean
        Dim finish As Boolean

        While Not finish
            'loop through the file looking for the GR=TYPES section
            line = reader.ReadLine
            If line Is Nothing Then Exit While
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = typeName Then TypeFound = True

            If TypeFound Then
                If TheCharacters = "ITP=" Then
                    'Count ON options
                    If TheData.Substring(0, TheData.Length - 2) = "KPOW" Or TheData.Substring(0, TheData.Length - 2) = "KPOBW" Or TheData.Substring(0, TheData.Length - 2) = "KPOBF" Or TheData.Substring(0, TheData.Length - 2) = "KPOF" Then
                        start = True
                        ITPNumber += 1
                    End If
                End If
                If start AndAlso TheCharacters = "IT=" AndAlso UCase(TheData) = "ITEM" Then
                    'End Add-On options GTable
                    start = False
                    finish = True
                End If

                'Begin counting add-on option options
                If start And ITPNumber = index Then

                    If TheCharacters = "ION=" Then
                        count += 1
                    End If

                    If TheCharacters = "END=" Then
                        If TheData = "IT" Then finish = True
                        GoTo start
                    End If
                ElseIf ITPNumber > index Then
                    finish = True
                End If
            End If
start:
        End While
        reader.Close()
        GetAddOnOptionCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Counts every line in the whole file whose key is exactly ON, with no type filter; ION= lines
    ''' do not match because the key is compared in full up to its "=".
    ''' </summary>
    Public Function GetFrameOptionCountFromTekSif(ByVal fileName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim count As Integer
        Dim line As String

        ' Peek returns -1 at end of file, so every line is read.
        While reader.Peek <> -1
            line = reader.ReadLine
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            If TheCharacters = "ON=" Then count += 1
        End While

start:
        reader.Close()
        GetFrameOptionCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Counts OSL=0 lines across the whole file, for all types, as the number of frame option
    ''' groups.
    ''' </summary>
    Public Function GetFrameOptionGTableCountFromTekSif(ByVal fileName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim count As Integer

        Do While reader.Peek <> -1
            line = reader.ReadLine
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)
            'count number of OSL options with "0" override

            If TheCharacters = "OSL=" Then
                If TheData <> "" AndAlso TheData = "0" Then
                    count += 1
                End If
            End If
        Loop

start:
        reader.Close()
        GetFrameOptionGTableCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Reads the option groups of the index-th item of the named type and stores the option count,
    ''' group count and per-group levels into cTile(index). It clears that tile instead when its
    ''' part number is "^" or empty. The item index is 0-based because ElementCounter starts at -1
    ''' and the first IT=ITEM after the type raises it to 0.
    ''' </summary>
    Public Sub GetElementOptionsFromTekSif(ByVal filename As String, ByVal index As Integer, ByVal typename As String)
        Dim gtableindex As Integer
        Dim optioncount As Integer
        Dim gtablecount As Integer
        Dim optionlevel As Integer
        Dim start As Boolean
        Dim finish As Boolean
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim line As String

        ' Both counts come from separate full passes that number items the same way, so the arrays
        ' below match the groups and options found in the pass that follows.
        optioncount = GetElementOptionCountFromTekSif(filename, index, typename)
        gtablecount = GetElementOptionGTableCountFromTekSif(filename, index, typename)

        ' VB array bounds are upper limits, so each array has indexes 0 to gtablecount and 0 to
        ' optioncount; group slots are used from 1 because gtableindex is raised before its first
        ' use.
        Dim textstring(gtablecount, optioncount) As String
        Dim ONG(gtablecount, optioncount) As String
        Dim ONP(gtablecount, optioncount) As String
        Dim ONOne(gtablecount, optioncount) As String
        Dim GTableLevel(gtablecount) As Integer
        Dim inputstream As New IO.StreamReader(filename)

        Dim ElementCounter As Integer = -1
        Do While Not finish
            line = inputstream.ReadLine
            If line Is Nothing Then Exit Do

            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = typename Then start = True
            If start Then
                If TheCharacters = "IT=" AndAlso UCase(TheData) = "ITEM" Then
                    ElementCounter += 1
                End If
                If ElementCounter = index Then
                    Select Case TheCharacters
                        ' ISL=0 begins a new group and resets its level, then every ISL line
                        ' raises the level by one, so ISL=0, ISL=1, ISL=2 leave group 1 with level
                        ' 3 in GTableLevel.
                        Case "ISL="
                            If TheData = "0" Then
                                gtableindex += 1
                                optionlevel = 0
                            End If
                            optionlevel += 1
                            GTableLevel(gtableindex) = optionlevel
                        Case "IOG="
                            ONP(gtableindex, optionlevel) = TheData
                        Case "ION="
                            textstring(gtableindex, optionlevel) = TheData
                        Case "IOD="
                            ONG(gtableindex, optionlevel) = TheData
                        Case "IOP="
                            ONOne(gtableindex, optionlevel) = TheData
                        Case "END="
                            ' END=IT closes the item; the ElseIf below also stops the scan if the
                            ' next item begins first.
                            If TheData = "IT" Then
                                finish = True
                            End If
                    End Select
                ElseIf ElementCounter > index Then
                    finish = True
                End If
            End If
        Loop
        inputstream.Close()
        With cTile(index)
            ' A part number of "^" or empty means the tile is cleared instead of receiving the
            ' counts.
            If .PartNumber <> "^" And .PartNumber <> "" Then
                .TileON_Counter = optioncount
                .GTable_Counter = gtablecount
                ' TileON_Level takes the level of each group read above, indexed by group from 1.
                .TileON_Level = GTableLevel
            Else
                ClearTile(index)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Counts the ION= lines of the index-th item (0-based, numbered by IT=ITEM lines after the
    ''' type's TPN= line). It stops at END=IT or when the next item starts, so an index past the
    ''' last item returns 0.
    ''' </summary>
    Public Function GetElementOptionCountFromTekSif(ByVal fileName As String, ByVal index As Integer, ByVal TypeName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim start As Boolean
        Dim count As Integer
        Dim ElementCounter As Integer = -1
        Dim finish As Boolean

        While Not finish
            line = reader.ReadLine
            If line Is Nothing Then Exit While
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = TypeName Then start = True

            If start Then
                If TheCharacters = "IT=" AndAlso UCase(TheData) = "ITEM" Then
                    ElementCounter += 1
                End If
                If ElementCounter = index Then
                    If TheCharacters = "ION=" Then count += 1

                    If TheCharacters = "END=" Then
                        If TheData = "IT" Then finish = True
                        GoTo start
                    End If
                ElseIf ElementCounter > index Then
                    finish = True
                End If
            End If
start:
        End While
        reader.Close()
        GetElementOptionCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Counts ISL=0 group starts in the index-th item with the same numbering and stopping rules as
    ''' GetElementOptionCountFromTekSif, which keeps the sizes given to GetElementOptionsFromTekSif
    ''' consistent.
    ''' </summary>
    Public Function GetElementOptionGTableCountFromTekSif(ByVal fileName As String, ByVal index As Integer, ByVal typeName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim start As Boolean
        Dim count As Integer
        Dim ElementCounter As Integer = -1
        Dim finish As Boolean

        While Not finish
            line = reader.ReadLine
            If line Is Nothing Then Exit While
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = typeName Then start = True
            If start Then
                If TheCharacters = "IT=" AndAlso UCase(TheData) = "ITEM" Then
                    ElementCounter += 1
                End If
                If ElementCounter = index Then
                    If TheCharacters = "ISL=" Then
                        If TheData = "0" Then count += 1
                    End If
                    If TheCharacters = "END=" Then
                        If TheData = "IT" Then finish = True
                    End If
                    GoTo start
                ElseIf ElementCounter > index Then
                    finish = True
                End If
            End If
start:
        End While
        reader.Close()
        GetElementOptionGTableCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Counts ISL=0 group starts in the top-trim block of the named type. The block begins at an
    ''' ITP= value that reads KTR or KTRD once its last two characters are removed, such as KTRXX or
    ''' KTRDXX, compared case-sensitively. It ends at END=TP.
    ''' </summary>
    Public Function GetTopTrimOptionGTableCountFromTekSif(ByVal fileName As String, ByVal typeName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim start As Boolean
        Dim count As Integer
        Dim finish As Boolean
        Dim typefound As Boolean

        While Not finish

            'loop through the file looking for the GR=TYPES section
            line = reader.ReadLine
            If line Is Nothing Then Exit While
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = typeName Then typefound = True

            If typefound Then

                If TheCharacters = "ITP=" Then
                    ' An ITP value shorter than two characters makes Substring throw
                    ' ArgumentOutOfRangeException.
                    If TheData.Substring(0, TheData.Length - 2) = "KTR" Or TheData.Substring(0, TheData.Length - 2) = "KTRD" Then
                        start = True
                    End If
                End If

                If start Then
                    If TheCharacters = "ISL=" Then
                        If TheData <> "" AndAlso TheData = "0" Then count += 1
                    End If

                    If TheCharacters = "END=" Then
                        If TheData = "TP" Then finish = True
                    End If
                    GoTo start
                End If
            End If
start:
        End While
        reader.Close()
        GetTopTrimOptionGTableCountFromTekSif = count
    End Function

    ''' <summary>
    ''' Counts ION= options in the top-trim block, which starts at ITP=KTRXX or ITP=KTRDXX in any
    ''' case, the same test ToptrimExist uses, and ends at END=TP.
    ''' </summary>
    Public Function GetToptrimOptionCountFromTekSif(ByVal fileName As String, ByVal typeName As String) As Integer
        Dim reader As New IO.StreamReader(fileName)
        Dim line As String
        Dim equalsitionoftheline As Integer
        Dim TheCharacters As String
        Dim TheData As String
        Dim start As Boolean
        Dim count As Integer
        Dim finish As Boolean
        Dim typefound As Boolean

        While Not finish

            'loop through the file looking for the GR=TYPES section
            line = reader.ReadLine
            If line Is Nothing Then Exit While
            equalsitionoftheline = InStr(line, "=")
            TheCharacters = line.Substring(0, equalsitionoftheline)
            TheData = line.Substring(equalsitionoftheline, line.Length - equalsitionoftheline)

            If TheCharacters = "TPN=" And TheData = typeName Then typefound = True

            If typefound Then

                If TheCharacters = "ITP=" AndAlso (UCase(TheData) = "KTRXX" Or UCase(TheData) = "KTRDXX") Then
                    start = True
                End If

                If start Then
                    If TheCharacters = "ION=" Then
                        count += 1
                    End If
                    If TheCharacters = "END=" AndAlso TheData = "TP" Then finish = True
                    GoTo start
                End If
            End If
start:
        End While
        reader.Close()
        GetToptrimOptionCountFromTekSif = count
    End Function
End Module
