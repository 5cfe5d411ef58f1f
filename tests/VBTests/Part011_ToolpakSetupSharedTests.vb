Imports ToolpakSetup.Shared

''' <summary>
''' 011's setup logic in process: the completed form and closing AutoCAD.
''' </summary>
Public Class Part011_ToolpakSetupSharedTests

    <Fact>
    Public Sub ShowComplete_ShowsProductAndVersion()
        Dim shown As String = Nothing
        ' This WinForms timer ticks every 200 ms on the UI thread, also while ShowComplete's form
        ' is up. Once the form exists, the timer records the form and closes it.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        Dim form = Application.OpenForms.OfType(Of frmSetupCompleted)().FirstOrDefault()
                                        If form Is Nothing Then Return
                                        ' Stopping first keeps a later tick from handling the same
                                        ' form again while it closes.
                                        closer.Stop()
                                        ' The title and each label's text are joined with |, in
                                        ' the order of the form's Controls collection.
                                        shown = form.Text & "|" & String.Join("|", form.Controls.OfType(Of Label)().Select(Function(l) l.Text))
                                        form.Close()
                                    End Sub
            closer.Start()
            ToolpakSetupUi.ShowComplete(ToolpakSetupContext.CreateSelrilia(), "2.3.4")
        End Using
        Assert.Equal("Selrilia Toolpak|Selrilia Toolpak" & vbCrLf & "Installation Complete|Version: 2.3.4", shown)
    End Sub

    <Fact>
    Public Sub ForceKillAcad_EndsRunningAutoCAD()
        ' A copy of sleep named acad stands for a running AutoCAD.
        Dim acadExe = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "acad")
        Directory.CreateDirectory(Path.GetDirectoryName(acadExe))
        ' Overwrite is allowed. The argument 60 makes the copy sleep for a minute, far longer than
        ' the test needs.
        File.Copy("/bin/sleep", acadExe, True)
        Dim acad = Process.Start(acadExe, "60")
        ' The short pause gives the process time to start before it is looked up.
        Threading.Thread.Sleep(300)

        Dim found As Process = Nothing
        ' IsAcadRunning fills found with the process it detects, which must be the one just
        ' started.
        Assert.True(ToolpakAcadProcess.IsAcadRunning(found))
        Assert.Equal(acad.Id, found.Id)
        Assert.True(ToolpakAcadProcess.ForceKillAcad(5000))
        ' After the kill, the same lookup must find nothing.
        Assert.False(ToolpakAcadProcess.IsAcadRunning(found))
        Directory.Delete(Path.GetDirectoryName(acadExe), True)
    End Sub
End Class
