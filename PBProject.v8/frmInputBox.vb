''' <summary>
''' Asks for one line of text; OK leaves it, trimmed, in m_ProjectName.
''' </summary>
Public Class frmInputBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPrompt As New Label
    Friend WithEvents txtInput As New TextBox
    Friend WithEvents cmdOK As New Button
    Friend WithEvents cmdCancel As New Button
    Private ToolTip As New ToolTip

    ''' <summary>
    ''' All controls are placed in code with fixed bounds, and the fixed dialog border keeps the 354
    ''' by 180 client area from being resized.
    ''' </summary>
    Public Sub New()
        lblPrompt.SetBounds(12, 12, 330, 90)
        txtInput.SetBounds(12, 108, 330, 22)
        ' MaxLength limits only what the user types. Text assigned in code, such as
        ' DefaultResponse, is not cut to 75 characters.
        txtInput.MaxLength = 75
        cmdOK.SetBounds(186, 142, 75, 26)
        cmdOK.Text = "OK"
        ' Setting DialogResult on the buttons closes the modal dialog with that result without
        ' click handlers, and AcceptButton and CancelButton map Enter and Esc onto them.
        cmdOK.DialogResult = DialogResult.OK
        cmdCancel.SetBounds(267, 142, 75, 26)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {lblPrompt, txtInput, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
        ClientSize = New Size(354, 180)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Public Overloads Function ShowDialog(ByVal Title As String, ByVal Prompt As String, ByVal DefaultResponse As String, ByVal ToolTipText As String, ByVal Multiline As Boolean) As DialogResult
        Text = Title
        lblPrompt.Text = Prompt
        txtInput.Text = DefaultResponse
        txtInput.Multiline = Multiline
        ToolTip.SetToolTip(txtInput, ToolTipText)
        If icon_icon IsNot Nothing Then Icon = icon_icon
        Dim result As DialogResult = ShowDialog()
        ' Any result other than OK, including closing the window, clears m_ProjectName, so a name
        ' from an earlier call never survives a cancel.
        m_ProjectName = If(result = DialogResult.OK, txtInput.Text.Trim(), "")
        Return result
    End Function
End Class
