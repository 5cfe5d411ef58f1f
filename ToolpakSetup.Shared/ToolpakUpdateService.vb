' Checks a Velopack feed for a newer release, asks the user, downloads it behind a progress form,
' makes sure AutoCAD is closed, and then hands the apply step to Velopack. The outcome is reported
' as a ToolpakUpdateResult. A silent run, an attached debugger, a missing or blank SquirrelURL
' file, or an app not installed through Velopack each yield NoUpdate. Any exception inside the
' flow is logged and turned into Failed, so callers see an exception only for a null context.
Imports System.Threading.Tasks
Imports Microsoft.Extensions.Logging
Imports Velopack
Imports System.IO
Imports System.Diagnostics
Imports System.Windows.Forms

Public Enum ToolpakUpdateResult
    NoUpdate
    UpdatedAndExitRequested
    SkippedByUser
    SkippedAutoCADStillRunning
    Failed
End Enum

Public Module ToolpakUpdateService
    ''' <summary>
    ''' Timeouts in milliseconds: 90000 gives 90 seconds for a graceful close request, and 15000
    ''' gives 15 seconds for a forced kill.
    ''' </summary>
    Private Const GracefulCloseTimeoutMs As Integer = 90000
    Private Const ForceCloseTimeoutMs As Integer = 15000

    ''' <summary>
    ''' Returns True once AutoCAD is gone, a graceful close succeeds, or a forced kill succeeds.
    ''' Returns False when the user skips or the forced kill fails. Retry repeats the whole pass,
    ''' including another graceful close request with the same timeout.
    ''' </summary>
    Private Function EnsureAutoCADClosedForUpdate(context As ToolpakSetupContext) As Boolean
        Do
            Dim acadProcess As Process = Nothing
            ' Checked first on every pass, so closing AutoCAD by hand before pressing Retry ends
            ' the loop at once.
            If Not ToolpakAcadProcess.IsAcadRunning(acadProcess) Then
                Return True
            End If

            ToolpakFileLogger.LogRepair("AutoCAD running during update; requesting graceful close.")
            If ToolpakAcadProcess.TryRequestAcadClose(GracefulCloseTimeoutMs) Then
                Return True
            End If

            Dim promptChoice = ToolpakSetupUi.PromptAutoCADForUpdate(context)
            Select Case promptChoice
                Case ToolpakSetupUi.AutoCADUpdatePromptChoice.RetryGracefulClose
                    ToolpakFileLogger.LogRepair("User chose retry for AutoCAD close during update.")
                    Continue Do
                Case ToolpakSetupUi.AutoCADUpdatePromptChoice.ForceClose
                    ToolpakFileLogger.LogRepair("User chose force-close AutoCAD during update.")
                    If ToolpakAcadProcess.ForceKillAcad(ForceCloseTimeoutMs) Then
                        Return True
                    End If

                    MessageBox.Show("Unable to force close AutoCAD. Update will be skipped.",
                                    $"{context.ProductDisplayName} Update", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Case Else
                    ToolpakFileLogger.LogRepair("User skipped update because AutoCAD stayed open.")
                    Return False
            End Select
        Loop
    End Function

    Public Async Function TryRunUpdateFlowAsync(context As ToolpakSetupContext, isSilent As Boolean) As Task(Of ToolpakUpdateResult)
        If context Is Nothing Then
            Throw New ArgumentNullException(NameOf(context))
        End If

        Try
            ' Returns before any file is read or dialog shown, so silent mode never prompts.
            If isSilent Then Return ToolpakUpdateResult.NoUpdate
            If Debugger.IsAttached Then
                ToolpakFileLogger.LogRepair("Skipping update check while debugger is attached.")
                Return ToolpakUpdateResult.NoUpdate
            End If

            Dim squirrelUrlFile = Path.Combine(Application.StartupPath, "SquirrelURL")
            If Not File.Exists(squirrelUrlFile) Then
                ToolpakFileLogger.LogRepair("Skipping update check because SquirrelURL file is missing.")
                Return ToolpakUpdateResult.NoUpdate
            End If

            ' The content is trimmed, so a trailing newline in the file does not end up in the
            ' feed URL.
            Dim squirrelUrl = File.ReadAllText(squirrelUrlFile).Trim()
            If String.IsNullOrWhiteSpace(squirrelUrl) Then
                ToolpakFileLogger.LogRepair("Skipping update check because SquirrelURL is blank.")
                Return ToolpakUpdateResult.NoUpdate
            End If

            ' The locator is given a ToolpakFileLogger, so Velopack's own log lines land in the
            ' same log file.
            Dim updateManager As New UpdateManager(squirrelUrl, Nothing, Locators.VelopackLocator.CreateDefaultForPlatform(Nothing, New ToolpakFileLogger()))
            If Not updateManager.IsInstalled Then
                ToolpakFileLogger.LogRepair("Skipping update check because app is not installed.")
                Return ToolpakUpdateResult.NoUpdate
            End If

            ' Nothing means the feed offers no newer release.
            Dim updateInfo = Await updateManager.CheckForUpdatesAsync()
            If updateInfo Is Nothing Then
                ToolpakFileLogger.LogRepair("No Toolpak update available.")
                Return ToolpakUpdateResult.NoUpdate
            End If

            Dim availableVersion = updateInfo.TargetFullRelease.Version.ToString()
            Dim currentVersion = updateManager.CurrentVersion.ToString()
            Dim updateMessage = $"{context.ProductDisplayName} update found.{Environment.NewLine}{Environment.NewLine}" &
                                $"Current: {currentVersion}{Environment.NewLine}" &
                                $"New: {availableVersion}{Environment.NewLine}{Environment.NewLine}" &
                                "Install now?"

            Dim response = MessageBox.Show(updateMessage, $"{context.ProductDisplayName} Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response <> DialogResult.Yes Then
                ToolpakFileLogger.LogRepair("User skipped Toolpak update prompt.")
                Return ToolpakUpdateResult.SkippedByUser
            End If

            ' The progress form is created only after the user agrees. The Finally block disposes
            ' it even when the download throws.
            Dim updateProcessing = New frmUpdateProgress(context.ProductDisplayName, currentVersion, availableVersion)
            Try
                updateProcessing.Show()
                updateProcessing.Update()
                ' Application.DoEvents pumps pending window messages, so the form can repaint
                ' while progress reports arrive.
                Await updateManager.DownloadUpdatesAsync(updateInfo, Sub(progress)
                                                                         updateProcessing.UpdateProgress(progress)
                                                                         Application.DoEvents()
                                                                     End Sub)
            Finally
                updateProcessing.Dispose()
            End Try

            ' AutoCAD is asked to close only after the download finishes, so it stays usable while
            ' the package downloads.
            If Not EnsureAutoCADClosedForUpdate(context) Then
                ToolpakFileLogger.LogRepair("Skipped Toolpak update because AutoCAD remained open.")
                Return ToolpakUpdateResult.SkippedAutoCADStillRunning
            End If

            ToolpakFileLogger.LogRepair($"Applying Toolpak update {availableVersion}.")
            ' Velopack waits for this process to exit before applying, so the caller must end the
            ' process. Run and RunUpdateCheckOnly do this when they get UpdatedAndExitRequested.
            updateManager.WaitExitThenApplyUpdates(updateInfo, False, True)
            Return ToolpakUpdateResult.UpdatedAndExitRequested
        Catch ex As Exception
            ' ex.ToString keeps the stack trace in the log, since the caller only receives Failed.
            ToolpakFileLogger.LogRepair("Toolpak update flow failed: " & ex.ToString())
            Return ToolpakUpdateResult.Failed
        End Try
    End Function
End Module
