''' <summary>
''' Shown at the end of an interactive setup run: Label4 holds the product and
''' "Installation Complete", Label2 the version.
''' </summary>
Public Class frmSetupCompleted
    Inherits Form

    Friend WithEvents Label4 As New Label()
    Friend WithEvents Label2 As New Label()
    Friend WithEvents btnOK As New Button()

    Public Sub New()
        Label4.Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
        Label4.SetBounds(20, 20, 340, 50)
        Label2.SetBounds(20, 80, 340, 20)
        btnOK.Text = "OK"
        btnOK.DialogResult = DialogResult.OK
        btnOK.SetBounds(275, 115, 85, 28)
        Me.Controls.AddRange({Label4, Label2, btnOK})
        Me.AcceptButton = btnOK
        Me.ClientSize = New Size(380, 160)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub
End Class
