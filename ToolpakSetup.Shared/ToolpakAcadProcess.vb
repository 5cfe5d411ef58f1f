''' <summary>
''' Finds and closes the running AutoCAD processes (acad.exe) before an install or update.
''' </summary>
Public Module ToolpakAcadProcess
    Private Const AcadProcessName As String = "acad"

    ''' <summary>
    ''' Returns the first running AutoCAD process in acadProcess, or Nothing.
    ''' </summary>
    Public Function IsAcadRunning(ByRef acadProcess As Process) As Boolean
        acadProcess = Process.GetProcessesByName(AcadProcessName).FirstOrDefault()
        Return acadProcess IsNot Nothing
    End Function

    ''' <summary>
    ''' Kills every AutoCAD process without a prompt; unsaved drawings are lost.
    ''' </summary>
    Public Sub KillAcad()
        ForceKillAcad(15000)
    End Sub

    ''' <summary>
    ''' Asks each AutoCAD main window to close (AutoCAD then prompts for unsaved drawings) and
    ''' waits; True when all have exited within timeoutMs.
    ''' </summary>
    Public Function TryRequestAcadClose(timeoutMs As Integer) As Boolean
        For Each acad In Process.GetProcessesByName(AcadProcessName)
            acad.CloseMainWindow()
        Next
        Return WaitForAcadExit(timeoutMs)
    End Function

    Public Function ForceKillAcad(timeoutMs As Integer) As Boolean
        For Each acad In Process.GetProcessesByName(AcadProcessName)
            acad.Kill()
        Next
        Return WaitForAcadExit(timeoutMs)
    End Function

    Private Function WaitForAcadExit(timeoutMs As Integer) As Boolean
        Dim deadline = DateTime.Now.AddMilliseconds(timeoutMs)
        Dim acadProcess As Process = Nothing
        Do While IsAcadRunning(acadProcess)
            If DateTime.Now > deadline Then Return False
            Threading.Thread.Sleep(250)
        Loop
        Return True
    End Function
End Module
