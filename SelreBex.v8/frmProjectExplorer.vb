''' <summary>
''' Shows the current project path in a label that turns blue while the mouse is over it and black
''' when it leaves, and widens the form to fit the path. Clicking the label opens the folder in the
''' platform's file manager (xdg-open on Unix, explorer.exe otherwise) and then closes the form.
''' </summary>
Public Class frmProjectExplorer
    Private Sub lblProjectPath_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblProjectPath.MouseMove
        Me.lblProjectPath.ForeColor = Color.Blue
    End Sub

    Private Sub lblProjectPath_MouseLeave(sender As Object, e As System.EventArgs) Handles lblProjectPath.MouseLeave
        Me.lblProjectPath.ForeColor = Color.Black
    End Sub

    Private Sub frmProjectExplorer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = IconIcon
        Me.lblProjectPath.Text = strTheProjectPath
        Me.Width = Me.lblProjectPath.Width + 20
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lblProjectPath_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblProjectPath.MouseDown
        ' The path is quoted for xdg-open so that any spaces stay part of a single argument.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & strTheProjectPath & """") Else Process.Start("explorer.exe", strTheProjectPath)
        Me.Close()
    End Sub
End Class
