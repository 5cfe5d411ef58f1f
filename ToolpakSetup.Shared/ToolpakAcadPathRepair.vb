Imports System.IO
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Keeps the install folder in the support file search path of every AutoCAD profile (the ACAD
''' value under HKCU\Software\Autodesk\AutoCAD\release\product\Profiles\profile\General, paths
''' split by ";"), and the desktop shortcut that runs the setup program again to repair them.
''' </summary>
Public Module ToolpakAcadPathRepair
    Private Const AutoCADKey As String = "Software\Autodesk\AutoCAD"
    Private Const SupportPathValue As String = "ACAD"

    ''' <summary>
    ''' Drops this product's stale entries (a RegistryStaleMarkers fragment outside the install
    ''' folder) and appends the install folder where it is missing.
    ''' </summary>
    Public Sub RepairAutoCADPaths(context As ToolpakSetupContext, installFolder As String, isSilent As Boolean)
        Dim repaired = UpdateSupportPaths(Function(paths)
                                              Dim kept = paths.Where(Function(p) IsUnder(p, installFolder) OrElse
                                                                         Not context.RegistryStaleMarkers.Any(Function(m) p.ToLowerInvariant().Contains(m))).ToList()
                                              If Not kept.Any(Function(p) IsUnder(p, installFolder) AndAlso IsUnder(installFolder, p)) Then kept.Add(installFolder)
                                              Return kept
                                          End Function)
        ToolpakFileLogger.LogRepair($"AutoCAD support paths repaired in {repaired} profile(s) for {installFolder}.")

        ' A running AutoCAD reads its profile only at start.
        Dim acadProcess As Process = Nothing
        If Not isSilent AndAlso repaired > 0 AndAlso ToolpakAcadProcess.IsAcadRunning(acadProcess) Then
            MessageBox.Show("Restart AutoCAD to use the repaired support paths.", $"{context.ProductDisplayName} Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Removes the folder and every path below it from all profiles.
    ''' </summary>
    Public Sub RemoveSearchPaths(context As ToolpakSetupContext, folder As String)
        Dim removed = UpdateSupportPaths(Function(paths) paths.Where(Function(p) Not IsUnder(p, folder)).ToList())
        ToolpakFileLogger.LogRepair($"AutoCAD support paths of {folder} removed from {removed} profile(s).")
    End Sub

    Public Sub EnsureFixPathsShortcut(context As ToolpakSetupContext, installFolder As String)
        WriteShellLink(GetFixPathsShortcutPath(context), Path.Combine(installFolder, context.SetupExeFileName), installFolder)
    End Sub

    Public Sub RemoveFixPathsShortcut(context As ToolpakSetupContext)
        File.Delete(GetFixPathsShortcutPath(context))
    End Sub

    Private Function GetFixPathsShortcutPath(context As ToolpakSetupContext) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), context.FixPathsShortcutName)
    End Function

    ''' <summary>
    ''' Rewrites the support paths of each profile that change alters; returns how many changed.
    ''' </summary>
    Private Function UpdateSupportPaths(change As Func(Of List(Of String), List(Of String))) As Integer
        Dim changed = 0
        Using autoCAD = Registry.CurrentUser.OpenSubKey(AutoCADKey)
            If autoCAD Is Nothing Then Return 0
            For Each release In autoCAD.GetSubKeyNames()
                For Each product In autoCAD.OpenSubKey(release).GetSubKeyNames()
                    Using profiles = autoCAD.OpenSubKey(release & "\" & product & "\Profiles")
                        If profiles Is Nothing Then Continue For
                        For Each profile In profiles.GetSubKeyNames()
                            Using general = profiles.OpenSubKey(profile & "\General", True)
                                If general Is Nothing Then Continue For
                                Dim oldValue = CStr(general.GetValue(SupportPathValue, "", RegistryValueOptions.DoNotExpandEnvironmentNames))
                                Dim paths = oldValue.Split(";"c).Where(Function(p) p.Trim() <> "").ToList()
                                Dim newValue = String.Join(";", change(paths))
                                If newValue <> String.Join(";", paths) Then
                                    general.SetValue(SupportPathValue, newValue)
                                    ToolpakFileLogger.LogRepair($"{general.Name}\{SupportPathValue}: {oldValue} -> {newValue}")
                                    changed += 1
                                End If
                            End Using
                        Next
                    End Using
                Next
            Next
        End Using
        Return changed
    End Function

    ''' <summary>
    ''' True when path is folder or lies below it (case and separators ignored).
    ''' </summary>
    Private Function IsUnder(path As String, folder As String) As Boolean
        Return (path.Trim().Replace("/"c, "\"c).TrimEnd("\"c) & "\").StartsWith(folder.Replace("/"c, "\"c).TrimEnd("\"c) & "\", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Writes a Windows shortcut (.lnk, Shell Link Binary File Format): the header, a LinkInfo
    ''' with the target as local base path, and the working folder.
    ''' </summary>
    Private Sub WriteShellLink(linkPath As String, target As String, workingFolder As String)
        Dim basePath = Encoding.Default.GetBytes(target & vbNullChar)
        Directory.CreateDirectory(Path.GetDirectoryName(linkPath))
        Using writer As New BinaryWriter(File.Create(linkPath))
            writer.Write(&H4C)
            writer.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
            writer.Write(&H2 Or &H10 Or &H80) ' HasLinkInfo, HasWorkingDir, IsUnicode
            writer.Write(New Byte(35) {})      ' attributes, times, size, icon index
            writer.Write(1)                     ' show normal
            writer.Write(New Byte(11) {})      ' hot key, reserved
            ' LinkInfo: size, header size, VolumeIDAndLocalBasePath, then the offsets of VolumeID,
            ' LocalBasePath, a network link (none) and CommonPathSuffix
            writer.Write(&H1C + &H11 + basePath.Length + 1)
            writer.Write(&H1C)
            writer.Write(1)
            writer.Write(&H1C)
            writer.Write(&H1C + &H11)
            writer.Write(0)
            writer.Write(&H1C + &H11 + basePath.Length)
            writer.Write(&H11)                  ' VolumeID: size, fixed drive, serial number, empty label
            writer.Write(3)
            writer.Write(0)
            writer.Write(&H10)
            writer.Write(CByte(0))
            writer.Write(basePath)
            writer.Write(CByte(0))
            writer.Write(CShort(workingFolder.Length))
            writer.Write(Encoding.Unicode.GetBytes(workingFolder))
            writer.Write(0)                     ' no extra data
        End Using
    End Sub
End Module
