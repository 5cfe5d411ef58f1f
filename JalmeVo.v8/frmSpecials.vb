' Dialog that collects a special item's width, customer request number, list price, description
' and notes, and copies them into the shared cSelriliaSpecials. The OK click validates the
' entries, sets Ok and closes, while Cancel clears Ok and closes. Data is written only in the
' FormClosing handler, so Ok must be set before Close is called. The KeyPress handlers limit what
' each box accepts as it is typed.
Option Explicit On
Option Infer On
Imports Microsoft.VisualBasic
Imports SelreBex.v8.cComm

Public Class frmSpecials
    ''' <summary>
    ''' Starts False, so a close is taken as a cancel unless an OK click passes the checks.
    ''' </summary>
    Private Ok As Boolean
    Private cmm As New SelreBex.v8.cComm
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Ok = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As System.EventArgs) Handles btnOk.Click
        Dim WidthAlert As Boolean
        If txtWidth.Text.Length = 0 Then
            WidthAlert = True
        ElseIf cmm.ConvertStrToDbl(txtWidth.Text) <= 0 Then
            WidthAlert = True
        Else
            ' The upper limit depends on the catalog: 96 for "TDI" and 60 otherwise. For example,
            ' a width of 72 passes under TDI but fails under any other catalog.
            If cSelriliaSpecials.Catalog = "TDI" Then
                If cmm.ConvertStrToDbl(txtWidth.Text) > 96 Then
                    WidthAlert = True
                End If
            Else
                If cmm.ConvertStrToDbl(txtWidth.Text) > 60 Then
                    WidthAlert = True
                End If
            End If
        End If
        If WidthAlert Then
            MsgBox("Width cannot larger than 60 " & Chr(34) & " or less than 0.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Me.Text)
        Else
            ' The request number is checked only after the width passes, so each click shows at
            ' most one message.
            If txtcustomerRequest.Text.Length = 0 Then
                MsgBox("Customer Request Number cannot be null.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Me.Text)
            Else
                ' Closing here raises FormClosing, which copies the entries into
                ' cSelriliaSpecials. On a failed check the form stays open for correction.
                Ok = True
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frmSpecials_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing runs on every close path: OK, Cancel, Escape and the title-bar close. Only
        ' an OK click that passes the checks sets Ok to True, so any other path leaves Cancel set
        ' and stores nothing.
        cSelriliaSpecials.Cancel = Not Ok
        If cSelriliaSpecials.Cancel Then Exit Sub
        ' The user is asked only when an earlier special width exists and differs from the new
        ' one. Answering No restores the earlier width before it is stored, and the other fields
        ' are still saved.
        If cSelriliaSpecials.specialWidth <> "" And cSelriliaSpecials.specialWidth <> txtWidth.Text Then
            Dim response = MsgBox("This width is different from the special width you made previously." & vbCr & vbCr _
                & "Do you wish to replace the width " & cSelriliaSpecials.specialWidth & Chr(34) & " with " _
                & txtWidth.Text & Chr(34) & " ? ", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Me.Text)
            If response = MsgBoxResult.No Then
                txtWidth.Text = cSelriliaSpecials.specialWidth
            End If
        End If
        cSelriliaSpecials.specialWidth = txtWidth.Text
        cSelriliaSpecials.specialPartnumber = txtcustomerRequest.Text
        cSelriliaSpecials.specialListPrice = txtListPrice.Text
        cSelriliaSpecials.specialPartDescription = txtPartDescription.Text
        cSelriliaSpecials.specialSIFNote = txtSIFNote.Text
        cSelriliaSpecials.specialReportNote = txtReportNote.Text
        ' Flags the stored values as a special item.
        cSelriliaSpecials.specialSpecial = True
    End Sub

    Private Sub txtWidth_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
                                  Handles txtWidth.KeyPress, txtListPrice.KeyPress
        ' Chr(8) is backspace, so deleting still works. Only digits and the period pass, for both
        ' the width and list price boxes.
        Dim allowedChars As String = "0123456789." & Chr(8)

        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPartDescription_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
                                            Handles txtPartDescription.KeyPress, txtSIFNote.KeyPress, txtReportNote.KeyPress
        Select Case e.KeyChar
            ' Enter is swallowed in the description and note boxes.
            Case Chr(13)
                e.Handled = True
        End Select
    End Sub

    Private Sub txtListPrice_Leave(sender As Object, e As EventArgs) Handles txtListPrice.Leave
        Dim txtBox As TextBox = CType(sender, TextBox)
        ' A list price box that is empty when focus leaves it is filled with "0.00".
        If txtBox.Text.Length = 0 Then txtBox.Text = "0.00"
    End Sub

    Private Sub txtcustomerRequest_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcustomerRequest.KeyPress
        ' This set has no period, so the request number takes digits only.
        Dim allowedChars As String = "0123456789" & Chr(8)

        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub
End Class
