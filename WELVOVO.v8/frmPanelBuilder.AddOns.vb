' Runs the panel builder's add-on frame picker: twelve picture boxes whose Tag holds an index that
' selects an add-on height and a Symmetric or Non_Symmetric type. Hovering a frame runs
' CheckOkToPlaceAddOn (and, for stacks on a base, CheckMaxTotalHeight), which store the verdict in
' Stack_Ok and the reason in StackOn_Text; CheckOkPlaceAddOn turns these into a cursor and a
' status bar message. A click, gated on Stack_Ok, stacks the add-on onto the base cPanel(0), whose
' StackOnCount names the topmost add-on slot. The bool12/21/24/30inchadded flags are set on
' placement and cleared by AddOn_Remove, and every later check reads them. AddOn_Remove always
' takes the topmost slot and recomputes the height labels, pHeightTotal and layout.
#Region "Imports"

Imports System.Drawing.Text

Imports System.Math

Imports JalmeVo.v8.CommV8

Imports WELVOVO.v8.Database

Imports WELVOVO.v8.frmGeneralMessage.WELVOVOMessageBox
Imports JalmeVo.v8.CommV8.cCommon

Imports SelreBex.v8.CommV8

#End Region

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Class Objects & Variables"


#Region "Tempory Check"

#End Region


#End Region

    ''' <summary>
    ''' Older rule set keyed on the base panel's pHeight and frame style rather than on the add-on
    ''' flags. It returns False with a reason in StackOn_Text, or True with the "Click to place"
    ''' prompt left in StackOn_Text.
    ''' </summary>
    Private Function CheckOkToPlaceAddOn_OLD(index As Integer) As Boolean

        CheckOkToPlaceAddOn_OLD = False

        ' While Wait is set nothing may be placed, and the message is blanked so the status bar
        ' shows no reason.
        If Wait Then
            CheckOkToPlaceAddOn_OLD = False
            StackOn_Text = ""
            Exit Function
        End If

        If cPanel(0).Visible = False Then
            CheckOkToPlaceAddOn_OLD = False
            StackOn_Text = "Please select base frame first."
            Exit Function
        ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
            CheckOkToPlaceAddOn_OLD = False
            StackOn_Text = "Cannot be applied to the top of a Door Panel."
            Exit Function
        End If

        StackOn_Text = "Click to place Add-On to the panel."

        ' A base may carry at most two add-ons; the count is checked before any height rule.
        If cPanel(0).StackOnCount >= 2 Then
            CheckOkToPlaceAddOn_OLD = False
            StackOn_Text = "Cannot apply more than two Add-ons on this panel."
            Exit Function
        End If

        ' Elevated style E: a total height equal to PH_66 rejects every index, then each base
        ' height excludes its own index groups.
        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
            If cPanel(0).pHeightTotal = cTLEPanel.PanelHeights.PH_66 Then
                CheckOkToPlaceAddOn_OLD = False
                StackOn_Text = "The maximun height of the panel is 66" & Chr(34)
                Exit Function
            End If

            Select Case cPanel(0).pHeight
                Case cTLEPanel.PanelHeights.PH_36
                    If (index = 1 Or index = 4) Then
                        CheckOkToPlaceAddOn_OLD = False
                        StackOn_Text = "Cannot be applied on this panel."
                        Exit Function
                    ElseIf (index = 2 Or index = 5) Then
                        If cPanel(0).pHeightTotal >= 135 Then
                            CheckOkToPlaceAddOn_OLD = False
                            StackOn_Text = "The maximum height of the panel is 66" & Chr(34)
                            Exit Function
                        End If
                    End If
                    CheckOkToPlaceAddOn_OLD = True
                    Exit Function

                Case cTLEPanel.PanelHeights.PH_42
                    If (index = 3 Or index = 0 Or index = 2 Or index = 5) Then
                        CheckOkToPlaceAddOn_OLD = False
                        StackOn_Text = "Cannot be applied on this panel."
                        Exit Function
                    End If
                    CheckOkToPlaceAddOn_OLD = True
                    Exit Function

                Case cTLEPanel.PanelHeights.PH_51
                    If (index = 1 Or index = 4 Or index = 2 Or index = 5) Then
                        CheckOkToPlaceAddOn_OLD = False
                        StackOn_Text = "The maximum height of the panel is 66" & Chr(34)
                        Exit Function
                    End If
                    CheckOkToPlaceAddOn_OLD = True
                    Exit Function

            End Select

            ' An E-style base whose pHeight is not PH_36, PH_42 or PH_51 ends here with False
            ' while StackOn_Text still holds the "Click to place" prompt.
            Exit Function

        End If

        ' Non-elevated bases: any pHeight not listed below falls through to False.
        Select Case cPanel(0).pHeight
            Case cTLEPanel.PanelHeights.PH_36, cTLEPanel.PanelHeights.PH_51
                If (index = 1 Or index = 4) Then
                    CheckOkToPlaceAddOn_OLD = False
                    StackOn_Text = "Cannot be applied on this panel."
                    Exit Function
                End If
                ' Once a 30-inch add-on is flagged, nothing more goes on a 36 or 51 base, with an
                ' empty message.
                If bool30inchadded Then
                    CheckOkToPlaceAddOn_OLD = False
                    StackOn_Text = ""
                    Exit Function
                End If
                CheckOkToPlaceAddOn_OLD = True
                Exit Function

            Case cTLEPanel.PanelHeights.PH_42
                If (index = 3 Or index = 0 Or index = 2 Or index = 5) Then
                    CheckOkToPlaceAddOn_OLD = False
                    StackOn_Text = "Cannot be applied on this panel."
                    Exit Function
                End If
                If bool24inchadded Then
                    CheckOkToPlaceAddOn_OLD = False
                    StackOn_Text = ""
                    Exit Function
                End If
                CheckOkToPlaceAddOn_OLD = True
                Exit Function

            Case cTLEPanel.PanelHeights.PH_66
                If (index = 1 Or index = 4 Or index = 2 Or index = 5) Then
                    CheckOkToPlaceAddOn_OLD = False
                    StackOn_Text = "Cannot be applied on this panel."
                    Exit Function
                End If
                CheckOkToPlaceAddOn_OLD = True
                Exit Function

        End Select
        Exit Function
    End Function

    ''' <summary>
    ''' Current placement rule used by CheckOkPlaceAddOn. Indexes 6 to 9 (the 12 and 21 add-ons)
    ''' belong only on a PH_30 base or in an empty builder, and the other indexes only on other
    ''' bases. An index outside 0 to 11 reaches a Case Else and returns the default False.
    ''' </summary>
    Private Function CheckOkToPlaceAddOn(index As Integer) As Boolean

        CheckOkToPlaceAddOn = False

        If Wait Then
            CheckOkToPlaceAddOn = False
            StackOn_Text = ""
            Exit Function
        End If

        ' Cleared here so that an index matched by no case leaves an empty reason rather than a
        ' stale one.
        StackOn_Text = ""

        If cPanel(0).Visible Then
            If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then
                CheckOkToPlaceAddOn = False
                StackOn_Text = "Cannot place to the top of a Door Panel."
            Else
                StackOn_Text = "Click to place Add-On to the panel."
                ' A PH_30 base takes only indexes 6 to 9, and StackOnCount is not checked here;
                ' either flag blocks the next one, so such a base holds one 12 or 21 add-on.
                ' Example: bool12inchadded True and hovering index 7 gives False with the "Cannot
                ' Stack to 12'' or 21''" message.
                If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30 Then
                    Select Case index
                        Case 6, 7, 8, 9
                            If Not bool12inchadded And Not bool21inchadded Then
                                CheckOkToPlaceAddOn = True
                            Else
                                CheckOkToPlaceAddOn = False
                                StackOn_Text = "Cannot Stack to 12'' or 21'' add-on panel frame."
                            End If
                        Case 0, 1, 2, 3, 4, 5, 10, 11
                            CheckOkToPlaceAddOn = False
                            StackOn_Text = "Cannot place to the 30 inches Panel."
                        Case Else
                    End Select
                    Exit Function
                End If
                ' On any base other than PH_30, indexes 6 to 9 are refused with a prompt to use a
                ' 30 inch panel instead.
                Select Case index
                    Case 6, 7, 8, 9
                        StackOn_Text = "Place this Add-On to the 30 inches Panel."
                        CheckOkToPlaceAddOn = False
                    Case 0, 1, 2, 3, 4, 5, 10, 11
                        ' The order of these checks decides which reason is shown: 12/21 flags,
                        ' then the two-add-on limit, then 24/30 flags, then height. Example:
                        ' StackOnCount 2 with a 24 present reports the two-add-on limit.
                        If bool12inchadded Or bool21inchadded Then
                            CheckOkToPlaceAddOn = False
                            StackOn_Text = "Cannot Stack to 12'' or 21'' add-on panel frame."
                            Exit Function
                        End If
                        If cPanel(0).StackOnCount >= 2 Then
                            CheckOkToPlaceAddOn = False
                            StackOn_Text = "Cannot place more than two Add-ons on this panel."
                            Exit Function
                        End If
                        If (bool24inchadded Or bool30inchadded) Then
                            CheckOkToPlaceAddOn = False
                            StackOn_Text = "Cannot Stack to 24'' or 30'' add-on panel frame."
                            Exit Function
                        End If
                        ' CheckMaxTotalHeight writes msg only on failure, so on success
                        ' StackOn_Text keeps the "Click to place" prompt set above.
                        Dim msg As String = ""
                        CheckOkToPlaceAddOn = CheckMaxTotalHeight(index, msg, True)
                        If CheckOkToPlaceAddOn Then Exit Function
                        StackOn_Text = msg
                    Case Else
                End Select
            End If
        Else
            ' No visible base: indexes 6 to 9 start a stack only while slot 1 is hidden.
            Select Case index
                Case 6, 7, 8, 9
                    If cPanel(1).Visible Then
                        CheckOkToPlaceAddOn = False
                        StackOn_Text = "Cannot Stack on this Panel Frame."
                    Else
                        StackOn_Text = "Click to place Add-On Panel Frame."
                        CheckOkToPlaceAddOn = True
                    End If
                    Exit Function

                ' Without a base there is no total height yet, so these indexes get the flag and
                ' count checks but no CheckMaxTotalHeight call.
                Case 0, 1, 2, 3, 4, 5, 10, 11
                    If bool12inchadded Or bool21inchadded Then
                        CheckOkToPlaceAddOn = False
                        StackOn_Text = "Cannot Stack to 12'' or 21'' add-on panel frame."
                        Exit Function
                    End If
                    If cPanel(0).StackOnCount >= 2 Then
                        CheckOkToPlaceAddOn = False
                        StackOn_Text = "Cannot place more than two Add-ons on this panel."
                        Exit Function
                    End If
                    If (bool24inchadded Or bool30inchadded) Then
                        CheckOkToPlaceAddOn = False
                        StackOn_Text = "Cannot Stack to 24'' or 30'' add-on panel frame."
                        Exit Function
                    End If
                    CheckOkToPlaceAddOn = True
                    Exit Function
            End Select
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Checks cPanel(0).pHeightTotal against two limits per index group. At or below the lower
    ''' limit passes; above it, an E-style base fails; otherwise the upper limit decides. Shorter
    ''' add-ons get higher limits: 91/135 for indexes 2 and 5, 108/153 for 1 and 4, 135/180 for 0
    ''' and 3, 153/207 for 10 and 11. Any other index hits no Return and yields False with msg
    ''' unchanged.
    ''' </summary>
    Private Function CheckMaxTotalHeight(Index As Integer, ByRef msg As String, Optional elvatedPanel As Boolean = True) As Boolean

        Select Case Index
            Case 2, 5
                If bool24inchadded Then
                    msg = "Cannot Stack to 24'' Add-on panel frame."
                    Return False
                End If
                ' Example: index 5 with pHeightTotal 120 is above 91, so an E-style base fails
                ' with the elevated message, while any other base passes because 120 is at most
                ' 135.
                If cPanel(0).pHeightTotal <= 91 Then Return True
                If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                    msg = "The max height of the Elevated Panel is 66 Inches"
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 135 Then
                    Return True
                Else
                    msg = "The max height of this Panel is 81 Inches"
                    Return False
                End If
            ' A 24 add-on cannot sit on a flagged 30 add-on; the same pattern follows with the
            ' 108/153 limits.
            Case 1, 4
                If bool30inchadded Then
                    msg = "Cannot Stack to 30'' Add-on panel frame."
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 108 Then Return True
                If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                    msg = "The max height of the Elevated Panel is 66 Inches"
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 153 Then
                    Return True
                Else
                    msg = "The max height of this Panel is 81 Inches"
                    Return False
                End If
            ' The 15 and 9 add-ons (this case and the next) are refused on top of either a 24 or a
            ' 30 add-on.
            Case 0, 3
                If bool24inchadded Or bool30inchadded Then
                    msg = "Cannot Stack to 24'' or 30'' Add-on panel frame."
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 135 Then Return True
                If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                    msg = "The max height of the Elevated Panel is 66 Inches"
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 180 Then
                    Return True
                Else
                    msg = "The max height of this Panel is 81 Inches"
                    Return False
                End If
            Case 10, 11
                If bool24inchadded Or bool30inchadded Then
                    msg = "Cannot Stack to 24'' or 30'' Add-on panel frame."
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 153 Then Return True
                If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.E Then
                    msg = "The max height of the Elevated Panel is 66 Inches"
                    Return False
                End If
                If cPanel(0).pHeightTotal <= 207 Then
                    Return True
                Else
                    msg = "The max height of this Panel is 81 Inches"
                    Return False
                End If
        End Select

    End Function

    ''' <summary>
    ''' Hover feedback for all twelve add-on frames; each run also refreshes Stack_Ok, which
    ''' MouseDown relies on.
    ''' </summary>
    Private Sub Ex_AddFrame_MouseMove(sender As Object, e As MouseEventArgs) Handles _
            Ex_AddFrame_4.MouseMove, Ex_AddFrame_5.MouseMove, Ex_AddFrame_1.MouseMove, Ex_AddFrame_0.MouseMove, Ex_AddFrame_2.MouseMove, Ex_AddFrame_3.MouseMove, _
            Ex_AddFrame_7.MouseMove, Ex_AddFrame_9.MouseMove, Ex_AddFrame_8.MouseMove, Ex_AddFrame_6.MouseMove, Ex_AddFrame_11.MouseMove, Ex_AddFrame_10.MouseMove

        ' The frame's Tag string is its add-on index, the same index the placement checks and the
        ' Select below use.
        Dim i As Integer = cmm.ConvertStrToInt(DirectCast(sender, PictureBox).Tag.ToString)
        CheckOkPlaceAddOn(sender, i)

    End Sub

    ''' <summary>
    ''' Places the add-on chosen by the clicked frame's Tag index, then refreshes the feedback for
    ''' the same frame.
    ''' </summary>
    Private Sub Ex_AddFrame_MouseDown(sender As Object, e As MouseEventArgs) Handles _
            Ex_AddFrame_4.MouseDown, Ex_AddFrame_5.MouseDown, Ex_AddFrame_1.MouseDown, Ex_AddFrame_0.MouseDown, Ex_AddFrame_2.MouseDown, Ex_AddFrame_3.MouseDown, _
            Ex_AddFrame_7.MouseDown, Ex_AddFrame_9.MouseDown, Ex_AddFrame_8.MouseDown, Ex_AddFrame_6.MouseDown, Ex_AddFrame_11.MouseDown, Ex_AddFrame_10.MouseDown

        Try

            Dim i As Integer = cmm.ConvertStrToInt(DirectCast(sender, PictureBox).Tag.ToString)

            ' Placement relies on Stack_Ok from the most recent check over a frame, which runs on
            ' each MouseMove and again after each placement below.
            If Stack_Ok = False Then Exit Sub

            ' Index to add-on map: 0/3 give PHA_15, 1/4 PHA_24, 2/5 PHA_30, 6/8 PHA_12, 7/9
            ' PHA_21, 10/11 PHA_9. Indexes 0, 1, 2, 8, 9 and 11 are Non_Symmetric and the rest
            ' Symmetric. Only the 12, 21, 24 and 30 add-ons raise a flag.
            Select Case i
                Case 11
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_9, cTLEPanel.PanelTypes.Non_Symmetric)
                Case 10
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_9, cTLEPanel.PanelTypes.Symmetric)
                Case 9
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_21, cTLEPanel.PanelTypes.Non_Symmetric)
                    bool21inchadded = True
                Case 8
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_12, cTLEPanel.PanelTypes.Non_Symmetric)
                    bool12inchadded = True
                Case 7
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_21, cTLEPanel.PanelTypes.Symmetric)
                    bool21inchadded = True
                Case 6
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_12, cTLEPanel.PanelTypes.Symmetric)
                    bool12inchadded = True
                Case 5
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_30, cTLEPanel.PanelTypes.Symmetric)
                    bool30inchadded = True
                Case 4
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_24, cTLEPanel.PanelTypes.Symmetric)
                    bool24inchadded = True
                Case 3
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_15, cTLEPanel.PanelTypes.Symmetric)
                Case 2
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_30, cTLEPanel.PanelTypes.Non_Symmetric)
                    bool30inchadded = True
                Case 1
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_24, cTLEPanel.PanelTypes.Non_Symmetric)
                    bool24inchadded = True
                Case 0
                    cPanel(0).AddOn_Add(cTLEPanel.PanelHeights.PHA_15, cTLEPanel.PanelTypes.Non_Symmetric)
            End Select
            ' After AddOn_Add the code treats cPanel(StackOnCount) as the new add-on's slot,
            ' stamping its own position and its TFR value before Addon_Added lays it out.
            cPanel(cPanel(0).StackOnCount).Index = cPanel(0).StackOnCount
            cPanel(cPanel(0).StackOnCount).TFR = LN_Value_TFR(cPanel(0).StackOnCount)
            Addon_Added(cPanel(0).StackOnCount)

            ' The type combo mirrors the total height label after Addon_Added has processed the
            ' new slot.
            cboTypes.Text = lblTotalHeight.Text

            cPanel(cPanel(0).StackOnCount).Flattened = boolFlattened
            ' If Cancel is set, the add-on just placed is undone with AddOn_Remove, which takes
            ' the topmost slot. The flag is reset so the next placement is not undone too.
            If Cancel Then
                AddOn_Remove()
                Cancel = False
            End If
            ' Rechecks right away so the cursor and status bar show the new stack without another
            ' mouse move; after a second add-on, for example, the frame turns red with the
            ' two-add-on message.
            CheckOkPlaceAddOn(sender, i)

        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation, "error")
        End Try

    End Sub

    ''' <summary>
    ''' Leaving any frame blanks the status bar text and icon.
    ''' </summary>
    Private Sub Ex_AddFrame_MouseLeave(sender As Object, e As EventArgs) Handles _
            Ex_AddFrame_4.MouseLeave, Ex_AddFrame_5.MouseLeave, Ex_AddFrame_1.MouseLeave, Ex_AddFrame_0.MouseLeave, Ex_AddFrame_2.MouseLeave, Ex_AddFrame_3.MouseLeave, _
            Ex_AddFrame_7.MouseLeave, Ex_AddFrame_9.MouseLeave, Ex_AddFrame_8.MouseLeave, Ex_AddFrame_6.MouseLeave, Ex_AddFrame_11.MouseLeave, Ex_AddFrame_10.MouseLeave

        Status_Text_Icon(StatusBar, "", Nothing, 0)

    End Sub

    ''' <summary>
    ''' Lays out the add-on in the given slot (frame heights, frame image, part number, number
    ''' labels), then raises the flag matching its height. 15 and 9 add-ons raise none, so they
    ''' never block later stacking.
    ''' </summary>
    Private Sub Addon_Added(AddonPanelIndex As Integer)

        SetPanelFrameHeights(AddonPanelIndex, cPanel(AddonPanelIndex).pHeight)
        SetExFrameImage(cPanel(AddonPanelIndex).Type)
        AssignPanelPartnumber(AddonPanelIndex)
        SetAddonNumber(AddonPanelIndex)

        If cPanel(AddonPanelIndex).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
            bool24inchadded = True
            Exit Sub
        End If
        If cPanel(AddonPanelIndex).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
            bool30inchadded = True
            Exit Sub
        End If
        If cPanel(AddonPanelIndex).pHeight = cTLEPanel.PanelHeights.PHA_21 Then
            bool21inchadded = True
            Exit Sub
        End If
        If cPanel(AddonPanelIndex).pHeight = cTLEPanel.PanelHeights.PHA_12 Then
            bool12inchadded = True
        End If

    End Sub

    ''' <summary>
    ''' Turns the placement verdict into Stack_Ok, the cursor and a status message with a red or
    ''' green icon.
    ''' </summary>
    Private Sub CheckOkPlaceAddOn(sender As System.Object, index As Integer)

        Stack_Ok = CheckOkToPlaceAddOn(index)

        If Stack_Ok = False Then
            ' In catalog mode the cursor stays default whatever the verdict; only the status icon
            ' and text differ.
            If RunCatalog Then
                DirectCast(sender, Control).Cursor = Cursors.Default
            Else
                DirectCast(sender, Control).Cursor = cCursors.customCursors(6)
            End If
            Status_Text_Icon(StatusBar, StackOn_Text, My.Resources.Button_Red, 0)
        Else
            If RunCatalog Then
                DirectCast(sender, Control).Cursor = Cursors.Default
            Else
                DirectCast(sender, Control).Cursor = Cursors.Hand
            End If
            Status_Text_Icon(StatusBar, StackOn_Text, My.Resources.Button_Green, 0)
        End If

    End Sub

    ''' <summary>
    ''' Adjusts the per-frame counter label at index and the total add-on label, in either
    ''' direction.
    ''' </summary>
    Private Sub SetAddOnNumberInfo(index As Integer, Optional removeAddon As Boolean = False)

        If removeAddon Then
            ' Called from AddOn_Remove before StackOnCount is decremented, so the total shown is
            ' the count minus one: removing from a stack of 2 shows "(1)".
            lblAddOnNumber(index).Text = cmm.ConvertStrToInt(lblAddOnNumber(index).Text) - 1
            lblNumberOfAddOn.Text = "(" & (cPanel(0).StackOnCount - 1).ToString & ")"
        Else
            lblAddOnNumber(index).Text = cmm.ConvertStrToInt(lblAddOnNumber(index).Text) + 1
            lblNumberOfAddOn.Text = "(" & cPanel(0).StackOnCount.ToString & ")"
        End If

    End Sub

    ''' <summary>
    ''' Removes add-ons one at a time from the top, each call taking the current topmost slot.
    ''' </summary>
    Private Sub RemoveAllAddOns()

        Dim r As Integer
        Dim i As Integer

        With cPanel(0)
            ' A Symmetric or Non_Symmetric base starts the loop at 0, any other type at 1, and any
            ' other type with no add-ons returns at once.
            Select Case .Type
                Case cTLEPanel.PanelTypes.Symmetric, cTLEPanel.PanelTypes.Non_Symmetric
                    r = 0
                Case Else
                    If cPanel(0).StackOnCount = 0 Then
                        Exit Sub
                    Else
                        r = 1
                    End If
            End Select
        End With

        ' The upper bound is read once, before any removal. With r = 0 and two add-ons there are
        ' three calls, and the last stops at AddOn_Remove's zero-count check.
        For i = r To cPanel(0).StackOnCount
            AddOn_Remove()
        Next

    End Sub

#Region "Basic"
    ''' <summary>
    ''' Removes the topmost add-on (slot StackOnCount) and rolls back what placement set: tiles,
    ''' frame image, counters, flags, panels, labels and heights. With no add-ons it does nothing.
    ''' </summary>
    Public Sub AddOn_Remove()

        Dim k As Integer
        Dim i As Integer

        Dim j As Integer = cPanel(0).StackOnCount

        ' Remove all things on the AddOn Panel

        If j = 0 Then
            Exit Sub
        End If

        ' Tiles 0 to 14 placed at this stack level go with the add-on.
        For k = 0 To 14
            If cTile(k).Placed AndAlso cTile(k).StackOnLevel = j Then ClearTile(k)
        Next

        ' Maps the slot's type and height back to its frame index. It restores the frame image,
        ' lowers that frame's counter and clears the matching flag so the checks allow that size
        ' again.
        Select Case cPanel(j).Type
            Case cTLEPanel.PanelTypes.Non_Symmetric
                Select Case cPanel(j).pHeight
                    Case cTLEPanel.PanelHeights.PHA_9
                        Ex_AddFrame(11).Image = My.Resources.Add_On_6
                        SetAddOnNumberInfo(11, True)
                    Case cTLEPanel.PanelHeights.PHA_15
                        Ex_AddFrame(0).Image = My.Resources.Add_On_15
                        SetAddOnNumberInfo(0, True)
                    Case cTLEPanel.PanelHeights.PHA_24
                        SetAddOnNumberInfo(1, True)
                        Ex_AddFrame(1).Image = My.Resources.Add_On_24
                        bool24inchadded = False
                    Case cTLEPanel.PanelHeights.PHA_30
                        SetAddOnNumberInfo(2, True)
                        Ex_AddFrame(2).Image = My.Resources.Add_On_30
                        bool30inchadded = False
                    Case cTLEPanel.PanelHeights.PHA_12
                        SetAddOnNumberInfo(8, True)
                        Ex_AddFrame(8).Image = My.Resources.Add_On_15
                        bool12inchadded = False
                    Case cTLEPanel.PanelHeights.PHA_21
                        SetAddOnNumberInfo(9, True)
                        Ex_AddFrame(9).Image = My.Resources.Add_On_24
                        bool21inchadded = False
                End Select
            Case cTLEPanel.PanelTypes.Symmetric
                Select Case cPanel(j).pHeight
                    Case cTLEPanel.PanelHeights.PHA_9
                        Ex_AddFrame(10).Image = My.Resources.Add_On_6
                        SetAddOnNumberInfo(10, True)
                    Case cTLEPanel.PanelHeights.PHA_15
                        SetAddOnNumberInfo(3, True)
                        Ex_AddFrame(3).Image = My.Resources.Add_On_15
                    Case cTLEPanel.PanelHeights.PHA_24
                        SetAddOnNumberInfo(4, True)
                        Ex_AddFrame(4).Image = My.Resources.Add_On_24
                        bool24inchadded = False
                    Case cTLEPanel.PanelHeights.PHA_30
                        SetAddOnNumberInfo(5, True)
                        Ex_AddFrame(5).Image = My.Resources.Add_On_30
                        bool30inchadded = False
                    Case cTLEPanel.PanelHeights.PHA_12
                        SetAddOnNumberInfo(6, True)
                        Ex_AddFrame(6).Image = My.Resources.Add_On_15
                        bool12inchadded = False
                    Case cTLEPanel.PanelHeights.PHA_21
                        SetAddOnNumberInfo(7, True)
                        Ex_AddFrame(7).Image = My.Resources.Add_On_24
                        bool21inchadded = False
                End Select
        End Select

        ' Shrinks pnlType by the removed panel's height and moves its top down the same amount, so
        ' its bottom edge stays put.
        pnlType.Height -= Insidepanel(j).Height
        pnlType.Top += Insidepanel(j).Height

        Outsidepanel(j).Visible = False
        Insidepanel(j).Visible = False

        ' Resets the slot to hidden, PH_0, no part number and PT_None, the state in which later
        ' checks see it as empty.
        cPanel(j).pHeight = cTLEPanel.PanelHeights.PH_0
        cPanel(j).PartNumber = ""
        cPanel(j).Visible = False
        pnlLabel(j).Visible = cPanel(j).Visible
        cPanel(j).Type = cTLEPanel.PanelTypes.PT_None

        ClearAddOnSpecials(j)

        ' StackOnCount is lowered only here, so the steps below work on the reduced stack.
        If j > 0 Then cPanel(0).StackOnCount = (j - 1)
        ' Running sum of pHeightSTR over slots 1 to j, with i as the accumulator; the label
        ' becomes "0" when no add-on remains. It only runs while the label is non-empty.
        For k = 1 To j
            If lblAddOnHeight.Text <> "" Then
                If cPanel(0).StackOnCount > 0 Then
                    lblAddOnHeight.Text = CStr(i + cmm.ConvertStrToInt(cPanel(k).pHeightSTR))
                    i = cmm.ConvertStrToInt(lblAddOnHeight.Text)
                Else
                    lblAddOnHeight.Text = "0"
                End If
            End If
        Next

        ' Part numbers are reassigned for the base and every remaining add-on to match the new
        ' stack.
        For k = 0 To cPanel(0).StackOnCount
            AssignPanelPartnumber(k)
        Next

        ' The add-on height label ends up as the base panel's own stack-on total, and the total
        ' adds the base height label.
        lblAddOnHeight.Text = cPanel(0).Find_TotalHeight_StackOnsSTR
        lblTotalHeight.Text = CStr(cmm.ConvertStrToInt(lblAddOnHeight.Text) + cmm.ConvertStrToInt(lblBaseHeight.Text))
        ' pHeightTotal must follow the new total because CheckMaxTotalHeight compares it against
        ' its limits on the next hover.
        cPanel(0).pHeightTotal = ConvertPanelHeight_STR_PH(lblTotalHeight.Text, 0)
        cboTypes.Text = lblTotalHeight.Text

        ' panelTop is the sum of the nested containers' tops, giving pnlType's offset inside the
        ' form before SetupPanelLevel runs.
        panelTop = Me.pnlDesign.Top + Me.pnlGroup.Top + Me.pnlType.Top
        SetupPanelLevel()

        pnlDesign.Refresh()

    End Sub

#End Region

End Class
