' Asks whether the current tile gets a whiteboard tray, and whether this window should keep being
' shown. Results go into shared module fields that the caller reads after the form closes, not
' into a return value.
Imports Microsoft.VisualBasic
Imports System


Public Class frmWhiteboardTrayOption

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If optTray.Checked = True Then
            cTile(mTileInfo.IntcurrentTile).WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.T
        Else
            cTile(mTileInfo.IntcurrentTile).WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        End If
        ' CheckState 1 is Checked, so an Indeterminate box (2) counts as unchecked.
        If chkDisplayWindow.CheckState = 1 Then
            ShowOptionWindow = True
        Else
            ShowOptionWindow = False
        End If


        ' OK always sets typeChanged and clears Cancel, even when the tray choice is unchanged.
        typeChanged = True
        Cancel = False
        Me.Close()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tray is preselected on every load, whatever the tile currently holds.
        optTray.Checked = True
        If ShowOptionWindow = False Then
            chkDisplayWindow.CheckState = 0
        Else
            chkDisplayWindow.CheckState = 1
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Close()
    End Sub
End Class
