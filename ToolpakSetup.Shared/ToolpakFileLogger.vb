Imports System
Imports System.IO
Imports Microsoft.Extensions.Logging

''' <summary>
''' A shared, standardized file logger for ToolpakSetup projects.
''' Centralizes all diagnostic logging to the Configura Library Platform directory.
''' </summary>
Friend Class ToolpakFileLogger
    Implements ILogger, Velopack.Logging.IVelopackLogger

    ''' <summary>
    ''' The log lives in a fixed folder under the user's temp directory and is shared by every
    ''' setup run; LockObj only serializes writers within this process.
    ''' </summary>
    Private Shared ReadOnly LogFilePath As String = Path.Combine(Path.GetTempPath(), "Configura Library Platform", "VelopackLog.txt")
    Private Shared ReadOnly LockObj As New Object()

    Public Function BeginScope(Of TState)(state As TState) As IDisposable Implements ILogger.BeginScope
        ' Scopes are not supported, so no scope object is returned.
        Return Nothing
    End Function

    Public Function IsEnabled(logLevel As LogLevel) As Boolean Implements ILogger.IsEnabled
        Return True
    End Function

    Public Sub Log(Of TState)(logLevel As LogLevel, eventId As EventId, state As TState, ex As Exception, formatter As Func(Of TState, Exception, String)) Implements ILogger.Log
        If formatter Is Nothing Then Return
        Dim message = formatter(state, ex)
        ' Empty messages are dropped, so the file never gets timestamp-only lines.
        If String.IsNullOrEmpty(message) Then Return

        ' Format: [Timestamp] [Level] Message
        Dim logLine = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} [{logLevel}] {message}"
        If ex IsNot Nothing Then
            logLine &= Environment.NewLine & ex.ToString()
        End If

        SyncLock LockObj
            Dim logDirectory = Path.GetDirectoryName(LogFilePath)
            If Not String.IsNullOrEmpty(logDirectory) AndAlso Not Directory.Exists(logDirectory) Then
                Directory.CreateDirectory(logDirectory)
            End If

            ' Past 1 MiB (1,048,576 bytes) the file is deleted and this line starts a fresh
            ' log. There is no rollover copy.
            If File.Exists(LogFilePath) AndAlso New FileInfo(LogFilePath).Length > 1024 * 1024 Then
                File.Delete(LogFilePath)
            End If

            File.AppendAllText(LogFilePath, logLine & Environment.NewLine)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Velopack's own log lines go to the same file; its levels share the values of LogLevel.
    ''' </summary>
    Public Sub Log(logLevel As Velopack.Logging.VelopackLogLevel, message As String, ex As Exception) Implements Velopack.Logging.IVelopackLogger.Log
        Log(CType(logLevel, LogLevel), New EventId(), message, ex, Function(s, e) s)
    End Sub

    ''' <summary>
    ''' Convenience method for simple single-line logging.
    ''' </summary>
    Public Shared Sub LogRepair(message As String)
        Dim logger As New ToolpakFileLogger()
        ' The state is the message string itself, so the formatter only returns it. Every call
        ' uses the same event id.
        logger.Log(LogLevel.Information, New EventId(2026, "ToolpakAutoCADPathRepair"), message, Nothing, Function(s, e) s.ToString())
    End Sub
End Class
