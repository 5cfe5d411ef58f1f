' Handles placing a panel's base frame on the design form and drawing its frames by height.
' SetBaseFrameInfo fills cPanel(0), then calls setBasePanelType for the raceway image,
' SetExFrameImage to mark the matching frame picker, and SetPanelFrameHeights to size and stack
' the inside and outside frame drawings. The cPanel array, the runcatalog and Cancel flags and the
' pnlType container are shared by these methods. SetPanelFrameHeights for an index above zero
' places that frame from the top of the frame below it, so lower indexes must be laid out first.
Imports SelreBex.v8
Imports PBPrint.v8
Imports C1.Win.Command.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Tools_+_Page_textbox_cursor"

    ''' <summary>
    ''' Clears the status bar text and icon when the pointer leaves any of the six double-glazed
    ''' add-on pickers.
    ''' </summary>
    Private Sub Ex_AdOnWinDbl_MouseLeave(sender As Object, e As EventArgs) Handles Ex_AddOnWinDbl_0.MouseLeave, Ex_AddOnWinDbl_1.MouseLeave, Ex_AddOnWinDbl_2.MouseLeave, Ex_AddOnWinDbl_3.MouseLeave, Ex_AddOnWinDbl_4.MouseLeave, Ex_AddOnWinDbl_5.MouseLeave
        Status_Text_Icon("", Nothing)
    End Sub

    Private Sub Ex_AdOnWinDbl_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Ex_AddOnWinDbl_0.MouseMove, Ex_AddOnWinDbl_1.MouseMove, Ex_AddOnWinDbl_2.MouseMove, Ex_AddOnWinDbl_3.MouseMove, Ex_AddOnWinDbl_4.MouseMove, Ex_AddOnWinDbl_5.MouseMove
        ' While Wait is set, hovering gives no placement feedback at all.
        If Wait Then Exit Sub
        ' A visible Outsidepanel(0) is taken to mean the base frame exists; in that case the
        ' cursor and status are left as they are.
        If Me.Outsidepanel(0).Visible = True Then
            'base frame already created
        Else
            ' CheckOkPlaceAddOn takes Ok by value, so it reads Stack_Ok here but cannot change it.
            Stack_Ok = False
            CheckOkPlaceAddOn(sender, Stack_Ok, "Please select base frame first.")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Shows whether a drop is allowed: a red status icon and cursor customCursors(6) when Ok is
    ''' False, a green icon and the hand cursor when True. While runcatalog is True, the default
    ''' cursor is used in both cases.
    ''' </summary>
    Private Sub CheckOkPlaceAddOn(sender As Object, Ok As Boolean, msg As String)

        If Ok = False Then
            If runcatalog = False Then CType(sender, Control).Cursor = cCursors.customCursors(6) Else CType(sender, Control).Cursor = Cursors.Default
            Status_Text_Icon(msg, My.Resources.Button_Red)
        Else
            If runcatalog = False Then CType(sender, Control).Cursor = Cursors.Hand Else CType(sender, Control).Cursor = Cursors.Default
            Status_Text_Icon(msg, My.Resources.Button_Green)
        End If
    End Sub

#Region "Base_Frame"

    ''' <summary>
    ''' Records the chosen base panel type in cPanel(0), redraws its frame and the raceway, and sets
    ''' its part number. With newPanel it also opens the catalog view and handles a cancel there.
    ''' </summary>
    Private Sub SetBaseFrameInfo(pnltype As cTDIPanel.PanelTypes,
                                 Optional pnlOption As Boolean = False,
                                 Optional newPanel As Boolean = False)

        ' Index 0 is always the base. The total height is reset to the base height here and
        ' rebuilt by SetPanelFrameHeights from the base and add-on height labels.
        cPanel(0).Index = 0
        cPanel(0).pHeightTotal = cPanel(0).pHeight
        setBasePanelType(pnltype)

        'set ex-frame
        SetExFrameImage(pnltype)

        ' Sizes and stacks the bottom frame from the base height just stored in cPanel(0).
        SetPanelFrameHeights(0, cPanel(0).pHeight) 'BottomFrame'
        cPanel(0).Flattened = boolFlattened
        ' The part number is looked up from the panel type and the height turned into its string
        ' form, with "xx" as the third argument.
        cPanel(0).PartNumber = FindPartNumber_Panel(cPanel(0).Type, ConvertPanelHeight_PH_STR(cPanel(0).pHeight), "xx")
        cPanel(0).TFR = LN_Value_TFR()

        ' Lets pending paint messages run so the resized frames are on screen before the catalog
        ' view opens.
        Application.DoEvents()

        'catalog view new panel added
        If newPanel Then
            ' runcatalog is held True only while the catalog view runs, so CheckOkPlaceAddOn keeps
            ' the default cursor during it.
            runcatalog = True
            CatalogView_Panel(0, boolCatalogView, False)
            runcatalog = False
            ' When Cancel is set after the catalog view, the outside picture and the top trim
            ' option both show the Incomplete image. Cancel is then cleared so the next new panel
            ' starts fresh.
            If Cancel = True Then
                IncompleteOptions(True, 0)
                Me.outsidePic(0).Image = My.Resources.Incomplete
                IncompleteOptions(False, 0)
                Me.picTopTrimOption.Image = My.Resources.Incomplete
                Cancel = False
            Else
                ShowPanelOption(ShowOptionWindow)
            End If
            ' Copies the total height that SetPanelFrameHeights wrote into lblTotalHeight.
            Me.cboTypes.Text = lblTotalHeight.Text
        End If

        Me.lblPanelType.Text = ConvertePanelTypeToString(pnltype)
        AssignPanelPartnumber(0)
    End Sub

    ''' <summary>
    ''' Picks the raceway image for both views. Flush and convertible wall or glass-inset types, and
    ''' flush window types, get the base raceway; every other type gets the elevated one. NULL_T
    ''' leaves both images unchanged.
    ''' </summary>
    Private Sub setBasePanelType(pnlType As cTDIPanel.PanelTypes)

        If pnlType = cTDIPanel.PanelTypes.NULL_T Then Exit Sub
        Select Case pnlType
            Case cTDIPanel.PanelTypes.Flush_Panel_Wall, cTDIPanel.PanelTypes.Convertible_Panel_Wall,
                 cTDIPanel.PanelTypes.Flush_FH_Window_DG, cTDIPanel.PanelTypes.Flush_FH_Window_SG,
                 cTDIPanel.PanelTypes.Flush_Panel_GlassInset, cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
                Me.OutsidePanel_raceway.BackgroundImage = My.Resources.BaseRaceway1
                Me.InsidePanel_raceway.BackgroundImage = My.Resources.BaseRaceway1

            Case Else
                Me.OutsidePanel_raceway.BackgroundImage = My.Resources.ElevatedRaceway1
                Me.InsidePanel_raceway.BackgroundImage = My.Resources.ElevatedRaceway1

        End Select
    End Sub

    ''' <summary>
    ''' Updates the raceway images as a side effect, then returns the display caption for the type.
    ''' </summary>
    Public Function setBasePanelTypeCaption(pnlType As cTDIPanel.PanelTypes) As String
        setBasePanelType(pnlType)
        Return ConvertePanelTypeToString(pnlType)

    End Function

#End Region

#Region "Ex_Frames"

    ''' <summary>
    ''' Resets every frame picker to its plain image. There are four height slots per base family
    ''' and six slots per add-on family, and convertible walls reuse the flush images.
    ''' </summary>
    Private Sub ClearExFrameImage()
        Ex_Flush_Wall(0).Image = My.Resources.Flush_29
        Ex_Flush_Wall(1).Image = My.Resources.Flush_42
        Ex_Flush_Wall(2).Image = My.Resources.Flush_51
        Ex_Flush_Wall(3).Image = My.Resources.flush_66

        Ex_Elevated_Wall(0).Image = My.Resources.elevated_29
        Ex_Elevated_Wall(1).Image = My.Resources.elevated_42
        Ex_Elevated_Wall(2).Image = My.Resources.elevated_51
        Ex_Elevated_Wall(3).Image = My.Resources.elevated_66

        Ex_Convertible_Wall(0).Image = My.Resources.Flush_29
        Ex_Convertible_Wall(1).Image = My.Resources.Flush_42
        Ex_Convertible_Wall(2).Image = My.Resources.Flush_51
        Ex_Convertible_Wall(3).Image = My.Resources.flush_66

        For i As Integer = 0 To 3
            Me.Ex_ElevatedSglWindow(i).Image = My.Resources.ElevatedSignleGlazed66
            Me.Ex_ElevatedDblWindow(i).Image = My.Resources.ElevatedDoubleGlazed_66
            Me.Ex_FlushSglWindow(i).Image = My.Resources.FlushSignleGlazed66
            Me.Ex_FlushDblWindow(i).Image = My.Resources.FlushDoubleGlazed_66
        Next

        For i = 0 To 5
            Me.Ex_AddOnWinSgl(i).Image = My.Resources.AddOnGlazedSingle
            Me.Ex_AddOnWinDbl(i).Image = My.Resources.AddOnGlazedDouble
        Next

    End Sub

    ''' <summary>
    ''' Swaps in the "a" image for the picker slot that matches the current height, and only for
    ''' window types; wall types leave the pickers untouched. Other slots keep their images, so
    ''' ClearExFrameImage is what returns them to plain. Base heights map to slots in order: PH_29
    ''' to 0, PH_42 to 1, PH_51 to 2, PH_66 to 3.
    ''' </summary>
    Private Sub SetExFrameImage(pnlType As cTDIPanel.PanelTypes)

        If pnlType = cTDIPanel.PanelTypes.Elevated_FH_Window_DG Then
            Select Case cPanel(0).pHeight
                Case cTDIPanel.PanelHeights.PH_29
                    Ex_ElevatedDblWindow(0).Image = My.Resources.ElevatedDoubleGlazed_66a
                Case cTDIPanel.PanelHeights.PH_42
                    Ex_ElevatedDblWindow(1).Image = My.Resources.ElevatedDoubleGlazed_66a
                Case cTDIPanel.PanelHeights.PH_51
                    Ex_ElevatedDblWindow(2).Image = My.Resources.ElevatedDoubleGlazed_66a
                Case cTDIPanel.PanelHeights.PH_66
                    Ex_ElevatedDblWindow(3).Image = My.Resources.ElevatedDoubleGlazed_66a

            End Select

        ElseIf pnlType = cTDIPanel.PanelTypes.Elevated_FH_Window_SG Then
            Select Case cPanel(0).pHeight
                Case cTDIPanel.PanelHeights.PH_29
                    Ex_ElevatedSglWindow(0).Image = My.Resources.ElevatedSignleGlazed66a
                Case cTDIPanel.PanelHeights.PH_42
                    Ex_ElevatedSglWindow(1).Image = My.Resources.ElevatedSignleGlazed66a
                Case cTDIPanel.PanelHeights.PH_51
                    Ex_ElevatedSglWindow(2).Image = My.Resources.ElevatedSignleGlazed66a
                Case cTDIPanel.PanelHeights.PH_66
                    Ex_ElevatedSglWindow(3).Image = My.Resources.ElevatedSignleGlazed66a

            End Select

        ElseIf pnlType = cTDIPanel.PanelTypes.Flush_FH_Window_DG Then
            Select Case cPanel(0).pHeight
                Case cTDIPanel.PanelHeights.PH_29
                    Ex_FlushDblWindow(0).Image = My.Resources.FlushDoubleGlazed_66a
                Case cTDIPanel.PanelHeights.PH_42
                    Ex_FlushDblWindow(1).Image = My.Resources.FlushDoubleGlazed_66a
                Case cTDIPanel.PanelHeights.PH_51
                    Ex_FlushDblWindow(2).Image = My.Resources.FlushDoubleGlazed_66a
                Case cTDIPanel.PanelHeights.PH_66
                    Ex_FlushDblWindow(3).Image = My.Resources.FlushDoubleGlazed_66a

            End Select

        ElseIf pnlType = cTDIPanel.PanelTypes.Flush_FH_Window_SG Then
            Select Case cPanel(0).pHeight
                Case cTDIPanel.PanelHeights.PH_29
                    Ex_FlushSglWindow(0).Image = My.Resources.FlushSignleGlazed66a
                Case cTDIPanel.PanelHeights.PH_42
                    Ex_FlushSglWindow(1).Image = My.Resources.FlushSignleGlazed66a
                Case cTDIPanel.PanelHeights.PH_51
                    Ex_FlushSglWindow(2).Image = My.Resources.FlushSignleGlazed66a
                Case cTDIPanel.PanelHeights.PH_66
                    Ex_FlushSglWindow(3).Image = My.Resources.FlushSignleGlazed66a

            End Select


        ElseIf pnlType = cTDIPanel.PanelTypes.AddOn_Window_SG Then
            ' The add-on height comes from the panel at index cPanel(0).StackOnCount, not from the
            ' base. The six heights map to slots 0 to 5 in order, so PH_22 marks slot 3.
            Select Case cPanel(cPanel(0).StackOnCount).pHeight
                Case cTDIPanel.PanelHeights.PH_9
                    Ex_AddOnWinSgl(0).Image = My.Resources.AddOnGlazedSingle_a
                Case cTDIPanel.PanelHeights.PH_13
                    Ex_AddOnWinSgl(1).Image = My.Resources.AddOnGlazedSingle_a
                Case cTDIPanel.PanelHeights.PH_15
                    Ex_AddOnWinSgl(2).Image = My.Resources.AddOnGlazedSingle_a
                Case cTDIPanel.PanelHeights.PH_22
                    Ex_AddOnWinSgl(3).Image = My.Resources.AddOnGlazedSingle_a
                Case cTDIPanel.PanelHeights.PH_24
                    Ex_AddOnWinSgl(4).Image = My.Resources.AddOnGlazedSingle_a
                Case cTDIPanel.PanelHeights.PH_37
                    Ex_AddOnWinSgl(5).Image = My.Resources.AddOnGlazedSingle_a

            End Select

        ElseIf pnlType = cTDIPanel.PanelTypes.AddOn_Window_DG Then
            Select Case cPanel(cPanel(0).StackOnCount).pHeight
                Case cTDIPanel.PanelHeights.PH_9
                    Ex_AddOnWinDbl(0).Image = My.Resources.AddOnGlazedDouble_a
                Case cTDIPanel.PanelHeights.PH_13
                    Ex_AddOnWinDbl(1).Image = My.Resources.AddOnGlazedDouble_a
                Case cTDIPanel.PanelHeights.PH_15
                    Ex_AddOnWinDbl(2).Image = My.Resources.AddOnGlazedDouble_a
                Case cTDIPanel.PanelHeights.PH_22
                    Ex_AddOnWinDbl(3).Image = My.Resources.AddOnGlazedDouble_a
                Case cTDIPanel.PanelHeights.PH_24
                    Ex_AddOnWinDbl(4).Image = My.Resources.AddOnGlazedDouble_a
                Case cTDIPanel.PanelHeights.PH_37
                    Ex_AddOnWinDbl(5).Image = My.Resources.AddOnGlazedDouble_a

            End Select

        End If


    End Sub

#End Region

#Region "Dwg_Panel_Frame_Height"

    ''' <summary>
    ''' Sizes frame drawing index to PnlHeight and stacks it above the raceway (index 0) or above
    ''' the frame below it. It then grows pnlType upward, keeping its bottom edge fixed, and
    ''' refreshes the height labels.
    ''' </summary>
    Private Sub SetPanelFrameHeights(index As Integer, PnlHeight As cTDIPanel.PanelHeights)

        cPanel(index).Visible = True
        Me.pnlType.Visible = True
        Dim pnldesTop = pnlDesign.Top
        Dim pnldesHeight = pnlDesign.Height

        Dim pnltypeTop = pnlType.Top
        Dim pnltypeHeight = pnlType.Height
        Dim pnltypeBottom = pnlType.Bottom

        Dim outTop = OutsidePanel_0.Top
        Dim outHeight = OutsidePanel_0.Height
        Dim outBottom = OutsidePanel_0.Bottom

        Dim InsideTop = InsidePanel_raceway.Top
        Dim insideBottom = InsidePanel_raceway.Bottom

        ' Only the base frame is drawn 18 pixels shorter than its height value.
        If index = 0 Then PnlHeight -= 18
        Dim TopRaceway As Integer
        Dim NewTop As Integer
        ' cul is True only for a base frame of a solid wall or glass-inset type. Window types are
        ' False.
        Dim cul As Boolean = (index = 0 AndAlso (cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset))

        ' Reduces to OutsidePanel_raceway.Top, so the base frame's bottom meets the top of the
        ' raceway. For example, with the raceway top at 200 and PnlHeight at 48, NewTop is 152.
        TopRaceway = pnlType.Height - (pnlType.Height - OutsidePanel_raceway.Top)
        NewTop = TopRaceway - PnlHeight

        ' Stacked frames sit directly on the frame below, so that frame must already have its
        ' final Top.
        If index > 0 Then NewTop = Outsidepanel(index - 1).Top - PnlHeight

        Insidepanel(index).Height = PnlHeight
        Insidepanel(index).Top = NewTop
        Outsidepanel(index).Height = PnlHeight
        Outsidepanel(index).Top = NewTop


        ' Moves the top of a solid base frame down by 5 and shortens it by 5, so its bottom edge
        ' stays on the raceway.
        If (cul) Then
            Insidepanel(index).Top += 5
            Insidepanel(index).Height -= 5
            Outsidepanel(index).Top += 5
            Outsidepanel(index).Height -= 5
        End If


        If index = 0 Then
            'bottom panel
            If (cul) Then
                ' The third mark labels are shown only for a solid base taller than PH_29.
                If cPanel(0).pHeight > cTDIPanel.PanelHeights.PH_29 Then
                    Me.lblOutMark3.Visible = True
                    Me.lblInMark3.Visible = True
                Else
                    Me.lblOutMark3.Visible = False
                    Me.lblInMark3.Visible = False
                End If

                Outsidepanel(index).BackgroundImage = My.Resources.PanelFrame
                Insidepanel(index).BackgroundImage = My.Resources.PanelFrame
            Else
                Me.lblOutMark3.Visible = False
                Me.lblInMark3.Visible = False
                Outsidepanel(index).BackgroundImage = My.Resources.GlazedFrame
                Insidepanel(index).BackgroundImage = My.Resources.GlazedFrame
            End If

            Me.lblOutsidePanelBar.Visible = False
            Me.lblInsidePanelBar.Visible = False

        Else
            'Second Base, Add-On or Ex-Frame 
            Outsidepanel(index).BackgroundImage = My.Resources.GlazedFrame
            Insidepanel(index).BackgroundImage = My.Resources.GlazedFrame

        End If

        ' Lines up each frame's left edge with the base frame, unless the height is zero.
        If PnlHeight <> 0 Then
            Insidepanel(index).Left = Insidepanel(0).Left
            Outsidepanel(index).Left = Outsidepanel(0).Left
        End If
        Application.DoEvents()
        Insidepanel(index).Visible = True
        Outsidepanel(index).Visible = True
        Me.lblBaseHeight.Text = cPanel(0).pHeightSTR
        Me.lblAddOnHeight.Text = cPanel(1).pHeightSTR
        ' The total height is the integer sum of the base and add-on height labels. It is stored
        ' back on the base as a height value in the next line.
        Me.lblTotalHeight.Text = cmm.ConvertStrToInt(Me.lblAddOnHeight.Text) + cmm.ConvertStrToInt(Me.lblBaseHeight.Text)
        cPanel(0).pHeightTotal = ConvertPanelHeight_STR_PH(lblTotalHeight.Text)
        Dim Anc As System.Windows.Forms.AnchorStyles
        ' Only the first two frames are anchored, to bottom, left and right. When their container
        ' resizes they keep their distance from its bottom and stretch across.
        Anc = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        For j = 0 To 1
            Me.Outsidepanel(j).Anchor = Anc
            Me.Insidepanel(j).Anchor = Anc
        Next

        ' TotalH is the current bottom edge of pnlType, which both branches below keep fixed.
        Dim TotalH = pnlType.Height + pnlType.Top
        Dim NewT As Integer


        ' For the base, pnlType becomes the frame height plus 51. For example, a bottom edge of
        ' 400 and a PnlHeight of 100 give a height of 151 and a Top of 249.
        If index = 0 Then
            NewT = TotalH - PnlHeight - 51
            Me.pnlType.Height = PnlHeight + 51

        Else
            ' A stacked frame grows pnlType by its own height. Continuing the example, adding 30
            ' gives a height of 181 and a Top of 219.
            NewT = TotalH - pnlType.Height - PnlHeight
            Me.pnlType.Height = pnlType.Height + PnlHeight

        End If
        pnlType.Top = NewT
        ' panelTop adds up the Top values of pnlDesign, pnlGroup and pnlType.
        panelTop = pnlDesign.Top + pnlGroup.Top + pnlType.Top
        Dim guide = pnlType.Height + panelTop - 18

        ' After the levels are set up, newType is raised and the design area is repainted.
        SetupPanelLevel()
        newType = True
        Me.pnlDesign.Refresh()
    End Sub

#End Region

#Region "ToolTips"

    ''' <summary>
    ''' With boolViewTips on, turns on item tooltips for the three menus, shows text as the
    ''' control's tooltip with the given title and icon, and echoes text in the status bar. With it
    ''' off, item tooltips are turned off and the ToolTip component is deactivated.
    ''' </summary>
    Private Sub SetToolTips(sender As Object, text As String, Optional title As String = "", Optional ico As System.Windows.Forms.ToolTipIcon = Nothing)

        If boolViewTips Then
            Me.MnuToolBar.ShowItemToolTips = True
            Me.mnuMain.ShowItemToolTips = True
            Me.tlbPanelType.ShowItemToolTips = True
            With Me.ToolTip
                .Active = True
                .ToolTipTitle = title
                .ToolTipIcon = ico
                .SetToolTip(sender, text)
            End With
            Status_Text_Icon(text, Nothing)
        Else
            Me.MnuToolBar.ShowItemToolTips = False
            Me.tlbPanelType.ShowItemToolTips = False
            Me.mnuMain.ShowItemToolTips = False
            Me.ToolTip.Active = boolViewTips
        End If
    End Sub

#End Region

End Class
