Option Explicit On
Imports System.IO
Imports System.Text

''' <summary>
''' Helpers shared by the panel builders and ProjectPanel: number conversion, INI files, the panel
''' type files of a project and the small dialogs of this library. Every member is shared, so callers
''' may use an instance or import the class.
''' </summary>
Public Class cComm

    ''' <summary>
    ''' Set by ConfirmFileOverwrite (the Replace choice) or by the caller; a save deletes the old
    ''' files only while it is True.
    ''' </summary>
    Public Shared Property ReplaceExistingFile As Boolean

#Region " Conversion "
    ''' <summary>
    ''' Blank or non-numeric text gives 0; "12.6" gives 13.
    ''' </summary>
    Public Shared Function ConvertStrToInt(ByVal str As String) As Integer
        If IsNumeric(str) Then Return CInt(CDbl(str))
        Return 0
    End Function

    Public Shared Function ConvertStrToShort(ByVal str As String) As Short
        If IsNumeric(str) Then Return CShort(CDbl(str))
        Return 0
    End Function

    Public Shared Function ConvertStrToDbl(ByVal str As String) As Double
        If IsNumeric(str) Then Return CDbl(str)
        Return 0
    End Function
#End Region

#Region " INI files "
    ''' <summary>
    ''' The INI file of a panel builder ("WELVOVO" gives WELVOVO.ini) lies beside this library.
    ''' </summary>
    Public Shared Function iniPath(ByVal iniFileName As String) As String
        Return Path.Combine(Path.GetDirectoryName(GetType(cComm).Assembly.Location), iniFileName & ".ini")
    End Function

    ''' <summary>
    ''' Reads Key in [Section] of the file; section and key match without regard to case. A missing
    ''' file, section or key gives DefaultValue. The value is trimmed and loses enclosing quotes.
    ''' </summary>
    Public Shared Function INI_Read(ByVal Section As String, ByVal Key As String, ByVal FilePath As String, ByVal DefaultValue As String) As String
        If FilePath = "" OrElse Not File.Exists(FilePath) Then Return DefaultValue
        Dim inSection As Boolean = False
        For Each line As String In File.ReadAllLines(FilePath, Encoding.Default)
            Dim s As String = line.Trim()
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                inSection = String.Equals(s.Substring(1, s.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso s.Contains("=") Then
                If String.Equals(s.Substring(0, s.IndexOf("=")).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                    Dim value As String = s.Substring(s.IndexOf("=") + 1).Trim()
                    If value.Length >= 2 AndAlso value.StartsWith("""") AndAlso value.EndsWith("""") Then value = value.Substring(1, value.Length - 2)
                    Return value
                End If
            End If
        Next
        Return DefaultValue
    End Function

    ''' <summary>
    ''' Writes Key=Value in [Section], replacing the key's line, or adding it at the end of the
    ''' section; a missing section is added at the end of the file, and a missing file is created.
    ''' </summary>
    Public Shared Sub INI_Write(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FilePath As String)
        Dim lines As New List(Of String)
        If File.Exists(FilePath) Then lines.AddRange(File.ReadAllLines(FilePath, Encoding.Default))
        Dim sectionAt As Integer = -1, insertAt As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim s As String = lines(i).Trim()
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                If sectionAt >= 0 Then Exit For
                If String.Equals(s.Substring(1, s.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase) Then sectionAt = i : insertAt = i + 1
            ElseIf sectionAt >= 0 AndAlso s <> "" Then
                insertAt = i + 1
                If s.Contains("=") AndAlso String.Equals(s.Substring(0, s.IndexOf("=")).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = Key & "=" & Value
                    File.WriteAllLines(FilePath, lines, Encoding.Default)
                    Exit Sub
                End If
            End If
        Next
        If sectionAt < 0 Then
            lines.Add("[" & Section & "]")
            insertAt = lines.Count
        End If
        lines.Insert(insertAt, Key & "=" & Value)
        File.WriteAllLines(FilePath, lines, Encoding.Default)
    End Sub
#End Region

#Region " Panel type files "
    ''' <summary>
    ''' Asks whether the existing panel type is replaced or saved under another name. False means
    ''' the prompt was cancelled; otherwise ReplaceExistingFile holds the choice.
    ''' </summary>
    Public Shared Function ConfirmFileOverwrite(ByVal PanelTypeName As String, ByVal Title As String) As Boolean
        Dim frm As New frmPrompt
        frm.Text = Title
        frm.lblPrompt.Text = "The panel type """ & PanelTypeName & """ already exists."
        frm.ShowDialog()
        If Cancel Then Return False
        ReplaceExistingFile = checkReplaceFile
        Return True
    End Function

    ''' <summary>
    ''' Deletes the files of one panel type: Name.pty in the project, Name.msb in 3DSYM, and in
    ''' SIFFILES Name.Jpeg and the width files such as 36Name.typ and 36Name.sif.
    ''' </summary>
    Public Shared Sub DeleteFiles(ByVal PanelTypeName As String, ByVal ProjectPath As String, ByVal Sym3DPath As String, ByVal SIFPath As String)
        Dim targets As New List(Of String) From {ProjectPath & "\" & PanelTypeName & ".pty", Sym3DPath & "\" & PanelTypeName & ".msb", SIFPath & "\" & PanelTypeName & ".Jpeg"}
        If Directory.Exists(SIFPath) Then
            Dim widthFile As New System.Text.RegularExpressions.Regex("^[0-9.]+" & System.Text.RegularExpressions.Regex.Escape(PanelTypeName) & "\.(typ|sif)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            For Each f As String In Directory.GetFiles(SIFPath)
                If widthFile.IsMatch(Path.GetFileName(f)) Then targets.Add(f)
            Next
        End If
        For Each f As String In targets
            If File.Exists(f) Then File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' After a confirmation, deletes the files of every panel type selected in the list (items are
    ''' file names ending in Extension) and removes them from the list. True when anything was deleted.
    ''' </summary>
    Public Shared Function DeletPanelTypeSelected(ByVal List As ListBox, ByVal ProjectPath As String, ByVal Sym3DPath As String, ByVal SIFPath As String, ByVal Extension As String) As Boolean
        If List.SelectedItems.Count = 0 Then Return False
        If MsgBox("Delete the " & List.SelectedItems.Count & " selected panel type(s)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "  Delete Panel Type") <> MsgBoxResult.Yes Then Return False
        For Each item As Object In List.SelectedItems.Cast(Of Object).ToList()
            Dim name As String = CStr(item)
            If name.EndsWith(Extension, StringComparison.OrdinalIgnoreCase) Then name = name.Substring(0, name.Length - Extension.Length)
            DeleteFiles(name, ProjectPath, Sym3DPath, SIFPath)
            List.Items.Remove(item)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Selects only the item PanelTypeName &amp; Extension (any case), or nothing when it is not listed.
    ''' </summary>
    Public Shared Sub HightlightPanelTypeList(ByVal List As ListBox, ByVal Extension As String, ByVal PanelTypeName As String)
        List.ClearSelected()
        For i As Integer = 0 To List.Items.Count - 1
            If String.Equals(CStr(List.Items(i)), PanelTypeName & Extension, StringComparison.OrdinalIgnoreCase) Then
                List.SetSelected(i, True)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts a panel type name in part number form: upper case, with characters that can't be in a
    ''' file name (and dots) made "_". Gives "" when nothing is left, after telling the user.
    ''' </summary>
    Public Shared Function ReplacePanelTypeName(ByVal PanelTypeName As String, ByVal Title As String) As String
        Dim sb As New StringBuilder
        For Each c As Char In If(PanelTypeName, "").Trim().ToUpper()
            sb.Append(If(c = "."c OrElse Path.GetInvalidFileNameChars().Contains(c) OrElse c = "\"c OrElse c = "/"c, "_"c, c))
        Next
        If sb.Length = 0 Then MsgBox("Panel Type name cannot be empty.", MsgBoxStyle.Information, Title)
        Return sb.ToString()
    End Function
#End Region

#Region " Dialogs and pictures "
    ''' <summary>
    ''' Header of an options tooltip: the two column titles, Tabs tab stops apart, then a line break.
    ''' </summary>
    Public Shared Function OptionsOnToolTip(ByVal Tabs As Integer, ByVal Column1 As String, ByVal Column2 As String) As String
        Return Column1 & StrDup(Math.Max(Tabs, 0), vbTab) & Column2 & vbCr
    End Function

    ''' <summary>
    ''' A copy of the bitmap scaled by Factor ("0.85" gives 85 %); Nothing stays Nothing.
    ''' </summary>
    Public Shared Function ResizedBitmap(ByVal Factor As String, ByVal Bmp As Bitmap) As Bitmap
        If Bmp Is Nothing Then Return Nothing
        Dim f As Double = ConvertStrToDbl(Factor)
        Return New Bitmap(Bmp, Math.Max(1, CInt(Bmp.Width * f)), Math.Max(1, CInt(Bmp.Height * f)))
    End Function

    ''' <summary>
    ''' The chosen folder, or "" when the dialog is cancelled.
    ''' </summary>
    Public Shared Function BrowseForProjectFolder(ByVal Description As String, ByVal SelectPath As String) As String
        Using dlg As New FolderBrowserDialog
            dlg.Description = Description
            dlg.SelectedPath = SelectPath
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.SelectedPath
        End Using
        Return ""
    End Function

    Public Shared Sub ShowProjectPath(ByVal ProjectPath As String)
        strTheProjectPath = ProjectPath
        Call New frmProjectExplorer().ShowDialog()
    End Sub

    ''' <summary>
    ''' As an About box the splash waits for a click; otherwise it closes itself after its timer.
    ''' </summary>
    Public Shared Sub ShowSplash(ByVal AsAbout As Boolean, ByVal Picture As Bitmap, ByVal Version As String, ByVal Copyright As String)
        ShowAsAbout = AsAbout
        strVersion = Version
        strCopyright = Copyright
        Dim frm As New frmSplash
        frm.picPicture.Image = Picture
        If AsAbout Then frm.ShowDialog() Else frm.Show()
    End Sub
#End Region

End Class
