' Prompt that asks whether to replace a file. OK and Cancel both close the form and set the shared
' Cancel flag. The FormClosed handler then copies the optReplace choice into the shared
' checkReplaceFile flag, but only when Cancel is False.
#Region " Imports "
Imports System.Windows.Forms
#End Region

Public Class frmPrompt
#Region " Control Panel Buttons "
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Cancel = True
    End Sub
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
        Cancel = False
    End Sub
#End Region

#Region " Form_Closing "
    Private Sub frmPrompt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On cancel, checkReplaceFile keeps whatever value an earlier prompt or other code left in
        ' it.
        If Not Cancel Then
            If optReplace.Checked = True Then
                checkReplaceFile = True
            Else
                checkReplaceFile = False
            End If
        End If
    End Sub
#End Region

    Private Sub frmPrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = IconIcon
        'Disable the X in the title bar 
        Dim cDc As New cDisableCloseButton()
        cDc.DisableCloseButton(Me.Handle)
    End Sub
End Class
