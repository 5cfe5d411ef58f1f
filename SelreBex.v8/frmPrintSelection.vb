''' <summary>
''' Lists the project's .pty files in a checklist and prechecks the one named in
''' cPrint.PanelTypeName, or the first entry when no name is set. On OK, the checked names are
''' copied into cPrint.SelectedTypes at their list positions and cPrint.bPrint is set. Cancel clears
''' bPrint. Reset and Check All clear or set every box. The form only hides and closes, so the
''' caller reads the results from cPrint afterwards.
''' </summary>
Public Class frmPrintSelection
    Private Sub frmPrintSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = IconIcon
        '1- load project directory
        Dim f As String
        With Me.chklstPanelType
            ' Dir with a pattern starts a new search, and each Dir() call with no arguments
            ' returns the next match until it returns an empty string.
            f = Dir(strTheProjectPath & "\*.pty")
            Do While f <> vbNullString
                .Items.Add(f, False)
                f = Dir()
                Application.DoEvents()
            Loop
            'select panel to be printed
            Dim i As Integer
            For i = 0 To .Items.Count - 1
                If cPrint.PanelTypeName <> "" Then
                    If CStr(.Items.Item(i)) = cPrint.PanelTypeName & ".pty" Then
                        .SetItemChecked(i, True)
                    End If
                Else
                    ' With no preset name, the first entry is checked on every pass.
                    .SetItemChecked(0, True)
                End If
            Next i
        End With

    End Sub

    Private Sub bntOk_Click(sender As Object, e As EventArgs) Handles bntOK.Click
        'check whether any panel has been selected... 
        Dim i As Integer
        Dim bSelect As Boolean 'there is no panel type selected.
        For i = 0 To Me.chklstPanelType.Items.Count - 1
            If chklstPanelType.GetItemChecked(i) Then
                bSelect = True
                Exit For
            End If
        Next
        If bSelect = False Then
            ' Choosing OK on this prompt leaves the form open for another try; only Cancel closes
            ' it, and bPrint is left untouched.
            If MsgBox("Please select panel type to print.", MsgBoxStyle.OkCancel, "Print panel type...") = MsgBoxResult.Cancel Then 'exit...
                Me.Visible = False
                Me.Close()
                Exit Sub
            End If
        Else
            'otherwise, continue...
            ReDim cPrint.SelectedTypes(Me.chklstPanelType.Items.Count - 1)
            cPrint.SelectedListIndex = 0

            With Me.chklstPanelType
                For i = 0 To .Items.Count - 1
                    If .GetItemCheckState(i) = CheckState.Checked Then
                        cPrint.SelectedListIndex = cPrint.SelectedListIndex + 1
                        cPrint.SelectedTypes(i) = .Items(i)
                    End If
                Next
            End With
            ' This holds the last valid index, not the count; for example, five files give 4.
            cPrint.TotalPanelType = Me.chklstPanelType.Items.Count - 1
            cPrint.bPrint = True
            Me.Visible = False
            Me.Close()
        End If
    End Sub

    Private Sub bntCancel_Click(sender As Object, e As EventArgs) Handles bntCancel.Click
        cPrint.bPrint = False
        Me.Visible = False
        Me.Close()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        Dim i As Integer
        For i = 0 To Me.chklstPanelType.Items.Count - 1
            Me.chklstPanelType.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub btnCheckAll_Click(sender As Object, e As EventArgs) Handles btnCheckAll.Click
        Dim i As Integer
        For i = 0 To Me.chklstPanelType.Items.Count - 1
            Me.chklstPanelType.SetItemChecked(i, True)
        Next
    End Sub

End Class
