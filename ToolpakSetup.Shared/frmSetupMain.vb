''' <summary>
''' Main form of the setup program's application model. The setup run ends the process from
''' the Startup event, so the window itself is never shown.
''' </summary>
Public Class frmSetupMain
    Inherits Form

    Public Sub New()
        Me.Text = "Toolpak Setup"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub
End Class
