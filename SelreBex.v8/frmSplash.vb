' Serves as both a startup splash and an About box, depending on the shared ShowAsAbout flag. As a
' splash, the timer closes it; as an About box, the timer stays off and a click on the form or
' picture closes it.
#Region " Imports "
Imports System.Threading
Imports System
#End Region

Public Class frmSplash

#Region " Show As About "
    Private Sub frmSplash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        If ShowAsAbout = True Then Me.Close()
    End Sub
#End Region

#Region " Form Load "
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = IconIcon
        lblVersion.Text = strVersion
        lblCopyright.Text = strCopyright

        If ShowAsAbout = False Then
            tmTimer.Enabled = True
        Else
            tmTimer.Enabled = False
        End If
    End Sub
#End Region

#Region " Timer "
    ''' <summary>
    ''' Closes on the first tick, so the timer interval is how long the splash stays visible.
    ''' </summary>
    Private Sub tmTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmTimer.Tick
        Me.Close()
    End Sub
#End Region

#Region " Picture "
    Private Sub picPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPicture.Click
        If ShowAsAbout = True Then Me.Close()
    End Sub
#End Region

End Class
