' Wraps a native catalog reader library and turns its temp-file output into shared arrays and
' fields. Callers get temp paths from TmpFile, let GetCatalogReader or GetPriceInformation fill
' them through the 32-bit or 64-bit DLL, then size storage with OptionCount and GTableCount and
' call ReadCatalogTempFile. That last call parses key=value lines into the shared PN/PD/... fields
' and the group-by-option arrays, then deletes both temp files. All results live in Shared
' members, so each read overwrites the previous one for the whole process.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Public Class cCatalogReader

    Private Const pID As Integer = 301

    Public Shared ONs(,) As String
    Public Shared ODs(,) As String
    Public Shared OGs(,) As String
    Public Shared OLs(,) As String
    Public Shared POs(,) As String
    Public Shared PN As String = ""
    Public Shared PD As String = ""
    Public Shared PL As String = ""
    Public Shared WT As String = ""
    Public Shared PZ As String = ""
    Public Shared IM As String = ""
    Public Shared CG As String = ""
    Public Shared VO As String = ""
    Public Shared ON_G_Counter() As Integer
    ''' <summary>
    ''' Closes file number 1 first so a handle left open under that number does not make FileOpen
    ''' fail; the text is followed by CRLF, CR, CRLF, and PrintLine adds one more line ending.
    ''' </summary>
    Public Shared Sub WriteOptionToTempFile(ByVal sON As String, sTempY As String)
        FileClose(1)
        FileOpen(1, sTempY, OpenMode.Output)
        PrintLine(1, sON & vbCrLf & vbCr & vbCrLf)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Always goes through the 32-bit StringBuilder entry point, so the native side can write back
    ''' into the passed buffers; Application.DoEvents then lets queued UI messages run after the
    ''' blocking native call.
    ''' </summary>
    Public Shared Sub GetCatalogReaderStringBuilder(ByVal Pm As StringBuilder, ByVal Pp As StringBuilder, ByVal sTempFileNameX As StringBuilder, ByVal sTempFileNameY As StringBuilder, Optional isProjectSpec As Boolean = False)
        cCatalogreaderdll32.CatReaderStringBuilder(Pm, Pp, sTempFileNameX, sTempFileNameY, pID)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' On a 64-bit OS the 64-bit DLL is used unless isProjectSpec is True, which forces the 32-bit
    ''' DLL; a 32-bit OS always uses the 32-bit DLL.
    ''' </summary>
    Public Shared Sub GetCatalogReader(ByVal Pm As String, ByVal Pp As String, ByVal sTempFileNameX As String, ByVal sTempFileNameY As String, Optional isProjectSpec As Boolean = False)
        Dim pT1N As StringBuilder = New StringBuilder()
        Dim pT2N As StringBuilder = New StringBuilder()

        If cWindows.Is64BitOperatingSystem = True Then
            If isProjectSpec = True Then
                cCatalogreaderdll32.CatReader(Pm, Pp, sTempFileNameX, sTempFileNameY, pID)
            Else
                ' The 64-bit export takes the ID as Int64 and two StringBuilders; here they are
                ' fresh empty builders whose contents and the returned IntPtr are discarded.
                cCatalogreaderdll64.CatReader(Pm, Pp, sTempFileNameX, sTempFileNameY, Convert.ToInt64(pID), pT1N, pT2N)
            End If
        Else
            cCatalogreaderdll32.CatReader(Pm, Pp, sTempFileNameX, sTempFileNameY, pID)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Price Info
    ''' </summary>
    Public Shared Sub GetPriceInformation(ByVal pN As String, catalogCode As String, optionsPassed As String, tempFileName As String, Optional isProjectSpc As Boolean = False)
        ' Same DLL selection as GetCatalogReader: isProjectSpc routes a 64-bit OS to the 32-bit
        ' export.
        If cWindows.Is64BitOperatingSystem = True Then
            If isProjectSpc = True Then
                cCatalogreaderdll32.PriceInfo(pN, catalogCode, optionsPassed, tempFileName, pID)
                Return
            Else
                cCatalogreaderdll64.PriceInfo(pN, catalogCode, optionsPassed, tempFileName, pID)
            End If
        Else
            cCatalogreaderdll32.PriceInfo(pN, catalogCode, optionsPassed, tempFileName, pID)
        End If
    End Sub
    ''' <summary>
    ''' GetTempFileName already creates a zero-byte file; reopening with FileMode.Create truncates
    ''' it again, and the caller owns deleting it (ReadCatalogTempFile deletes the paths it is
    ''' given).
    ''' </summary>
    Public Shared Function TmpFile() As String
        Dim tmpFN As String
        Dim FS As FileStream

        tmpFN = System.IO.Path.GetTempFileName()
        FS = New FileStream(tmpFN, FileMode.Create)
        FS.Close()
        TmpFile = tmpFN
    End Function
    ''' <summary>
    ''' Counts lines whose first three characters, upper-cased and trimmed, are "PO="; each line
    ''' must be at least three characters long or Substring throws.
    ''' </summary>
    Public Shared Function OptionCount(ByVal sTempfilenameX As String) As Integer
        Dim i As Integer
        Dim str2 As String
        Dim sr As New StreamReader(sTempfilenameX)
        Dim lineStart As String

        Do While sr.Peek <> -1
            str2 = sr.ReadLine

            ' Upper-casing makes "po=" count the same as "PO=".
            lineStart = Trim(UCase(str2.Substring(0, 3)))
            If (lineStart = "PO=") Then
                i += 1
            End If
        Loop
        sr.Close()

        Return i

    End Function
    ''' <summary>
    ''' Counts group header lines "G0=" through "G9=" case-insensitively; headers numbered 10 or
    ''' more are not counted.
    ''' </summary>
    Public Shared Function GTableCount(ByVal sTempfilenameX As String) As Integer
        Dim i As Integer
        Dim str2 As String
        Dim sr As New StreamReader(sTempfilenameX)
        Dim lineStart As String

        Do While sr.Peek <> -1
            str2 = sr.ReadLine

            lineStart = Trim(UCase(str2.Substring(0, 3)))
            For iTemp As Integer = 0 To 9
                If (lineStart = "G" + iTemp.ToString + "=") Then
                    i += 1
                End If
            Next
        Loop
        sr.Close()

        Return i

    End Function
    ''' <summary>
    ''' Fills the shared arrays from the temp file, indexed (group, option) from 1; row and column 0
    ''' stay unused. Example: lines G0=, PO=, ON=A, PO=, ON=B, G1=, PO=, ON=C give ONs(1,1)=A,
    ''' ONs(1,2)=B, ONs(2,1)=C and ON_G_Counter(1)=2, ON_G_Counter(2)=1.
    ''' </summary>
    Public Shared Sub ReadCatalogTempFile(Index As Integer, ByVal sTempfilenameX As String, ByVal sTempFileNameY As String, ByVal ON_Cnt As Integer, ByVal G_Cnt As Integer)
        Dim lineStringTrimmed As String
        Dim lineStringCountUppered As String
        Dim str2 As String

        ' Options with no group headers still need row 1, because the first PO= then opens group 1
        ' on its own.
        If ON_Cnt > 0 AndAlso G_Cnt <= 0 Then
            G_Cnt = 1
        End If

        Dim sr As New StreamReader(sTempfilenameX)

        ' ReDim bounds are inclusive, so (G_Cnt, ON_Cnt) leaves room for 1-based group and option
        ' indexes; ON_Cnt is the total PO= count, so any one group's option index fits.
        ReDim ONs(G_Cnt, ON_Cnt)
        ReDim ODs(G_Cnt, ON_Cnt)
        ReDim OGs(G_Cnt, ON_Cnt)
        ReDim OLs(G_Cnt, ON_Cnt)
        ReDim POs(G_Cnt, ON_Cnt)
        ' Preserve keeps counts from earlier reads up to the new bound, so entries for groups this
        ' file lacks may still hold old values.
        ReDim Preserve ON_G_Counter(G_Cnt)

        Dim onCnt As Integer = 0
        Dim groupNumber As Integer = 0
        Dim groupCount As Integer = 0

        Try
            Do While sr.Peek <> -1
                str2 = sr.ReadLine

                ' Text after the three-character key, trimmed; a line shorter than three
                ' characters throws here and ends the read in the Catch.
                lineStringTrimmed = Trim(str2.Substring(3))
                lineStringCountUppered = Trim(UCase(str2.Substring(0, 3)))

                If (lineStringCountUppered = "PN=") Then
                    PN = lineStringTrimmed
                ElseIf (lineStringCountUppered = "PD=") Then
                    PD = lineStringTrimmed
                ElseIf (lineStringCountUppered = "PL=") Then
                    PL = lineStringTrimmed
                ElseIf (lineStringCountUppered = "WT=") Then
                    WT = lineStringTrimmed
                ElseIf (lineStringCountUppered = "PZ=") Then
                    PZ = lineStringTrimmed
                ElseIf (lineStringCountUppered = "IM=") Then
                    IM = lineStringTrimmed
                ElseIf (lineStringCountUppered = "CG=") Then
                    CG = lineStringTrimmed
                ElseIf (lineStringCountUppered = "VO=") Then
                    VO = lineStringTrimmed
                ElseIf (lineStringCountUppered = "G" + groupCount.ToString + "=") Then
                    groupCount += 1
                    groupNumber = groupCount
                    ' Option numbering restarts at 1 in each new group.
                    onCnt = 0
                ElseIf (lineStringCountUppered = "PO=") Then
                    onCnt += 1
                    ' A PO= before any group header opens group 1 implicitly.
                    If groupNumber = 0 Then
                        groupCount += 1
                        groupNumber = groupCount
                    End If
                    ' Records the highest option index seen so far for the current group.
                    ON_G_Counter(groupNumber) = onCnt
                ElseIf (lineStringCountUppered = "OG=") Then
                    ' OG/ON/OD/OL values go to the slot opened by the most recent PO=; before any
                    ' PO= they land in row 0, column 0.
                    OGs(groupNumber, onCnt) = lineStringTrimmed
                ElseIf (lineStringCountUppered = "ON=") Then
                    ONs(groupNumber, onCnt) = lineStringTrimmed
                ElseIf (lineStringCountUppered = "OD=") Then
                    ODs(groupNumber, onCnt) = lineStringTrimmed
                ElseIf (lineStringCountUppered = "OL=") Then
                    OLs(groupNumber, onCnt) = lineStringTrimmed
                End If
            Loop

        Catch ex As Exception
            ' Any parse error only shows a message box; values already stored stay in the shared
            ' members.
            MsgBox(ex.Message, MsgBoxStyle.Information, "Reading Catalog")
        Finally
            ' Both temp files are deleted even on error, so a file can be read once; a second call
            ' with the same path throws from the StreamReader constructor, which is outside the
            ' Try.
            sr.Close()
            File.Delete(sTempfilenameX)
            File.Delete(sTempFileNameY)

        End Try

    End Sub
End Class

''' <summary>
''' Declarations for the 32-bit native library plus thin wrappers that fill its unused arguments
''' with fixed defaults.
''' </summary>
Public Class cCatalogreaderdll32
    <DllImport("CatalogReaderDll.dll")>
    Public Shared Function CatalogReader(ByVal pM As String, ByVal pP As String, ByVal pT1 As String, ByVal pT2 As String, ByVal pT3 As String, ByVal pT4 As String, ByVal pT5 As String, ByVal pZ As String, ByVal pX As String, ByVal pY As String, ByVal bF As Boolean, ByVal bS As Boolean, ByVal pI As String, ByVal nPID As Integer, ByVal bPO As Boolean, chCallSeelctMfg As String, chCallSelectPartNum As String) As Integer
    End Function
    ''' <summary>
    ''' Binds the same native export as CatalogReader but marshals StringBuilders, which lets the
    ''' native code write into the buffers.
    ''' </summary>
    <DllImport("CatalogReaderDll.dll", EntryPoint:="CatalogReader")>
    Public Shared Function CatalogReaderStringBuilder(ByVal pM As StringBuilder, ByVal pP As StringBuilder, ByVal pT1 As StringBuilder, ByVal pT2 As StringBuilder, ByVal pT3 As StringBuilder, ByVal pT4 As StringBuilder, ByVal pT5 As StringBuilder, ByVal pZ As StringBuilder, ByVal pX As StringBuilder, ByVal pY As StringBuilder, ByVal bF As Boolean, ByVal bS As Boolean, ByVal pI As StringBuilder, ByVal nPID As Integer, ByVal bPO As Boolean, chCallSeelctMfg As StringBuilder, chCallSelectPartNum As StringBuilder) As Integer
    End Function
    <DllImport("CatalogReaderDll.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function PriceInformation(ByVal chPN As String, ByVal chMFC As String,
ByVal chPZ As String, ByVal chON As String, ByVal chOD As String,
ByVal chPL As String, ByVal chPD As String, ByVal lpsTempFile As String, ByVal bUpdatePD As Boolean, ByVal nPID As Integer) As Integer
    End Function

    Public Shared Function CatReaderStringBuilder(ByVal Pm As StringBuilder, ByVal pP As StringBuilder, ByVal pX As StringBuilder, ByVal pY As StringBuilder, pID As Integer) As Integer
        ' pT1–pT5, pZ, pI and the last two arguments get empty buffers, bF and bS are False and
        ' bPO is True; only Pm, pP, pX, pY and pID come from the caller.
        Return CatalogReaderStringBuilder(Pm, pP, New StringBuilder(""), New StringBuilder(""), New StringBuilder(""), New StringBuilder(""), New StringBuilder(""), New StringBuilder(""), pX, pY, False, False, New StringBuilder(""), pID, True, New StringBuilder(""), New StringBuilder(""))
    End Function

    Public Shared Function CatReader(ByVal Pm As String, ByVal pP As String, ByVal pX As String, ByVal pY As String, pID As Integer) As Integer
        Return CatalogReader(Pm, pP, "", "", "", "", "", "", pX, pY, False, False, "", pID, True, "", "")
    End Function
    Public Shared Function PriceInfo(ByVal pN As String, catalogCode As String, optionsPassed As String, tempFileName As String, ByVal pID As Integer) As Integer
        ' Passes a fixed "1" as chPZ, the options as chON, empty chOD/chPL/chPD, and bUpdatePD
        ' True.
        Return PriceInformation(pN, catalogCode, "1", optionsPassed, "", "", "", tempFileName, True, pID)
    End Function
End Class
''' <summary>
''' 64-bit counterpart, whose CatalogReader takes an Int64 ID, returns IntPtr and takes
''' caller-supplied StringBuilders for its last two arguments.
''' </summary>
Public Class cCatalogreaderdll64
    <DllImport("CatalogReaderDll64.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function CatalogReader(ByVal pM As String, ByVal pP As String, ByVal pT1 As String, ByVal pT2 As String, ByVal pT3 As String, ByVal pT4 As String, ByVal pT5 As String, ByVal pZ As String, ByVal pX As String, ByVal pY As String, ByVal bF As Boolean, ByVal bS As Boolean, ByVal pI As String, ByVal nPID As Int64, ByVal bPO As Boolean, chCallSeelctMfg As StringBuilder, chCallSelectPartNum As StringBuilder) As IntPtr
    End Function
    <DllImport("CatalogReaderDll64.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function PriceInformation(ByVal chPN As String, ByVal chMFC As String, ByVal chPZ As String, ByVal chON As String, ByVal chOD As String, ByVal chPL As String, ByVal chPD As String, ByVal lpsTempFile As String, ByVal bUpdatePD As Boolean, ByVal nPID As Integer) As Integer
    End Function

    Public Shared Function CatReader(ByVal Pm As String, ByVal pP As String, ByVal pX As String, ByVal pY As String, ByVal pID As Int64, chCallSeelctMfg As StringBuilder, chCallSelectPartNum As StringBuilder) As IntPtr
        ' Uses the same fixed defaults as the 32-bit CatReader, except the last two buffers come
        ' from the caller.
        Return CatalogReader(Pm, pP, "", "", "", "", "", "", pX, pY, False, False, "", pID, True, chCallSeelctMfg, chCallSelectPartNum)
    End Function
    Public Shared Function PriceInfo(ByVal pN As String, catalogCode As String, optionsPassed As String, tempFileName As String, ByVal pID As Integer) As Integer
        Return PriceInformation(pN, catalogCode, "1", optionsPassed, "", "", "", tempFileName, True, pID)
    End Function
End Class
