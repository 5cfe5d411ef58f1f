' Drives the setup executable's entry points: a normal run that repairs AutoCAD search paths and
' the fix-paths shortcut, then may check for updates and show a completion dialog; an update-only
' run; and the Velopack install and uninstall hooks. Run and RunUpdateCheckOnly end the process
' through Environment.Exit, except when Run rethrows an error in silent mode. The install and
' uninstall hooks return to their caller. Update work is delegated to ToolpakUpdateService and
' dialogs to ToolpakSetupUi.
Imports System.IO
Imports System.Diagnostics
Imports Microsoft.Extensions.Logging
Imports Velopack
Imports System.Reflection
Imports System.Windows.Forms

Public Module ToolpakSetupRunner

    ''' <summary>
    ''' Repairs run in both modes. In silent mode no update check or dialog happens, and the process
    ''' exits with 0 after the Try. On failure, silent mode rethrows to the caller, while
    ''' interactive mode shows the full exception text and exits with 1.
    ''' </summary>
    Public Sub Run(context As ToolpakSetupContext, ByRef isSilent As Boolean)
        If context Is Nothing Then
            Throw New ArgumentNullException(NameOf(context))
        End If

        Try
            ToolpakAcadPathRepair.RepairAutoCADPaths(context, Application.StartupPath, isSilent)
            ToolpakAcadPathRepair.EnsureFixPathsShortcut(context, Application.StartupPath)

            If Not isSilent Then
                ' The async flow is blocked on synchronously. Exiting with 0 after Velopack has
                ' been told to apply the update lets the process end, so the completion dialog is
                ' not shown for the outgoing version.
                Dim updateResult = ToolpakUpdateService.TryRunUpdateFlowAsync(context, isSilent).GetAwaiter().GetResult()
                If updateResult = ToolpakUpdateResult.UpdatedAndExitRequested Then
                    Environment.Exit(0)
                End If

                Dim displayVersion = GetDisplayVersion()
                ToolpakSetupUi.ShowComplete(context, displayVersion)
                Environment.Exit(0)
            End If
        Catch ex As Exception
            If isSilent Then
                Throw
            Else
                MessageBox.Show(ex.ToString(), $"{context.ProductDisplayName} Setup", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(1)
            End If
        End Try

        If isSilent Then
            Environment.Exit(0)
        End If
    End Sub

    Public Sub RunUpdateCheckOnly(context As ToolpakSetupContext, ByRef isSilent As Boolean)
        If context Is Nothing Then
            Throw New ArgumentNullException(NameOf(context))
        End If

        Try
            Dim updateResult = ToolpakUpdateService.TryRunUpdateFlowAsync(context, isSilent).GetAwaiter().GetResult()
            If updateResult = ToolpakUpdateResult.UpdatedAndExitRequested Then
                Environment.Exit(0)
            End If
        Catch ex As Exception
            If Not isSilent Then
                MessageBox.Show(ex.ToString(), $"{context.ProductDisplayName} Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Exits with 1 after any failure, whether or not a message was shown.
            Environment.Exit(1)
        End Try

        Environment.Exit(0)
    End Sub

    Public Sub OnVelopackInstall(context As ToolpakSetupContext, version As SemanticVersion)
        Dim acadProcess As Process = Nothing
        ' A running AutoCAD is killed before the paths are repaired with silent set to True, so no
        ' dialog appears during the install hook.
        If ToolpakAcadProcess.IsAcadRunning(acadProcess) Then
            ToolpakAcadProcess.KillAcad()
        End If

        ToolpakAcadPathRepair.RepairAutoCADPaths(context, Application.StartupPath, True)
        ToolpakAcadPathRepair.EnsureFixPathsShortcut(context, Application.StartupPath)
    End Sub

    Public Sub OnUninstall(context As ToolpakSetupContext, version As SemanticVersion)
        ToolpakAcadPathRepair.RemoveSearchPaths(context, Application.StartupPath)

        ' Search paths are removed for the current folder and for each legacy root, so entries
        ' left by older installs are cleared too. LegacyInstallRoots must not be Nothing here.
        For Each legacyRoot In context.LegacyInstallRoots
            ToolpakAcadPathRepair.RemoveSearchPaths(context, legacyRoot)
        Next

        ToolpakAcadPathRepair.RemoveFixPathsShortcut(context)
    End Sub

    Private Function GetDisplayVersion() As String
        Dim displayVersion As String
        If File.Exists(Path.Combine(Application.StartupPath, "SquirrelVer")) Then
            displayVersion = File.ReadAllText(Path.Combine(Application.StartupPath, "SquirrelVer")).Trim()
        Else
            displayVersion = Assembly.GetExecutingAssembly().GetName().Version.ToString()
        End If

        Return displayVersion
    End Function

End Module
