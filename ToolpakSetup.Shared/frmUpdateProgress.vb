''' <summary>
''' Shows the download progress of an update from the current to the new version.
''' </summary>
Public Class frmUpdateProgress
    Inherits Form

    Friend WithEvents lblStatus As New Label()
    Friend WithEvents ProgressBar1 As New ProgressBar()

    Public Sub New(productName As String, currentVersion As String, newVersion As String)
        lblStatus.Text = $"Downloading {productName} {newVersion} (installed: {currentVersion})..."
        lblStatus.SetBounds(20, 20, 380, 20)
        ProgressBar1.SetBounds(20, 50, 380, 23)
        Me.Controls.AddRange({lblStatus, ProgressBar1})
        Me.Text = productName & " Update"
        Me.ClientSize = New Size(420, 95)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' progress is the percentage (0 to 100) that the download reports.
    ''' </summary>
    Public Sub UpdateProgress(progress As Integer)
        ProgressBar1.Value = progress
        ProgressBar1.Refresh()
    End Sub
End Class
