''' <summary>
''' Lets the user pick which side of the current tile is stretched: Left, Right or Both. Load shows
''' the tile's StretchSide from cTile at index mTileInfo.IntcurrentTile, OK writes the chosen side
''' back to that tile, and Cancel closes without changing it.
''' </summary>
Public Class frmStrechedSolidFascia

    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click
        If optLeft.Checked = True Then
            cTile(mTileInfo.IntcurrentTile).StretchSide = TDIPAD.StrecthSides.L
        ElseIf optRight.Checked = True Then
            cTile(mTileInfo.IntcurrentTile).StretchSide = TDIPAD.StrecthSides.R
        Else
            cTile(mTileInfo.IntcurrentTile).StretchSide = TDIPAD.StrecthSides.B
        End If
        Me.Close()
    End Sub

    Private Sub frmStrechedSolidFascia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A StretchSide other than L, R or B leaves the option buttons as the designer set them.
        Select Case cTile(mTileInfo.IntcurrentTile).StretchSide
            Case TDIPAD.StrecthSides.L
                optLeft.Checked = True
            Case TDIPAD.StrecthSides.R
                optRight.Checked = True
            Case TDIPAD.StrecthSides.B
                optBoth.Checked = True
        End Select
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
