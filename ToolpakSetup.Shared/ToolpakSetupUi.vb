' Holds the two dialogs the setup shows. The first is a completion form filled with the product
' name and version. The second is a warning that asks how to proceed when AutoCAD blocks an
' update. The warning maps the Windows dialog result onto AutoCADUpdatePromptChoice, which the
' update service acts on in its close loop.
Imports System.Windows.Forms

Public Module ToolpakSetupUi
    Public Enum AutoCADUpdatePromptChoice
        RetryGracefulClose
        SkipUpdate
        ForceClose
    End Enum

    Public Sub ShowComplete(context As ToolpakSetupContext, version As String)
        Using customForm As New frmSetupCompleted()
            customForm.Label4.Text = context.ProductDisplayName & vbCrLf & "Installation Complete"
            customForm.Label2.Text = "Version: " & version
            customForm.Text = context.ProductDisplayName

            customForm.ShowDialog()
        End Using
    End Sub

    Public Function PromptAutoCADForUpdate(context As ToolpakSetupContext) As AutoCADUpdatePromptChoice
        ' The dialog has Abort, Retry and Ignore buttons, and its message calls Abort "Cancel".
        ' Abort, or any other result, falls to Case Else and returns SkipUpdate.
        Select Case MessageBox.Show("AutoCAD is still running." & Environment.NewLine & "Please save and close your drawings before continuing the update." & Environment.NewLine & Environment.NewLine & "Retry = check again after closing AutoCAD" & Environment.NewLine & "Ignore = force close AutoCAD and continue" & Environment.NewLine & "Cancel = skip this update", $"{context.ProductDisplayName} Update", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning)
            Case DialogResult.Retry
                Return AutoCADUpdatePromptChoice.RetryGracefulClose
            Case DialogResult.Ignore
                Return AutoCADUpdatePromptChoice.ForceClose
            Case Else
                Return AutoCADUpdatePromptChoice.SkipUpdate
        End Select
    End Function

End Module
