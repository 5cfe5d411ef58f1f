' Handles the panel builder form's clicks and hovers on base-frame and add-on thumbnails, and
' keeps the shared cPanel array, the tile array and the on-screen counters and heights in step. A
' base-frame MouseDown calls ClearAll, writes a height and type into cPanel(0), and hands off to
' SetBaseFrameInfo. Hovering an add-on thumbnail sets Stack_Ok. A click that follows uses that
' flag to push an add-on onto cPanel(0) through AddOn_Add, and AddOn_Added then updates frame
' heights, image, counter and part number before the catalog view is rebuilt. AddOn_Remove pops
' the top stack level, clearing its tiles, counter, layout and cPanel slot, and then recomputes
' the base, add-on and total height labels.
Imports TALVELIO.v8.mDeclare
Imports TALVELIO.v8.mPanelInfo
Imports TALVELIO.v8.mTileInfo

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "MEMBERS"

    'Determines if getting panel or getting catalog view

    'Create Comm class

#End Region

#Region "ADD-ON"

    ''' <summary>
    ''' index is the thumbnail position 0 to 5 whose counter label is raised, and count is the stack
    ''' slot whose Type picks the row. AddOn_Window_SG goes to the single-glazed row and any other
    ''' type to the double-glazed row. For example, index 2 with a single-glazed panel turns
    ''' lblAddOnSGNumber(2) from 0 into 1. The count label reads cPanel(0).StackOnCount, which
    ''' equals count when AddOn_Added is the caller.
    ''' </summary>
    Private Sub SetAddOnInfo(index As Integer, count As Integer)

        'Increment label label number of add-on windows
        'Add one quantity
        'Label is identified by the location and size of the add-on
        If cPanel(count).Type = cTDIPanel.PanelTypes.AddOn_Window_SG Then
            ' The label text is the counter itself: it is parsed, incremented and written back, so
            ' any other write to this label changes the count.
            lblAddOnSGNumber(index).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(index).Text) + 1)
            Me.lblNumberOfAddOn.Text = "(" & CStr(cPanel(0).StackOnCount) & ")"
        Else
            lblAddOnDGNumber(index).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(index).Text) + 1)
            Me.lblNumberOfAddOn.Text = "(" & CStr(cPanel(0).StackOnCount) & ")"
        End If

    End Sub

    ''' <summary>
    ''' The For bound is evaluated once, so AddOn_Remove runs as many times as there were add-ons at
    ''' the start, even though each call lowers StackOnCount by one. Each call pops whatever level
    ''' is then on top.
    ''' </summary>
    Private Sub RemoveAllAddOns()

        If cPanel(0).StackOnCount <> 0 Then
            For i As Integer = 1 To cPanel(0).StackOnCount
                AddOn_Remove(i)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Pops the top stack level s, which is the value of StackOnCount on entry. Index picks the
    ''' panel whose type selects the counter row and the Outsidepanel/Insidepanel pair that is
    ''' hidden. Tile clearing, the layout shrink and the cPanel reset all use s. With no add-ons,
    ''' only the height labels, combo box and refresh at the end run.
    ''' </summary>
    Public Sub AddOn_Remove(Index As Integer)

        Dim i As Integer
        Dim s As Integer
        ' s is captured before StackOnCount is decremented further down, so every step below
        ' refers to the same popped level.
        s = cPanel(0).StackOnCount

        If cPanel(0).StackOnCount > 0 Then

            ' Scans all twelve tile slots and clears only placed tiles on the level being removed;
            ' tiles on lower levels stay in place.
            For i = 0 To 11
                If cTile(i).Placed Then
                    If cTile(i).StackOnLevel = s Then
                        ClearTile(i)
                    End If
                End If
            Next i

            ' Heights PH_9, PH_13, PH_15, PH_22, PH_24 and PH_37 map to slots 0 through 5, the
            ' same order as the Tag values in the add-on Click handlers, so the counter lowered
            ' here is the one SetAddOnInfo raised. A height outside this list changes no counter.
            Select Case cPanel(Index).Type

                Case cTDIPanel.PanelTypes.AddOn_Window_SG
                    ' This single-glazed branch reads the height from slot s, while the
                    ' double-glazed branch below reads it from slot Index; the two agree when
                    ' Index equals s.
                    Select Case cPanel(s).pHeight
                        Case cTDIPanel.PanelHeights.PH_9
                            Me.lblAddOnSGNumber(0).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(0).Text) - 1)
                            ' Along with the counter, the matching thumbnail is reset to the stock
                            ' single-glazed resource image.
                            Me.Ex_AddOnWinSgl(0).Image = My.Resources.AddOnGlazedSingle
                        Case cTDIPanel.PanelHeights.PH_13
                            Me.lblAddOnSGNumber(1).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(1).Text) - 1)
                            Me.Ex_AddOnWinSgl(1).Image = My.Resources.AddOnGlazedSingle
                        Case cTDIPanel.PanelHeights.PH_15
                            Me.lblAddOnSGNumber(2).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(2).Text) - 1)
                            Me.Ex_AddOnWinSgl(2).Image = My.Resources.AddOnGlazedSingle
                        Case cTDIPanel.PanelHeights.PH_22
                            Me.lblAddOnSGNumber(3).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(3).Text) - 1)
                            Me.Ex_AddOnWinSgl(3).Image = My.Resources.AddOnGlazedSingle
                        Case cTDIPanel.PanelHeights.PH_24
                            Me.lblAddOnSGNumber(4).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(4).Text) - 1)
                            Me.Ex_AddOnWinSgl(4).Image = My.Resources.AddOnGlazedSingle
                        Case cTDIPanel.PanelHeights.PH_37
                            Me.lblAddOnSGNumber(5).Text = CStr(cmm.ConvertStrToInt(lblAddOnSGNumber(5).Text) - 1)
                            Me.Ex_AddOnWinSgl(5).Image = My.Resources.AddOnGlazedSingle
                    End Select

                Case cTDIPanel.PanelTypes.AddOn_Window_DG

                    Select Case cPanel(Index).pHeight
                        Case cTDIPanel.PanelHeights.PH_9
                            Me.lblAddOnDGNumber(0).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(0).Text) - 1)
                            ' Same reset for the double-glazed thumbnail row.
                            Me.Ex_AddOnWinDbl(0).Image = My.Resources.AddOnGlazedDouble
                        Case cTDIPanel.PanelHeights.PH_13
                            Me.lblAddOnDGNumber(1).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(1).Text) - 1)
                            Me.Ex_AddOnWinDbl(1).Image = My.Resources.AddOnGlazedDouble
                        Case cTDIPanel.PanelHeights.PH_15
                            Me.lblAddOnDGNumber(2).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(2).Text) - 1)
                            Me.Ex_AddOnWinDbl(2).Image = My.Resources.AddOnGlazedDouble
                        Case cTDIPanel.PanelHeights.PH_22
                            Me.lblAddOnDGNumber(3).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(3).Text) - 1)
                            Me.Ex_AddOnWinDbl(3).Image = My.Resources.AddOnGlazedDouble
                        Case cTDIPanel.PanelHeights.PH_24
                            Me.lblAddOnDGNumber(4).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(4).Text) - 1)
                            Me.Ex_AddOnWinDbl(4).Image = My.Resources.AddOnGlazedDouble
                        Case cTDIPanel.PanelHeights.PH_37
                            Me.lblAddOnDGNumber(5).Text = CStr(cmm.ConvertStrToInt(lblAddOnDGNumber(5).Text) - 1)
                            Me.Ex_AddOnWinDbl(5).Image = My.Resources.AddOnGlazedDouble
                    End Select

            End Select

            ' Both the outer and inner frame pictures for this level are hidden; the cPanel slot
            ' itself is reset a few steps later.
            Me.Outsidepanel(Index).Visible = False
            Me.Insidepanel(Index).Visible = False

            'Assign height for panels to cooalign by vertical axis
            Me.pnlType.Height = Me.pnlType.Height - Me.Insidepanel(s).Height
            ' Shrinking the height and moving Top down by the same amount keeps pnlType's bottom
            ' edge fixed. For example, a panel 200 high at Top 50 that loses a 40-high inset
            ' becomes 160 high at Top 90, with its bottom still at 250. The panelTop sum that
            ' follows picks up the new Top.
            Me.pnlType.Top = Me.pnlType.Top + Me.Insidepanel(s).Height

            'Add-on height
            Me.panelTop = Me.pnlDesign.Top + Me.pnlGroup.Top + Me.pnlType.Top

            'Clear properties of cPanel
            cPanel(s).pHeight = cTDIPanel.PanelHeights.PH_0
            ' The part number is blanked along with height and type, so the popped slot no longer
            ' contributes to part-number assignment.
            cPanel(s).PartNumber = ""
            cPanel(s).Type = cTDIPanel.PanelTypes.PT_None
            ' StackOnCount is lowered only after slot s is cleared, so s still names the popped
            ' slot up to this point.
            cPanel(0).StackOnCount = s - 1

            Me.lblAddOnHeight.Text = "0"
            ' The count label is rewritten from the decremented StackOnCount rather than by
            ' subtracting from its own text.
            Me.lblNumberOfAddOn.Text = "(" & CStr(cPanel(0).StackOnCount) & ")"

            'Reassign partnumber
            For i = 0 To cPanel(0).StackOnCount
                ' Renumbering from the base (0) up to the new count gives each remaining level a
                ' part number that reflects the reduced stack.
                AssignPanelPartnumber(i)
            Next i
        End If

        'Getting panel and total height
        Me.lblBaseHeight.Text = (cPanel(0).pHeightSTR)
        ' The add-on height always comes from slot 1, the first level above the base. When slot 1
        ' was just popped, its pHeight has been set to PH_0 above.
        Me.lblAddOnHeight.Text = cPanel(1).pHeightSTR
        ' The total is the integer sum of the two label texts; for example, base 42 and add-on 13
        ' give 55.
        Me.lblTotalHeight.Text = CStr(cmm.ConvertStrToInt(Me.lblAddOnHeight.Text) + cmm.ConvertStrToInt(Me.lblBaseHeight.Text))
        ' The stored pHeightTotal is converted from the same total text that is displayed, so the
        ' label and cPanel(0) cannot disagree.
        cPanel(0).pHeightTotal = ConvertPanelHeight_STR_PH(Me.lblTotalHeight.Text)

        'Getting total height in combobox
        Me.cboTypes.Text = Me.lblTotalHeight.Text

        'Refresh panels
        Me.pnlDesign.Refresh()

    End Sub

#End Region

#Region "BASE-FRAME"

    ''' <summary>
    ''' Glass-inset frames offer three heights: Tag "0", "1" and "2" give PH_29, PH_42 and PH_51.
    ''' Any other Tag leaves pHeight as ClearAll left it.
    ''' </summary>
    Private Sub Ex_FlushGlassInset_Panel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FlushGlassInset_Panel0.MouseDown, Ex_FlushGlassInset_Panel1.MouseDown, Ex_FlushGlassInset_Panel2.MouseDown
        ' ClearAll runs before the new height and type are written; placing it after them would
        ' expose those values to whatever ClearAll resets.
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset
        ' SetBaseFrameInfo takes the type just written to cPanel(0), so both type and height must
        ' be set before this call.
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub

    ''' <summary>
    ''' Same three-height mapping as the flush glass-inset handler, for the elevated glass-inset
    ''' type.
    ''' </summary>
    Private Sub Ex_ElevatedGlassInset_Panel0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_ElevatedGlassInset_Panel0.MouseDown, Ex_ElevatedGlassInset_Panel1.MouseDown, Ex_ElevatedGlassInset_Panel2.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub

    ''' <summary>
    ''' Same three-height mapping again, for the convertible glass-inset type.
    ''' </summary>
    Private Sub Ex_ConvertibleGlassInset_Panel0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_ConvertibleGlassInset_Panel0.MouseDown, Ex_ConvertibleGlassInset_Panel1.MouseDown, Ex_ConvertibleGlassInset_Panel2.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub

    ''' <summary>
    ''' Wall frames add a fourth size: Tag "3" gives PH_66 on top of the three glass-inset heights.
    ''' </summary>
    Private Sub Ex_Elevated_Wall_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Elevated_Wall0.MouseDown, Ex_Elevated_Wall1.MouseDown, Ex_Elevated_Wall2.MouseDown, Ex_Elevated_Wall3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub

    ''' <summary>
    ''' Four-height mapping as for walls, storing the flush single-glazed full-height window type.
    ''' </summary>
    Private Sub Ex_FlushSglWindow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FlushSglWindow0.MouseDown, Ex_FlushSglWindow1.MouseDown, Ex_FlushSglWindow2.MouseDown, Ex_FlushSglWindow3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Flush_FH_Window_SG
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub

    ''' <summary>
    ''' Four-height mapping for the flush wall type.
    ''' </summary>
    Private Sub Ex_Flush_Wall_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Flush_Wall0.MouseDown, Ex_Flush_Wall1.MouseDown, Ex_Flush_Wall2.MouseDown, Ex_Flush_Wall3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub
    ''' <summary>
    ''' Four-height mapping for the convertible wall type.
    ''' </summary>
    Private Sub Ex_Convertible_Wall_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Convertible_Wall0.MouseDown, Ex_Convertible_Wall1.MouseDown, Ex_Convertible_Wall2.MouseDown, Ex_Convertible_Wall3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)

    End Sub

    ''' <summary>
    ''' Four-height mapping for the flush double-glazed full-height window type.
    ''' </summary>
    Private Sub Ex_FlushDblWindow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FlushDblWindow0.MouseDown, Ex_FlushDblWindow1.MouseDown, Ex_FlushDblWindow2.MouseDown, Ex_FlushDblWindow3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Flush_FH_Window_DG
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)
    End Sub

    ''' <summary>
    ''' Four-height mapping for the elevated single-glazed full-height window type.
    ''' </summary>
    Private Sub Ex_ElevatedWindow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_ElevatedWindow0.MouseDown, Ex_ElevatedWindow1.MouseDown, Ex_ElevatedWindow2.MouseDown, Ex_ElevatedWindow3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_FH_Window_SG
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)
    End Sub

    ''' <summary>
    ''' Four-height mapping for the elevated double-glazed full-height window type.
    ''' </summary>
    Private Sub Ex_ElevatedDblWindow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_ElevatedDblWindow0.MouseDown, Ex_ElevatedDblWindow1.MouseDown, Ex_ElevatedDblWindow2.MouseDown, Ex_ElevatedDblWindow3.MouseDown
        ClearAll()

        Select Case CType(sender, PictureBox).Tag.ToString
            Case "0"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
            Case "1"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_66
        End Select

        cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_FH_Window_DG
        SetBaseFrameInfo(cPanel(0).Type, ShowOptionWindow, True)
    End Sub

#End Region

#Region "BASE-FRAME-MOUSE"

    ''' <summary>
    ''' Undoes the hover state set by the MouseMove handler below by restoring the default cursor
    ''' and blanking the status text. It covers the wall, single panel and flush glass-inset
    ''' thumbnails.
    ''' </summary>
    Private Sub Ex_Elevated_Wall_MouseLeave(sender As Object, e As EventArgs) Handles Ex_Elevated_Wall0.MouseLeave, Ex_Elevated_Wall1.MouseLeave, Ex_Elevated_Wall2.MouseLeave, Ex_Elevated_Wall3.MouseLeave, Ex_Flush_Wall0.MouseLeave, Ex_Flush_Wall1.MouseLeave, Ex_Flush_Wall2.MouseLeave, Ex_Flush_Wall3.MouseLeave, Ex_Convertible_Wall0.MouseLeave, Ex_Convertible_Wall1.MouseLeave, Ex_Convertible_Wall2.MouseLeave, Ex_Convertible_Wall3.MouseLeave, Ex_Elevated_Panel0.MouseLeave, Ex_Flush_Panel0.MouseLeave, Ex_Convertible_Panel0.MouseLeave, Ex_FlushGlassInset_Panel0.MouseLeave, Ex_FlushGlassInset_Panel1.MouseLeave, Ex_FlushGlassInset_Panel2.MouseLeave
        CType(sender, Control).Cursor = System.Windows.Forms.Cursors.Default
        Status_Text_Icon("", Nothing)
    End Sub

    ''' <summary>
    ''' Shows the hand cursor and the selection prompt while the pointer is over a base-frame
    ''' thumbnail. It runs on every mouse move, so the status text is re-sent repeatedly.
    ''' </summary>
    Private Sub Ex_Elevated_Wall_MouseMove(sender As Object, e As MouseEventArgs) Handles Ex_Elevated_Wall0.MouseMove, Ex_Elevated_Wall1.MouseMove, Ex_Elevated_Wall2.MouseMove, Ex_Elevated_Wall3.MouseMove, Ex_Flush_Wall0.MouseMove, Ex_Flush_Wall1.MouseMove, Ex_Flush_Wall2.MouseMove, Ex_Flush_Wall3.MouseMove, Ex_Convertible_Wall0.MouseMove, Ex_Convertible_Wall1.MouseMove, Ex_Convertible_Wall2.MouseMove, Ex_Convertible_Wall3.MouseMove, Ex_Elevated_Panel0.MouseMove, Ex_Flush_Panel0.MouseMove, Ex_Convertible_Panel0.MouseMove, Ex_FlushGlassInset_Panel0.MouseMove, Ex_FlushGlassInset_Panel1.MouseMove, Ex_FlushGlassInset_Panel2.MouseMove
        CType(sender, Control).Cursor = System.Windows.Forms.Cursors.Hand
        Status_Text_Icon("Click to select a base frame.", Nothing)

    End Sub

#End Region

#Region "PANELS-MOUSE-MOVE"

    ''' <summary>
    ''' The window base-frame thumbnails get the same hover cursor and prompt as the walls and
    ''' panels.
    ''' </summary>
    Private Sub Ex_ElevatedDblWindow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_ElevatedDblWindow0.MouseMove, Ex_ElevatedDblWindow1.MouseMove, Ex_ElevatedDblWindow2.MouseMove, Ex_ElevatedDblWindow3.MouseMove
        CType(sender, Control).Cursor = System.Windows.Forms.Cursors.Hand
        Status_Text_Icon("Click to select a base frame.", Nothing)
    End Sub

    Private Sub Ex_ElevatedSglWindow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_ElevatedWindow0.MouseMove, Ex_ElevatedWindow1.MouseMove, Ex_ElevatedWindow2.MouseMove, Ex_ElevatedWindow3.MouseMove
        CType(sender, Control).Cursor = System.Windows.Forms.Cursors.Hand
        Status_Text_Icon("Click to select a base frame.", Nothing)
    End Sub

    Private Sub Ex_FlushDblWindow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FlushDblWindow0.MouseMove, Ex_FlushDblWindow1.MouseMove, Ex_FlushDblWindow2.MouseMove, Ex_FlushDblWindow3.MouseMove
        CType(sender, Control).Cursor = System.Windows.Forms.Cursors.Hand
        Status_Text_Icon("Click to select a base frame.", Nothing)
    End Sub

    Private Sub Ex_FlushSglWindow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FlushSglWindow0.MouseMove, Ex_FlushSglWindow1.MouseMove, Ex_FlushSglWindow2.MouseMove, Ex_FlushSglWindow3.MouseMove
        CType(sender, Control).Cursor = System.Windows.Forms.Cursors.Hand
        Status_Text_Icon("Click to select a base frame.", Nothing)
    End Sub

    ''' <summary>
    ''' Only blanks the status text; the cursor is left as it is.
    ''' </summary>
    Private Sub Ex_AddOnWinSgl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ex_AddOnWinSgl_0.MouseLeave, Ex_AddOnWinSgl_1.MouseLeave, Ex_AddOnWinSgl_2.MouseLeave, Ex_AddOnWinSgl_3.MouseLeave, Ex_AddOnWinSgl_4.MouseLeave, Ex_AddOnWinSgl_5.MouseLeave
        Status_Text_Icon("", Nothing)
    End Sub

    ''' <summary>
    ''' Decides whether a click on the hovered add-on thumbnail, single- or double-glazed, may go
    ''' ahead. While Wait is set, Stack_Ok keeps its previous value. Placement is refused when the
    ''' base frame is not shown (Outsidepanel(0) hidden), when an add-on is already stacked, or when
    ''' the base is one of the four full-height window types. Otherwise Stack_Ok becomes True, so at
    ''' most one add-on can sit on a non-window base.
    ''' </summary>
    Private Sub Ex_AddOnWinSgl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_AddOnWinSgl_0.MouseMove, Ex_AddOnWinSgl_1.MouseMove, Ex_AddOnWinSgl_2.MouseMove, Ex_AddOnWinSgl_3.MouseMove, Ex_AddOnWinSgl_4.MouseMove, Ex_AddOnWinSgl_5.MouseMove, Ex_AddOnWinDbl_0.MouseMove, Ex_AddOnWinDbl_1.MouseMove, Ex_AddOnWinDbl_2.MouseMove, Ex_AddOnWinDbl_3.MouseMove, Ex_AddOnWinDbl_4.MouseMove, Ex_AddOnWinDbl_5.MouseMove

        ' Stack_Ok is set here and read by both add-on Click handlers, which clear it, so each
        ' click needs a new check from a mouse move over the thumbnail.
        If Wait Then
            Exit Sub
        ElseIf Outsidepanel(0).Visible = False Then
            Stack_Ok = False
            CheckOkPlaceAddOn(sender, Stack_Ok, "Please select base frame first.")
            Exit Sub
        Else
            ' The allowing call runs first; each refused branch below follows it with a second
            ' call passing False and the refusal message.
            CheckOkPlaceAddOn(sender, True, "Click to place Add-On to the panel wall.")
            ' Any add-on already on the stack blocks another, whatever the base type.
            If cPanel(0).StackOnCount >= 1 Then
                Stack_Ok = False
                CheckOkPlaceAddOn(sender, Stack_Ok, "Cannot be stacked on top of other add-on windows.")
                Exit Sub
            ElseIf cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_FH_Window_DG Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_FH_Window_SG Or _
                cPanel(0).Type = cTDIPanel.PanelTypes.Flush_FH_Window_DG Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_FH_Window_SG Then
                Stack_Ok = False
                CheckOkPlaceAddOn(sender, Stack_Ok, "Cannot be stacked on top of glazed window.")
                Exit Sub
            Else
                Stack_Ok = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only if the last mouse move set Stack_Ok, and clears it at once so a repeat click
    ''' without a new move does nothing. Tag 0 to 5 picks PH_9, PH_13, PH_15, PH_22, PH_24 or PH_37,
    ''' the same order AddOn_Remove uses for its counter labels.
    ''' </summary>
    Private Sub Ex_AdOnWinSGL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ex_AddOnWinSgl_0.Click, Ex_AddOnWinSgl_1.Click, Ex_AddOnWinSgl_2.Click, Ex_AddOnWinSgl_3.Click, Ex_AddOnWinSgl_4.Click, Ex_AddOnWinSgl_5.Click

        Dim i As Integer

        'Exit if the cursor pointer is not enable to click add-on windows
        If Stack_Ok = False Then
            Exit Sub
        End If
        Stack_Ok = False

        ' The thumbnail's Tag text is its position in the row and also serves as the counter-label
        ' index passed to AddOn_Added.
        i = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)

        Select Case i
            Case 0
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_9, cTDIPanel.PanelTypes.AddOn_Window_SG)
            Case 1
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_13, cTDIPanel.PanelTypes.AddOn_Window_SG)
            Case 2
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_15, cTDIPanel.PanelTypes.AddOn_Window_SG)
            Case 3
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_22, cTDIPanel.PanelTypes.AddOn_Window_SG)
            Case 4
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_24, cTDIPanel.PanelTypes.AddOn_Window_SG)
            Case 5
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_37, cTDIPanel.PanelTypes.AddOn_Window_SG)
        End Select

        ' After AddOn_Add, the new add-on sits in slot StackOnCount, and storing that number in
        ' its Index records its level. This has to happen before AddOn_Added, which works on the
        ' same slot.
        cPanel(cPanel(0).StackOnCount).Index = cPanel(0).StackOnCount
        ' i chooses which single-glazed counter label SetAddOnInfo raises.
        AddOn_Added(i)

        'Getting height of panel to cboTypes
        Me.cboTypes.Text = Me.lblTotalHeight.Text

        'Generate catalog
        runcatalog = True
        ' runcatalog is raised only around this call and lowered right after, so it reads True
        ' only while the catalog view is being built from here.
        CatalogView_Panel(cPanel(0).StackOnCount, boolCatalogView, False)
        runcatalog = False

    End Sub

    ''' <summary>
    ''' Finishes placing the add-on that AddOn_Add put on top. It expects StackOnCount already
    ''' raised and the top slot's pHeight and Type already set. index is the thumbnail position 0 to
    ''' 5 and is used only to choose the counter label. Frame heights are set first, then the image,
    ''' the counter and the part number.
    ''' </summary>
    Public Sub AddOn_Added(index As Integer)

        ' The frame heights for the top level are set from the height AddOn_Add stored in that
        ' slot.
        SetPanelFrameHeights(cPanel(0).StackOnCount, cPanel(cPanel(0).StackOnCount).pHeight)

        'Setting panel picture via cPanel type
        SetExFrameImage(cPanel(cPanel(0).StackOnCount).Type)

        ' SetAddOnInfo reads the top slot's Type to choose the single- or double-glazed counter
        ' row, so the type must already be stored.
        SetAddOnInfo(index, cPanel(0).StackOnCount)

        'Assign panel's partnumber
        AssignPanelPartnumber(cPanel(0).StackOnCount)

    End Sub

    ''' <summary>
    ''' Mirrors the single-glazed Click handler step for step, but adds AddOn_Window_DG, so
    ''' SetAddOnInfo raises a double-glazed counter.
    ''' </summary>
    Private Sub Ex_AdOnWindbL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ex_AddOnWinDbl_0.Click, Ex_AddOnWinDbl_1.Click, Ex_AddOnWinDbl_2.Click, Ex_AddOnWinDbl_3.Click, Ex_AddOnWinDbl_4.Click, Ex_AddOnWinDbl_5.Click

        Dim i As Integer

        'Exit if the cursor pointer is not enable to click add-on windows
        If Stack_Ok = False Then
            Exit Sub
        End If
        Stack_Ok = False

        ' Tag 0 to 5 maps to the same six heights, in the same order, as the single-glazed row.
        i = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)

        Select Case i
            Case 0
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_9, cTDIPanel.PanelTypes.AddOn_Window_DG)
            Case 1
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_13, cTDIPanel.PanelTypes.AddOn_Window_DG)
            Case 2
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_15, cTDIPanel.PanelTypes.AddOn_Window_DG)
            Case 3
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_22, cTDIPanel.PanelTypes.AddOn_Window_DG)
            Case 4
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_24, cTDIPanel.PanelTypes.AddOn_Window_DG)
            Case 5
                cPanel(0).AddOn_Add(cTDIPanel.PanelHeights.PH_37, cTDIPanel.PanelTypes.AddOn_Window_DG)
        End Select

        ' Records the new top slot's level before AddOn_Added reads that slot.
        cPanel(cPanel(0).StackOnCount).Index = cPanel(0).StackOnCount
        AddOn_Added(i)

        'Getting height of panel to cboTypes
        Me.cboTypes.Text = Me.lblTotalHeight.Text

        'Generate catalog
        runcatalog = True
        ' Same runcatalog bracketing as the single-glazed handler, so the flag is True only during
        ' this catalog build.
        CatalogView_Panel(cPanel(0).StackOnCount, boolCatalogView, False)
        runcatalog = False

    End Sub

#End Region

End Class
