''' <summary>
''' Edits the options of the first panel in mDeclare.cPanel and the shared catalog code through a
''' modal-style dialog. Load copies the stored values into the radio buttons, showing the door group
''' for door panels or the frame-style group for other types. OK writes the choices back, sets
''' typeChanged and closes. FormClosing then sets mDeclare.Cancel from the OK flag so the caller can
''' tell a confirmed edit from a dismissed one. A timer keeps the wood top trim unavailable while
''' express is selected.
''' </summary>
Public Class frmOptionsPanel

#Region "Variables"
    ''' <summary>
    ''' Set only in btnOK_Click just before Close. Every other way of closing (the cancel button or
    ''' the window's close box) leaves it False, so FormClosing reports Cancel = True.
    ''' </summary>
    Private OK As Boolean
#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If optExpress.Checked = True Then
            If mTileInfo.ChangingCatalogToTQL() = False Then
                optStandard.Checked = True
            End If
        Else
            optStandard.Checked = True
        End If
        mDeclare.CatalogCode = IIf(optExpress.Checked = True, "TQL", "TLE")

        ' Door panels take handle and swing settings, and every other type takes a frame style.
        ' This matches the group Load made visible, so only the settings the user could see are
        ' written.
        If mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Door Then

            ' If no handle button is checked, DoorHandle keeps its earlier value.
            If optBall.Checked = True Then
                mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Ball
            ElseIf optLeverDeadbolt.Checked = True Then
                mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_Deadbolt
            ElseIf optLeverNoLock.Checked = True Then
                mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_NoLock
            ElseIf optNo.Checked = True Then
                mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.None
            End If

            If optRight.Checked Then
                mDeclare.cPanel(0).DoorSwingRight = True
            Else
                mDeclare.cPanel(0).DoorSwingRight = False
            End If
        Else
            If optConventional.Checked = True Then
                mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W
            ElseIf optUniversal.Checked = True Then
                mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U
            ElseIf optElevated.Checked = True Then
                mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E
            ElseIf optFloorFlush.Checked = True Then
                mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X
            End If
        End If

        ' If none of the four trim buttons is checked, TopTrim is left unchanged.
        If optTopTrimNone.Checked = True Then
            mDeclare.cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.N
        ElseIf optTopTrimWood.Checked = True Then
            mDeclare.cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.W
        ElseIf optTopTrimMetal.Checked = True Then
            mDeclare.cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.P
        ElseIf optTopTrimThick.Checked = True Then
            mDeclare.cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.T
        End If

        If chkDisplayWindow.CheckState = CheckState.Checked Then
            mDeclare.ShowOptionWindow = True
        Else
            mDeclare.ShowOptionWindow = False
        End If
        ' Set on every confirmed close, even when no value actually changed.
        mDeclare.typeChanged = True
        OK = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs after both btnOK and btnCancel, since each calls Close, and also when the window is
    ''' closed directly.
    ''' </summary>
    Private Sub frmOptionsPanel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
Handles Me.FormClosing
        'this will throw a cancel flag unless the user confirmed with OK.
        If OK Then

            mDeclare.Cancel = False
        Else

            mDeclare.Cancel = True
        End If
    End Sub


    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' The element order only fixes the loop order. Each label's caption is its own Name plus a
        ' letter for the panel type. For example, KPW on a segmented panel reads "KPWC", while
        ' door panels and any unlisted type keep the default "T".
        Dim KP() As System.Windows.Forms.Label = New System.Windows.Forms.Label(5) {KPW, KPU, KPE, KPH, KPX, KPY}
        Dim ID As String = "T"
        Select Case mDeclare.cPanel(0).Type
            Case cTLEPanel.PanelTypes.Segmented
                ID = "C"
            Case cTLEPanel.PanelTypes.Semi_Segmented
                ID = "S"
            Case cTLEPanel.PanelTypes.Standard
                ID = "T"
            Case cTLEPanel.PanelTypes.SegmentedRail
                ID = "L"
        End Select
        For i = 0 To 5
            KP(i).Text = KP(i).Name.ToString & ID
        Next

        If mDeclare.cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
            pnlDoor.Visible = True
            pnlDoor.BringToFront()
            grpStyle.Visible = False
            grpStyle.SendToBack()
            If mDeclare.cPanel(0).DoorSwingRight = True Then
                optRight.Checked = True
            ElseIf mDeclare.cPanel(0).DoorSwingRight = False Then
                optLeft.Checked = True
            End If
            If mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.None Then
                optNo.Checked = True
            ElseIf mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_Deadbolt Then
                optLeverDeadbolt.Checked = True
            ElseIf mDeclare.cPanel(0).DoorHandle = cTLEPanel.DoorHandles.Lever_NoLock Then
                optLeverNoLock.Checked = True
            End If
        Else
            ' With KP_30 set, the U, H and Y styles are disabled. A stored U style is first
            ' converted to W, so the buttons below never select an option the user could not pick.
            If mDeclare.cPanel(0).KP_30 = True Then
                Select Case mDeclare.cPanel(0).panelFrameStyle
                    Case cTLEPanel.PanelFrameStyles.U
                        mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                End Select
                optConventional.Enabled = True
                KPW.Enabled = True
                optUniversal.Enabled = False
                KPU.Enabled = False
                optElevated.Enabled = True
                KPE.Enabled = True
                opHighElevated.Enabled = False
                KPH.Enabled = False
                optFloorFlush.Enabled = True
                KPX.Enabled = True
                optHighFloorFlush.Enabled = False
                KPY.Enabled = False
            Else
                optConventional.Enabled = True
                optUniversal.Enabled = True
                optElevated.Enabled = True
                opHighElevated.Enabled = True
                optFloorFlush.Enabled = True
                optHighFloorFlush.Enabled = True
                KPU.Enabled = True
                KPW.Enabled = True
                KPH.Enabled = True
                KPE.Enabled = True
                KPX.Enabled = True
                KPY.Enabled = True
            End If

            ' Only four styles are mapped to buttons, so any other stored style leaves no
            ' frame-style button checked by this code.
            If mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.W Then
                optConventional.Checked = True
            ElseIf mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.U Then
                optUniversal.Checked = True
            ElseIf mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                optElevated.Checked = True
            ElseIf mDeclare.cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then
                optFloorFlush.Checked = True
            End If
        End If
        ' The trim buttons are filled for every panel type, doors included, because btnOK_Click
        ' also saves TopTrim for every type.
        Select Case mDeclare.cPanel(0).TopTrim
            Case cTLEPanel.PanelTopTrim.N
                optTopTrimNone.Checked = True
            Case cTLEPanel.PanelTopTrim.W
                optTopTrimWood.Checked = True
            Case cTLEPanel.PanelTopTrim.P
                optTopTrimMetal.Checked = True
            Case cTLEPanel.PanelTopTrim.T
                optTopTrimThick.Checked = True
        End Select
        ' Any catalog code other than "TQL" shows as standard.
        If mDeclare.CatalogCode = "TQL" Then
            optExpress.Checked = True
        Else
            optStandard.Checked = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all six labels, so clicking a caption selects its frame-style button. The
    ''' label's Tag text, "0" to "5", chooses the button, and any other Tag does nothing.
    ''' </summary>
    Private Sub KPW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KPW.Click, KPU.Click, KPE.Click, KPH.Click, KPX.Click, KPY.Click
        Select Case CType(sender, Label).Tag.ToString
            Case "0"
                optConventional.Checked = True
            Case "1"
                optUniversal.Checked = True
            Case "2"
                optElevated.Checked = True
            Case "3"
                opHighElevated.Checked = True
            Case "4"
                optFloorFlush.Checked = True
            Case "5"
                optHighFloorFlush.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Polls instead of reacting to change events. On each tick while express is selected, a
    ''' checked wood trim moves to metal and wood is disabled. Choosing standard enables wood again
    ''' on the next tick.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        If optExpress.Checked = True Then
            If optTopTrimWood.Checked Then
                optTopTrimWood.Checked = False
                optTopTrimMetal.Checked = True
            End If
            optTopTrimWood.Enabled = False
        Else
            optTopTrimWood.Enabled = True
        End If
    End Sub
End Class
