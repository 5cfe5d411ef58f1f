''' <summary>
''' A modal options dialog for the top trim of the first panel in cPanel, and for whether the option
''' window is shown. Load copies cPanel(0).TopTrim, TopTrimWithInsertGlass and ShowOptionWindow into
''' the radio buttons and check box, and OK writes them back. The Cancel flag records which button
''' closed the form: OK sets it False and also sets typeChanged, while Cancel sets it True and
''' leaves the panel unchanged.
''' </summary>
Public Class frmOptionsPanel

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Any state other than the two standard options, including optNone, stores N.
        If optStandard.Checked = True Then
            cPanel(0).TopTrim = cTDIPanel.TopTrims.UNTT
        ElseIf optInsertGlassStandard.Checked = True Then
            cPanel(0).TopTrim = cTDIPanel.TopTrims.UYTT
        Else
            cPanel(0).TopTrim = cTDIPanel.TopTrims.N
        End If

        If chkDisplayWindow.CheckState = CheckState.Checked Then
            ShowOptionWindow = True
        Else
            ShowOptionWindow = False
        End If

        ' This is written whatever top trim was chosen, and it falls back to S when neither
        ' extended option is checked.
        If ExtendedBothSide.Checked = True Then
            cPanel(0).TopTrimWithInsertGlass = cTDIPanel.TopTrimWithInsertGlasses.B
        ElseIf ExtendedOneSide.Checked = True Then
            cPanel(0).TopTrimWithInsertGlass = cTDIPanel.TopTrimWithInsertGlasses.E
        Else
            cPanel(0).TopTrimWithInsertGlass = cTDIPanel.TopTrimWithInsertGlasses.S
        End If

        typeChanged = True
        Cancel = False
        Me.Close()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Glass-inset panel types can choose only the insert-glass trim (UYTT), and other types
        ' only the plain trim (UNTT); optNone stays available to both.
        If cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
            optInsertGlassStandard.Enabled = True
            optStandard.Enabled = False
        Else
            optInsertGlassStandard.Enabled = False
            optStandard.Enabled = True
        End If

        If cPanel(0).TopTrim = cTDIPanel.TopTrims.UNTT Then
            optStandard.Checked = True
        ElseIf cPanel(0).TopTrim = cTDIPanel.TopTrims.UYTT Then
            optInsertGlassStandard.Checked = True
            ' The glass sub-option is restored only for UYTT.
            If cPanel(0).TopTrimWithInsertGlass = cTDIPanel.TopTrimWithInsertGlasses.B Then
                ExtendedBothSide.Checked = True
            ElseIf cPanel(0).TopTrimWithInsertGlass = cTDIPanel.TopTrimWithInsertGlasses.E Then
                ExtendedOneSide.Checked = True
            Else
                StandardGlass.Checked = True
            End If
        Else
            optNone.Checked = True
        End If


        If ShowOptionWindow = False Then
            chkDisplayWindow.CheckState = CheckState.Unchecked
        Else
            chkDisplayWindow.CheckState = CheckState.Checked
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Close()
    End Sub

    Private Sub optInsertGlassStandard_CheckedChanged(sender As Object, e As EventArgs) Handles optInsertGlassStandard.CheckedChanged
        ' This also fires when Load checks optInsertGlassStandard, so the glass sub-options are
        ' usable only while that trim is selected.
        grpInsertGlass.Enabled = optInsertGlassStandard.Checked
    End Sub
End Class
