' Draws the dimension marks on the panel design surface and handles the mouse, keyboard and menu
' events for the panel type name, the description, the top trim and panel specials. The paint
' handler reads the positions of the Outsidepanel controls and the cPanel entries, then lays out
' inch labels and tick lines using fixed pixel offsets for each panel type and height. Hover and
' move handlers fill tooltips and the status bar. Mouse handlers set the shared selectedPanelIndex
' and TopTrimOption before the popup menu opens. mnuPopupPanel_Opened, mnuCSpecial_Click and
' mnuCRemoveSpecial_Click then read them to choose between a panel special and a top trim special,
' and each special change ends by recomputing and reassigning a part number.
Imports JalmeVo.v8
Imports SelreBex.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Private f As String

    ''' <summary>
    ''' Paints the annotations on pnlDesign. On screen it draws a dashed maximum-height guide. It
    ''' then draws an overall height dimension at x=5 and section dimensions at x=24 for panel 0,
    ''' followed by one dimension for each visible stacked panel 1 to 3. Every vertical dimension is
    ''' split around its label, and short horizontal ticks mark the ends.
    ''' </summary>
    Private Sub pnlDesign_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDesign.Paint
        Dim pn As Pen = New Pen(Color.DarkBlue, 1)
        Dim brush As Brush = Brushes.DarkBlue
        Dim pnG As Graphics = e.Graphics
        ' Adds pnlType.Top so that the top edge of Outsidepanel(0) lines up with the coordinates
        ' drawn on pnlDesign.
        Dim intHeightTopPanel = Outsidepanel(0).Top + pnlType.Top
        ' Y position where the lower section dimensions start. For example, with a raceway Bottom
        ' of 300, a top trim height of 10 and pnlType.Top of 20, the result is 300-90-10+20-1 =
        ' 219.
        Dim intHeightRaceway = (OutsidePanel_raceway.Bottom) - 90 - pnlTopTrim.Height + pnlType.Top - 1

        ' The guide is skipped in print preview, so only the dimensions appear in the preview.
        If PrintPreview = False Then
            Dim pnMaxHeight As Pen = New Pen(Color.DeepSkyBlue, 1)
            pnMaxHeight.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
            ' Frame style E moves the guide 45 pixels lower, to y 205 instead of 160. In both
            ' cases the label at x 280 sits 15 pixels above the line.
            If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                pnG.DrawLine(pnMaxHeight, 0, 160 + 45, 400, 160 + 45)
                pnG.DrawString("Max Height", New System.Drawing.Font("Arial", 8), Brushes.DeepSkyBlue, 200 + 80, 190)
            Else
                pnG.DrawLine(pnMaxHeight, 0, 160, 400, 160)
                pnG.DrawString("Max Height", New System.Drawing.Font("Arial", 8), Brushes.DeepSkyBlue, 200 + 80, 190 - 45)
            End If

        End If
        'if visible = true means that it is standard.. or special order
        Dim intIndex_for_pHeight As Integer = 0
        ' When panel 0 is PT_None, the visibility test that decides whether any dimensions are
        ' drawn uses Outsidepanel(1) instead.
        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then intIndex_for_pHeight = 1
        If Outsidepanel(intIndex_for_pHeight).Visible = True Then
            ' Bottom y of the drawn stack. For example, a top of 50, a panel height of 100 and a
            ' raceway height of 40 give 50+100+40-1 = 189.
            Dim intL = intHeightTopPanel + Outsidepanel(0).Height + OutsidePanel_raceway.Height - 1

            ' Chr(34) appends a double quote as the inch mark, so a height string of 42 is shown
            ' as 42 followed by the inch mark.
            Dim sL = ConvertPanelHeight_PH_STR(cPanel(0).pHeight, cPanel(0).Type) & Chr(34)

            ' Only a panel 0 with a real type gets the overall and section dimensions. PT_None
            ' falls through to the single tick at the bottom of Outsidepanel(1).
            If cPanel(0).Type <> cTLEPanel.PanelTypes.PT_None Then
                ' A door's overall dimension stops 17 pixels above the stack bottom and has no
                ' section marks.
                If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
                    ' The line stops 5 pixels above the panel's midpoint and resumes 5 below it,
                    ' leaving a 10-pixel gap for the label. With a height of 100, the line ends at
                    ' top+45, the label starts at top+45 and the line resumes at top+55.
                    pnG.DrawLine(pn, 5, intHeightTopPanel, 5, intHeightTopPanel + CInt((Outsidepanel(0).Height / 2) - 5))
                    pnG.DrawLine(pn, 5, intHeightTopPanel + CInt((Outsidepanel(0).Height / 2) + 5), 5, intL - 17)
                    pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 1, intHeightTopPanel + CInt((Outsidepanel(0).Height / 2) - 5))
                    ' The horizontal ticks from x 1 to 39 mark both ends of the overall dimension.
                    pnG.DrawLine(pn, 1, intL - 17, 39, intL - 17)
                    pnG.DrawLine(pn, 1, intHeightTopPanel, 39, intHeightTopPanel)
                Else
                    pnG.DrawLine(pn, 5, intHeightTopPanel, 5, intHeightTopPanel + CInt((Outsidepanel(0).Height / 2) - 5))
                    pnG.DrawLine(pn, 5, intHeightTopPanel + CInt((Outsidepanel(0).Height / 2) + 5), 5, intL)
                    pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 1, intHeightTopPanel + CInt((Outsidepanel(0).Height / 2) - 5))
                    pnG.DrawLine(pn, 1, intL, 39, intL)
                    pnG.DrawLine(pn, 1, intHeightTopPanel, 39, intHeightTopPanel)
                    ' sL is reused for each section label from here on, so every branch sets it
                    ' before drawing.
                    sL = "6" & Chr(34)

                    ' Symmetric and Non_Symmetric panels get no bottom section mark. The other
                    ' types get a 6-inch mark drawn between 16 and 1 pixels above the stack
                    ' bottom, with its label in the gap.
                    If cPanel(0).Type <> cTLEPanel.PanelTypes.Door And cPanel(0).Type <> cTLEPanel.PanelTypes.Non_Symmetric And cPanel(0).Type <> cTLEPanel.PanelTypes.Symmetric _
                    Then
                        pnG.DrawLine(pn, 24, intL - 16, 24, intL - 14)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intL - 14)
                        pnG.DrawLine(pn, 24, intL - 4, 24, intL - 1)
                    End If



                    ' Segmented panels are split into fixed sections. A PH_30 panel gets 9 and 15
                    ' inch marks measured down from the top. Other heights get 15 inch marks
                    ' measured from the raceway line and from the bottom, plus upper sections that
                    ' depend on the height.
                    If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Then
                        ' Short segmented layout: a 9-inch section ending at top+29, followed by a
                        ' 15-inch section ending 18 pixels above the stack bottom.
                        If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                            'short seg
                            sL = "9" & Chr(34)
                            pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 8)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 9)
                            pnG.DrawLine(pn, 24, intHeightTopPanel + 18, 24, intHeightTopPanel + 29)
                            pnG.DrawLine(pn, 18, intHeightTopPanel + 29, 39, intHeightTopPanel + 29)

                            sL = "15" & Chr(34)
                            pnG.DrawLine(pn, 24, intHeightTopPanel + 29, 24, intHeightTopPanel + 45)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 46)
                            pnG.DrawLine(pn, 24, intHeightTopPanel + 56, 24, intL - 18)
                            pnG.DrawLine(pn, 18, intL - 18, 39, intL - 18)
                            'short seg
                        Else
                            'long seg
                            sL = "15" & Chr(34)
                            ' Long segmented layout: a 15-inch section starting at the raceway
                            ' line and closed by a tick 45 pixels below it.
                            pnG.DrawLine(pn, 24, intHeightRaceway, 24, intHeightRaceway + 18)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 18)
                            pnG.DrawLine(pn, 24, intHeightRaceway + 29, 24, intHeightRaceway + 45)
                            pnG.DrawLine(pn, 18, intHeightRaceway + 45, 39, intHeightRaceway + 45)
                            ' The section above the raceway depends on the height: PH_42 gets one
                            ' 6-inch mark, PH_51 one 15-inch mark and PH_66 two 15-inch marks. Any
                            ' other height draws nothing there.
                            If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                                sL = "6" & Chr(34)
                                pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 4)
                                pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 4)
                                pnG.DrawLine(pn, 24, intHeightTopPanel + 14, 24, intHeightRaceway)
                                pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                                pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 18)
                                pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 18)
                                pnG.DrawLine(pn, 24, intHeightTopPanel + 27, 24, intHeightRaceway)
                                pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                            ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                                pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 18)
                                pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 18)
                                ' For PH_66, the second 15-inch mark starts at top+45, where this
                                ' tick is drawn.
                                pnG.DrawLine(pn, 24, intHeightTopPanel + 27, 24, intHeightRaceway - 45)
                                pnG.DrawLine(pn, 18, intHeightTopPanel + 45, 39, intHeightTopPanel + 45)

                                pnG.DrawLine(pn, 24, intHeightTopPanel + 45, 24, intHeightTopPanel + 63)
                                pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 63)
                                pnG.DrawLine(pn, 24, intHeightTopPanel + 72, 24, intHeightRaceway)
                                pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)

                            End If

                            ' A last 15-inch section from 60 to 16 pixels above the stack bottom,
                            ' closed by a short tick from x 22 to 26.
                            sL = "15" & Chr(34)
                            pnG.DrawLine(pn, 24, intL - 60, 24, intL - 45)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intL - 45)
                            pnG.DrawLine(pn, 24, intL - 39, 24, intL - 16)
                            pnG.DrawLine(pn, 22, intL - 16, 26, intL - 16)
                            'long seg
                        End If
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                        'long seg
                        sL = "24" & Chr(34)
                        ' SegmentedRail: a 24-inch section that starts 18 pixels below the raceway
                        ' line and runs down to 16 above the stack bottom.
                        pnG.DrawLine(pn, 18, intHeightRaceway + 18, 39, intHeightRaceway + 18)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 18, 24, intHeightRaceway + 58)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 58)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 69, 24, intL - 16)
                        pnG.DrawLine(pn, 22, intL - 16, 26, intL - 16)
                        sL = "6" & Chr(34)
                        ' A 6-inch mark that fills the 18 pixels between the raceway line and the
                        ' start of the 24-inch section.
                        pnG.DrawLine(pn, 24, intHeightRaceway, 24, intHeightRaceway + 4)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 4)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 14, 24, intHeightRaceway + 16)
                        ' The part above the raceway depends on the height. PH_42 adds a 6-inch
                        ' mark whose label sits at raceway-13. PH_51 adds one 15-inch mark from
                        ' the top, and PH_66 adds two.
                        If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42 Then
                            pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                            sL = "6" & Chr(34)
                            pnG.DrawLine(pn, 24, intHeightRaceway - 4, 24, intHeightRaceway - 6)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway - 4 - 9)
                            pnG.DrawLine(pn, 24, intHeightRaceway - 14, 24, intHeightRaceway - 16)
                        ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51 Then
                            pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                            sL = "15" & Chr(34)
                            pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 19)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 19)
                            pnG.DrawLine(pn, 24, intHeightTopPanel + 28, 24, intHeightRaceway)
                        ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66 Then
                            pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                            sL = "15" & Chr(34)
                            pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 19)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 19)
                            pnG.DrawLine(pn, 24, intHeightTopPanel + 30, 24, intHeightRaceway - 45)
                            pnG.DrawLine(pn, 18, intHeightRaceway - 45, 39, intHeightRaceway - 45)

                            pnG.DrawLine(pn, 24, intHeightTopPanel + 45, 24, intHeightTopPanel + 63)
                            pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 64)
                            pnG.DrawLine(pn, 24, intHeightTopPanel + 74, 24, intHeightRaceway)
                        End If
                    ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
                        'semi seg
                        sL = "30" & Chr(34)
                        ' Semi_Segmented: a 30-inch section from the raceway line down to the
                        ' bottom, with two 15-inch sections above it.
                        pnG.DrawLine(pn, 24, intHeightRaceway, 24, intHeightRaceway + 40)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 40)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 51, 24, intL - 16)
                        pnG.DrawLine(pn, 22, intL - 16, 26, intL - 16)
                        sL = "15" & Chr(34)
                        pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                        pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + 19)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 19)
                        pnG.DrawLine(pn, 24, intHeightTopPanel + 28, 24, intHeightRaceway - 45)
                        pnG.DrawLine(pn, 18, intHeightTopPanel + 45, 39, intHeightTopPanel + 45)

                        pnG.DrawLine(pn, 24, intHeightTopPanel + 45, 24, intHeightTopPanel + 62)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + 63)
                        pnG.DrawLine(pn, 24, intHeightTopPanel + 73, 24, intHeightRaceway)
                    ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                        sL = "24" & Chr(34)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 18, 24, intHeightRaceway + 55)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 55)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 66, 24, intL - 16)
                        pnG.DrawLine(pn, 22, intL - 16, 26, intL - 16)
                    ElseIf cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 Then
                        sL = "30" & Chr(34)
                        pnG.DrawLine(pn, 24, intHeightRaceway, 24, intHeightRaceway + 40)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 40)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 51, 24, intL - 16)
                        pnG.DrawLine(pn, 22, intL - 16, 26, intL - 16)
                    Else

                        'standard seg
                        sL = "30" & Chr(34)
                        pnG.DrawLine(pn, 24, intHeightRaceway, 24, intHeightRaceway + 40)
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightRaceway + 40)
                        pnG.DrawLine(pn, 24, intHeightRaceway + 51, 24, intL - 16)
                        pnG.DrawLine(pn, 22, intL - 16, 26, intL - 16)
                        ' The upper section label is the numeric height, taken from the same
                        ' string used for the overall label, minus 36, which is the 30-inch lower
                        ' section plus the 6-inch bottom mark. A height of 54 is labelled 18.
                        sL = cmm.ConvertStrToInt(ConvertPanelHeight_PH_STR(cPanel(0).pHeight, cPanel(0).Type)) - 36 & Chr(34)
                        pnG.DrawLine(pn, 18, intHeightRaceway, 39, intHeightRaceway)
                        ' The label is centred between the top and the raceway line. With a top of
                        ' 50 and a raceway line of 150, the line runs to 95, the label starts at
                        ' 96 and the line resumes at 105.
                        pnG.DrawLine(pn, 24, intHeightTopPanel, 24, intHeightTopPanel + CInt(((intHeightRaceway - intHeightTopPanel) / 2) - 5))
                        pnG.DrawString(sL, New System.Drawing.Font("Arial", 6.75), brush, 18, intHeightTopPanel + CInt(((intHeightRaceway - intHeightTopPanel) / 2) - 4))
                        pnG.DrawLine(pn, 24, intHeightRaceway - CInt(((intHeightRaceway - intHeightTopPanel) / 2) - 5), 24, intHeightRaceway)

                        'standard seg


                    End If
                End If
            Else

                ' With a PT_None panel 0, only a tick at the bottom of Outsidepanel(1) is drawn.
                pnG.DrawLine(pn, 18, Outsidepanel(1).Bottom + pnlType.Top, 39, Outsidepanel(1).Bottom + pnlType.Top)
            End If

            ' Each visible stacked panel 1 to 3 gets its own dimension. Its label comes from the
            ' cPanel entry with the same index, so cPanel and Outsidepanel must be indexed in
            ' step.
            For lCtr As Integer = 1 To 3
                If Outsidepanel(lCtr).Visible = True Then
                    ' The same pnlType.Top offset used for panel 0 places this panel's top in
                    ' pnlDesign coordinates.
                    Dim intLine = Outsidepanel(lCtr).Top + pnlType.Top
                    Dim strPHeight = ConvertPanelHeight_PH_STR(cPanel(lCtr).pHeight, cPanel(lCtr).Type) & Chr(34)
                    pnG.DrawLine(pn, 18, intLine, 39, intLine)
                    ' This uses the same split around the midpoint as the overall dimension: a gap
                    ' from 5 above to 5 below the middle holds the label.
                    pnG.DrawLine(pn, 24, intLine, 24, intLine + CInt((Outsidepanel(lCtr).Height / 2) - 5))
                    pnG.DrawString(strPHeight, New System.Drawing.Font("Arial", 6.75), brush, 18, intLine + CInt((Outsidepanel(lCtr).Height / 2) - 5))
                    pnG.DrawLine(pn, 24, intLine + CInt((Outsidepanel(lCtr).Height / 2) + 5), 24, intLine + Outsidepanel(lCtr).Height)
                End If
            Next
            pn.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Shows the whole description text as a tooltip, so text too long for the box can still be
    ''' read.
    ''' </summary>
    Private Sub txtPanelTypeDescription_MouseHover(sender As Object, e As EventArgs) Handles txtPanelTypeDescription.MouseHover
        SetToolTips(sender, txtPanelTypeDescription.Text, "", ToolTipIcon.None)
    End Sub
    ''' <summary>
    ''' Leaving the box clears the tooltip that the hover handler set.
    ''' </summary>
    Private Sub txtPanelTypeDescription_Leave(sender As Object, e As EventArgs) Handles txtPanelTypeDescription.Leave
        SetToolTips(sender, "", "", ToolTipIcon.None)
    End Sub
    ''' <summary>
    ''' The hint appears only while the name is under 20 characters. From 20 on, KeyDown shows the
    ''' length rule instead.
    ''' </summary>
    Private Sub cboTypes_MouseMove(sender As Object, e As MouseEventArgs) Handles cboTypes.MouseMove
        If cboTypes.Text.Length < 20 Then
            Status_Text_Icon(StatusBar, "Click the combo box to change panel type name.", Nothing, 0)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list each time it drops down, giving the total height text followed by each
    ''' letter A to Z (character codes 65 to 90). A total height of 42 gives 42A to 42Z. The list
    ''' stays empty when the total height does not convert to a positive number.
    ''' </summary>
    Private Sub cboTypes_DropDown(sender As Object, e As EventArgs) Handles cboTypes.DropDown
        cboTypes.Items.Clear()
        If cmm.ConvertStrToDbl(lblTotalHeight.Text) > 0 Then
            For lcntr = 65 To 90
                cboTypes.Items.Add(Me.lblTotalHeight.Text & Chr(lcntr))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the naming rule in the status bar once the text reaches 20 characters.
    ''' </summary>
    Private Sub cboTypes_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTypes.KeyDown
        If cboTypes.Text.Length >= 20 Then
            Status_Text_Icon(StatusBar, "Panel Type name must have no space and no longer than 20 characters", Nothing, 0)
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Copies the typed name into strPanelTypeName on every change and refreshes the property grid
    ''' so it shows the new name.
    ''' </summary>
    Private Sub cboTypes_TextChanged(sender As Object, e As EventArgs) Handles cboTypes.TextChanged
        strPanelTypeName = cboTypes.Text
        PanelPropertyGrid.Refresh()
        PanelPropertyGrid.Update()
        ' From here to the end of the handler, runtime errors are skipped, so the base frame
        ' switch cannot raise an error out of the text change.
        On Error Resume Next
        ' SwitchBaseFrameOptions receives 1 when panel 0 is hidden and 0 otherwise.
        If cPanel(0).Visible = False Then 'door
            SwitchBaseFrameOptions(1)
        Else
            SwitchBaseFrameOptions(0)
        End If


    End Sub



    ''' <summary>
    ''' Writes the description into cPanel(0) on every keystroke, then redraws the property grid so
    ''' it stays in step.
    ''' </summary>
    Private Sub txtPanelTypeDescription_TextChanged(sender As Object, e As EventArgs) Handles txtPanelTypeDescription.TextChanged
        cPanel(0).TypeDescription = txtPanelTypeDescription.Text
        PanelPropertyGrid.Refresh()
        PanelPropertyGrid.Update()
    End Sub

    ''' <summary>
    ''' An index of 0 tells the popup menu and the special handlers that no stacked panel is
    ''' selected.
    ''' </summary>
    Private Sub pnlType_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlType.MouseUp
        selectedPanelIndex = 0 'right click on panel type will show no special options
    End Sub

    ''' <summary>
    ''' Shared by the description box and the type combo. Pressing Enter saves, but only when a type
    ''' name has been entered.
    ''' </summary>
    Private Sub cboTypes_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPanelTypeDescription.KeyUp, cboTypes.KeyUp
        If e.KeyCode = Keys.Enter Then
            If cboTypes.Text <> "" Then SaveFiles(False)
        End If
    End Sub

    ''' <summary>
    ''' Builds the tooltip text from the part number and description of the panel special or top
    ''' trim special, when one is set, followed by the option header and a separator line. It then
    ''' shows the text as a tooltip titled Title, sets a status hint and returns the text.
    ''' </summary>
    Private Function ShowPanelColorOption(index As Integer, sender As Object, Optional Title As String = "", Optional isTopTrim As Boolean = False) As String
        'this is used to show Special Pricing/Description:
        Dim stroptions As String
        stroptions = cmm.OptionsOnToolTip(1, "Option", "Description")
        stroptions = stroptions & "-----------------------------------------------------"
        ' Errors in the block below are skipped, so the tooltip and status hint are still set with
        ' whatever text was built.
        On Error Resume Next
        With cPanel(index)
            If isTopTrim = True Then
                If .SpecialTopTrim.special Then
                    ShowPanelColorOption = .SpecialTopTrim.sPartnumber & vbCr & .SpecialTopTrim.sPartDescription & vbCr & vbCr
                End If
                ' When no special is set, the return value starts empty, so the text holds only
                ' the header and the separator.
                ShowPanelColorOption = ShowPanelColorOption & stroptions & vbCr
            Else
                If .Special.special = True Then
                    ShowPanelColorOption = .Special.sPartnumber & vbCr & .Special.sPartDescription & vbCr & vbCr
                End If
                ShowPanelColorOption = ShowPanelColorOption & stroptions & vbCr
            End If
        End With

        SetToolTips(sender, ShowPanelColorOption, Title, ToolTipIcon.Info)
        Status_Text_Icon(StatusBar, "Right click for Options", Nothing, 0)
    End Function
    ''' <summary>
    ''' The tooltip is attached to StatusBar rather than to the hovered picture.
    ''' </summary>
    Private Sub picStatusBarColor_MouseHover(sender As Object, e As EventArgs) Handles picStatusBarColor.MouseHover
        SetToolTips(StatusBar, "Default Fabric Color", "", ToolTipIcon.None)
    End Sub
    ''' <summary>
    ''' The status text names the swing direction, and it is set only when panel 0 is a door. For
    ''' example: Right Swing - click to change door swing option.
    ''' </summary>
    Private Sub lblDoorSwing_MouseHover(sender As Object, e As EventArgs) Handles lblDoorSwing.MouseHover
        Dim strDir As String
        strDir = " - click to change door swing option."
        If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
            If cPanel(0).DoorSwingRight = True Then
                strDir = "Right Swing" & strDir
            Else
                strDir = "Left Swing" & strDir
            End If
            Status_Text_Icon(StatusBar, strDir, Nothing, 0)
        End If
    End Sub

    ''' <summary>
    ''' Wired to lblPanelType and echoes that label's text in the status bar.
    ''' </summary>
    Private Sub lblPanelFrameStyle_MouseMove(sender As Object, e As MouseEventArgs) Handles lblPanelType.MouseMove
        Status_Text_Icon(StatusBar, lblPanelType.Text, Nothing, 0)
    End Sub

    ''' <summary>
    ''' TopTrimOption is set before the button check, so a right click leaves it True.
    ''' mnuPopupPanel_Opened then enables the top trim items, and mnuCSpecial_Click clears the flag
    ''' after it finishes.
    ''' </summary>
    Private Sub lblTopTrim_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTopTrim.MouseDown, picTopTrimOption.MouseDown
        TopTrimOption = True
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click opens the option dialog in top trim mode, copies the result into the
            ' property, then clears the flag.
            ShowPanelOption(True, TopTrimOption, False)
            UpdateToptrimProperty()
            TopTrimOption = False
        Else
            ' A right click attaches the shared popup menu to both top trim controls so that it
            ' opens from either one.
            lblTopTrim.ContextMenuStrip = mnuPopupPanel
            picTopTrimOption.ContextMenuStrip = mnuPopupPanel

        End If

    End Sub


    ''' <summary>
    ''' Clearing TopTrimOption first means a later popup is not treated as a top trim edit. Only a
    ''' left click opens the panel option dialog.
    ''' </summary>
    Private Sub outsidePic_0_MouseDown(sender As Object, e As MouseEventArgs) Handles outsidePic_0.MouseDown, lblPanelPartnumber0.MouseDown
        TopTrimOption = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ShowPanelOption(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Clears the status text when the pointer leaves any of the three controls that set it.
    ''' </summary>
    Private Sub lblTopTrim_MouseLeave(sender As Object, e As EventArgs) Handles lblTopTrim.MouseLeave, picTopTrimOption.MouseLeave, lblDoorSwing.MouseLeave
        Status_Text_Icon(StatusBar, "", Nothing, 0)
    End Sub

    ''' <summary>
    ''' Selects index 0 for the top trim. A TopTrimON_Counter above 0 means the options are set, and
    ''' the status text reflects that.
    ''' </summary>
    Private Sub picTopTrimOption_MouseMove(sender As Object, e As MouseEventArgs) Handles picTopTrimOption.MouseMove
        selectedPanelIndex = 0
        If cPanel(0).TopTrimON_Counter > 0 Then
            Status_Text_Icon(StatusBar, "Right click for changing options.", Nothing, 0)
            Exit Sub
        End If
        Status_Text_Icon(StatusBar, "Option incomplete. Right click for Options.", Nothing, 0)
    End Sub

    ''' <summary>
    ''' When the top trim options are set, shows the special tooltip titled with the top trim part
    ''' number. Otherwise it clears the tooltip.
    ''' </summary>
    Private Sub picTopTrimOption_MouseHover(sender As Object, e As EventArgs) Handles picTopTrimOption.MouseHover
        selectedPanelIndex = 0
        If cPanel(0).TopTrimON_Counter > 0 Then
            ShowPanelColorOption(0, sender, cPanel(0).TopTrimPartNumber, True)
            Exit Sub
        End If
        SetToolTips(sender, "", "", ToolTipIcon.None)
    End Sub
    ''' <summary>
    ''' Builds the status text from the TopTrim value. A value not listed leaves only the click
    ''' hint.
    ''' </summary>
    Private Sub lblTopTrim_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTopTrim.MouseMove
        selectedPanelIndex = 0
        Dim strDir As String
        strDir = " - click to change top trim option."
        With cPanel(0)
            Select Case .TopTrim
                Case cTLEPanel.PanelTopTrim.W
                    strDir = "Top Trim, Wood" & strDir
                Case cTLEPanel.PanelTopTrim.N
                    strDir = "No Top Trim" & strDir
                Case cTLEPanel.PanelTopTrim.P
                    strDir = "Top Trim, Matel" & strDir
                Case cTLEPanel.PanelTopTrim.T
                    strDir = "Top Trim, Thick" & strDir
            End Select
        End With
        Status_Text_Icon(StatusBar, strDir, Nothing, 0)
    End Sub

    ''' <summary>
    ''' Same behaviour as the top trim picture hover, applied to the label.
    ''' </summary>
    Private Sub lblTopTrim_MouseHover(sender As Object, e As EventArgs) Handles lblTopTrim.MouseHover
        selectedPanelIndex = 0
        If cPanel(0).TopTrimON_Counter > 0 Then
            ShowPanelColorOption(0, sender, cPanel(0).TopTrimPartNumber, True)
            Exit Sub
        End If
        SetToolTips(sender, "", "", ToolTipIcon.None)
    End Sub


    ''' <summary>
    ''' Opens the special dialog for the selected stacked panel when selectedPanelIndex is above 0,
    ''' and for the top trim otherwise. makeSpecialWidth supplies the default width passed to the
    ''' dialog.
    ''' </summary>
    Private Sub mnuCSpecial_Click(sender As Object, e As EventArgs) Handles mnuCSpecial.Click

        If selectedPanelIndex > 0 Then 'normal panel
            MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.Panel
        Else 'topTrim special option
            MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.Panel_TopTrim
        End If
        _specialWidth = makeSpecialWidth()

        If MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.Panel Then
            Dim pn = cPanel(selectedPanelIndex)
            cSelriliaSpecials.ShowSpecialDialog(pn.Special.special, _specialWidth, pn.Special.sListPrice, pn.Special.sPartDescription, pn.Special.sSIFNote, pn.Special.sReportNote, pn.Special.sPartnumber, "")
            ' Cancel returns before anything is copied, so the panel and its part number are left
            ' unchanged.
            If cSelriliaSpecials.Cancel Then Exit Sub
            pn.Special.special = cSelriliaSpecials.specialSpecial
            pn.Special.sWidth = cSelriliaSpecials.specialWidth
            pn.Special.sListPrice = cSelriliaSpecials.specialListPrice
            pn.Special.sPartDescription = cSelriliaSpecials.specialPartDescription
            pn.Special.sSIFNote = cSelriliaSpecials.specialSIFNote
            pn.Special.sReportNote = cSelriliaSpecials.specialReportNote
            pn.Special.sPartnumber = cSelriliaSpecials.specialPartnumber

            ' The part number is looked up again with the special width, and the result is then
            ' pushed back to the panel with AssignPanelPartnumber.
            pn.PartNumber = FindPartNumber_Panel(pn.Type, ConvertPanelHeight_PH_STR(pn.pHeight, pn.Type), pn.Special.sWidth)
            _specialWidth = pn.Special.sWidth
            AssignPanelPartnumber(selectedPanelIndex)
        ElseIf MakeSpecialItem = cSelriliaSpecials.TekSpecialItems.Panel_TopTrim Then
            With cPanel(0).SpecialTopTrim
                cSelriliaSpecials.ShowSpecialDialog(.special, _specialWidth, .sListPrice, .sPartDescription, .sSIFNote, .sReportNote, .sPartnumber, "")
                ' Cancel returns before the top trim special or its part number is touched.
                If cSelriliaSpecials.Cancel Then Exit Sub
                .special = cSelriliaSpecials.specialSpecial
                .sWidth = cSelriliaSpecials.specialWidth
                .sListPrice = cSelriliaSpecials.specialListPrice
                .sPartDescription = cSelriliaSpecials.specialPartDescription
                .sSIFNote = cSelriliaSpecials.specialSIFNote
                .sReportNote = cSelriliaSpecials.specialReportNote
                .sPartnumber = cSelriliaSpecials.specialPartnumber

                ' The top trim part number is recomputed from the trim kind and the new special
                ' width, and AssignToptrimPartnumber applies it after the block.
                cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, .sWidth)
                _specialWidth = .sWidth

            End With
            AssignToptrimPartnumber()
        End If

        TopTrimOption = False
    End Sub

    ''' <summary>
    ''' Enables the special items according to what was clicked. For index 0 in top trim mode, both
    ''' items are off when the trim is N. Otherwise Special is on and Remove follows the special
    ''' flag. Index 0 outside top trim mode disables both items. A stacked panel enables Special,
    ''' and Remove follows that panel's special flag.
    ''' </summary>
    Private Sub mnuPopupPanel_Opened(sender As Object, e As EventArgs) Handles mnuPopupPanel.Opened
        'showing the items that is viewable

        If selectedPanelIndex = 0 Then
            If TopTrimOption Then
                If cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.N Then
                    mnuCSpecial.Enabled = False
                    mnuCRemoveSpecial.Enabled = False

                    Exit Sub
                Else
                    mnuCSpecial.Enabled = True
                    If cPanel(0).SpecialTopTrim.special = True Then
                        mnuCRemoveSpecial.Enabled = True
                    Else
                        mnuCRemoveSpecial.Enabled = False
                    End If
                    Exit Sub
                End If
            End If
            mnuCSpecial.Enabled = False
            mnuCRemoveSpecial.Enabled = False
            Exit Sub
        End If
        mnuCSpecial.Enabled = True
        If cPanel(selectedPanelIndex).Special.special = True Then
            mnuCRemoveSpecial.Enabled = True
        Else
            mnuCRemoveSpecial.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Clears the current tile's specials, then looks up its part number using the width left in
    ''' Specials afterwards, assigns the number and repaints the tile.
    ''' </summary>
    Private Sub munRemoveSpecials_Click(sender As Object, e As EventArgs) Handles munRemoveSpecials.Click
        ClearTileSpecials(IntcurrentTile)
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        cTile(IntcurrentTile).Refresh()
    End Sub


    ''' <summary>
    ''' An index of 0 or less clears the top trim special and recomputes the trim part number.
    ''' Otherwise the selected panel's special is cleared and its part number is recomputed from
    ''' type, height and width.
    ''' </summary>
    Private Sub mnuCRemoveSpecial_Click(sender As Object, e As EventArgs) Handles mnuCRemoveSpecial.Click
        If selectedPanelIndex <= 0 Then
            'topTrim
            ClearTopTrimSpecials()
            cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, cPanel(0).SpecialTopTrim.sWidth)
        Else
            'panel special
            ClearAddOnSpecials(selectedPanelIndex)
            Dim pn = cPanel(selectedPanelIndex)
            pn.PartNumber = FindPartNumber_Panel(pn.Type, ConvertPanelHeight_PH_STR(pn.pHeight, pn.Type), pn.Special.sWidth)
        End If
        ' This runs after either branch, with index 0 when the top trim was cleared.
        AssignPanelPartnumber(selectedPanelIndex)
    End Sub

End Class
