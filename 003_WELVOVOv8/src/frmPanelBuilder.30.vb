Imports JalmeVo.v8
Imports SelreBex.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Mouse"
    Private Sub ex_Monolithic_SCW12_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' Only a left click starts a new tile, and only when not running in catalog mode. The
        ' picture box Tag must parse as an integer, which is passed on as the first argument.
        If e.Button = MouseButtons.Left And mPanelBuilder.RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, System.Windows.Forms.PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW, TLEPAD.TilePatterns.None, TLEPAD.TileFrameStyles.N, TLEPAD.GlazingFinishStyles.None, TLEPAD.PowerConfigurations.Power_Comm, TLEPAD.InternationalPowerConfigurations.None, TLEPAD.TileFinishStyles.None, TLEPAD.WhiteBoardOptions.None, TLEPAD.PowerLocations.T)
        End If
    End Sub

    Private Sub Ex_Elements_MouseLeave(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default
        ' Clears both the status text and the icon when the mouse leaves a tile element.
        mPanelBuilder.Status_Text_Icon(StatusBar, "", Nothing, 0)
    End Sub


    Private Sub Ex_elements_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' An active drag takes precedence over the cursor choice. Catalog mode shows the default
        ' cursor instead of the placement cursor.
        If Dragging Then
            TileMouseMove(mTileInfo.IntcurrentTile)
        ElseIf mPanelBuilder.RunCatalog Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            Me.Cursor = cCursors.customCursors(1)
        End If
    End Sub

    Private Sub Ex_Elements_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Dragging Then TileMouseUp(mTileInfo.IntcurrentTile, False)
    End Sub

    Private Sub Ex_TQLUnavailableTile_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' The TQL check comes first, so on the TQL catalog this tile shows the unavailable cursor
        ' and tooltip even during a drag. The drag does not follow the mouse over it.
        If CatalogCode = "TQL" Then
            CType(sender, System.Windows.Forms.Control).Cursor = cCursors.customCursors(4)
            SetToolTips(CType(sender, System.Windows.Forms.Control), "Unavailable for TQL Express", "", ToolTipIcon.None)

        ElseIf Dragging Then
            TileMouseMove(mTileInfo.IntcurrentTile)
        ElseIf mPanelBuilder.RunCatalog Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            Me.Cursor = cCursors.customCursors(1)
        End If
    End Sub
#End Region
#Region "Context Menu"
    Private Sub mnuCatalogView_Panel_Click(sender As Object, e As EventArgs)
        If cPanel(0).Visible Or cPanel(1).Visible Then
            ' When panel 0 has no type, a selection of 0 is moved to panel 1, so the property
            ' window shows a panel that exists.
            If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                If selectedPanelIndex = 0 Then selectedPanelIndex = 1
            End If
            ' newProperty is true only while the property window is shown and updated, then reset.
            newProperty = True
            ShowPropertyWindow(False, False)
            PropertyWindowUpdtated(False, False)
            newProperty = False
        End If
        ' topTrimOption is cleared on every click, even when no panel is visible.
        topTrimOption = False
    End Sub

    Private Sub mnuPanelOptions_Click(sender As Object, e As EventArgs)
        ShowPanelOption(False, False, False)
    End Sub

    Private Sub mnuCPanelOptions_Click(sender As Object, e As EventArgs)
        ' topTrimOption is used once. After one top-trim options call it falls back to the other
        ' options call.
        If topTrimOption Then
            ShowPanelOption(False, True, False)
            topTrimOption = False
        Else
            ShowPanelOption(False, False, True)
        End If
    End Sub

    Private Sub mnuCatalogView_Tile_Click(sender As Object, e As EventArgs)
        newProperty = True
        ShowPropertyWindow(False, True)
        PropertyWindowUpdtated(False, True)
        newProperty = False
    End Sub

    Private Sub mnuGlazingFinish_Click(sender As Object, e As EventArgs)
        Call New frmTileOptions().ShowDialog()
        ' The part number is recalculated after the dialog closes, whether or not anything was
        ' changed there. It must be set before AssignTilePartnumber and AssignTileImage use it.
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(mTileInfo.IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        AssignTileImage(IntcurrentTile)

        ' Glazing finish is always copied to the tile on the opposite side, and that tile's image
        ' is redrawn to match.
        cTile(FindTile_OppositeSide_Index(IntcurrentTile)).GlazingFinish = cTile(IntcurrentTile).GlazingFinish
        AssignTileImage(FindTile_OppositeSide_Index(IntcurrentTile))
    End Sub

    Private Sub mnuPattern_Click(sender As Object, e As EventArgs)
        Call New frmTileOptions().ShowDialog()
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(mTileInfo.IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        AssignTileImage(IntcurrentTile)
        ' Patterns are mirrored to the opposite side only for the glazed tile types listed. Other
        ' tile types keep their own pattern on each side.
        Select Case cTile(IntcurrentTile).Type
            Case TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed_Corridor
                cTile(FindTile_OppositeSide_Index(IntcurrentTile)).Patterns = cTile(IntcurrentTile).Patterns
                AssignTileImage(FindTile_OppositeSide_Index(IntcurrentTile))
        End Select
    End Sub

    Private Sub mnupowertype_Click(sender As Object, e As EventArgs)
        Call New frmTileOptions().ShowDialog()
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(mTileInfo.IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        AssignTileImage(IntcurrentTile)
    End Sub

    Private Sub mnuClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub mnuSIFTag4_Click(sender As Object, e As EventArgs)
        ' The toggle is saved to settings immediately, so it carries over to later sessions.
        mnuSIFTag4.Checked = Not mnuSIFTag4.Checked
        bool_TAG4 = mnuSIFTag4.Checked
        My.Settings.Tag4 = bool_TAG4
        My.Settings.Save()
    End Sub

    Private Sub mnuNew_Click(sender As Object, e As EventArgs)
        Menu_Click("New")
    End Sub

    Private Sub mnuGraphic_Click(sender As Object, e As EventArgs)
        Menu_Click("Graph")
    End Sub

    Private Sub mnuPN_Click(sender As Object, e As EventArgs)
        Menu_Click("PN")
    End Sub

    Private Sub ClearAll()
        ClearFrame()
        ClearFrameOptions(True, True)
        ' All four panel slots and their labels are hidden.
        For lCount As Integer = 0 To 3
            CType(Outsidepanel.Item(lCount), System.Windows.Forms.PictureBox).Visible = False
            CType(Insidepanel.Item(lCount), System.Windows.Forms.PictureBox).Visible = False
            CType(pnlLabel.Item(lCount), System.Windows.Forms.Label).Visible = False
            cPanel(0).Type = cTLEPanel.PanelTypes.PT_None
            cPanel(0).pHeightTotal = cTLEPanel.PanelHeights.PH_0
        Next lCount
        lblTotalHeight.Text = "000"
        lblBaseHeight.Text = "00"
        lblAddOnHeight.Text = "00"
        lblNumberOfAddOn.Text = "(0)"
        OutsidePanel_raceway.Visible = False
        InsidePanel_raceway.Visible = False
        lblDoorSwing.Visible = False

        typeChanged = False
        cboTypes.Text = ""
        pnlType.Visible = False
        pnlType.ContextMenuStrip = Nothing
        pnlDesign.ContextMenuStrip = Nothing
        ' Special width and the make-special flag are reset, so a new design does not start with
        ' an earlier special.
        mSelriliaSpecials._specialWidth = ""
        mSelriliaSpecials.MakeSpecialItem = 0
        pnlDesign.Refresh()
    End Sub

    Private Sub mnuPath_Click(sender As Object, e As EventArgs)
        cmm.ShowProjectPath(strTheProjectPath)
        ' The form is left not topmost after showing the path. It is not restored here.
        Me.TopMost = False
    End Sub

    Private Sub mnuOnTop_Click(sender As Object, e As EventArgs)
        Menu_Click("OnTop")
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs)
        Menu_Click("Help")
    End Sub

    Private Sub mnuStatusbar_Click(sender As Object, e As EventArgs)
        Menu_Click("StatusBar")
    End Sub

    Private Sub mnuShowTip_Click(sender As Object, e As EventArgs)
        boolViewTips = Not boolViewTips
        ShowTips()
    End Sub

    Private Sub mnuSIFTag5SideLevel_Click(sender As Object, e As EventArgs)
        sifOption_Color(False)
    End Sub

    Private Sub mnuSIFTag5Color_Click(sender As Object, e As EventArgs)
        sifOption_Color(True)
    End Sub

    Private Sub mnuFlattened_Click(sender As Object, e As EventArgs)
        SetFormatSwitch(True)
    End Sub

    Private Sub mnuPanelMatrix_Click(sender As Object, e As EventArgs)
        ' The prompt appears only when switching to Panel Matrix from the unchecked state. Only
        ' Yes changes the format; No and Cancel leave it as it is.
        If Not mnuPanelMatrix.Checked Then
            If MsgBox("Attention:" & Chr(13) & "Effective Sept. 1, 2012, you must use the new Selrilia Flattened SIF for all orders transmitted to Selrilia." & Chr(13) &
                      "Please contact LanleVel help desk or your Selrilia Order Entry Representative for assistance." & Chr(13) & Chr(13) &
                      "Are you sure you want to switch panel format from 'Flattened' to 'Panel Matrix'?",
                      MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel, "Panel Design") = MsgBoxResult.Yes Then

                SetFormatSwitch(False)

            End If
        End If
    End Sub

    Private Sub mnuRemoveTop_Click(sender As Object, e As EventArgs)
        AddOn_Remove()
    End Sub

    Private Sub mnuCRemoveTop_Click(sender As Object, e As EventArgs)
        AddOn_Remove()
    End Sub

    Private Sub mnuCClearAll_Click(sender As Object, e As EventArgs)
        ClearAll()
    End Sub

    Private Sub mnuRemoveAll_Click(sender As Object, e As EventArgs)
        RemoveAllAddOns()
    End Sub

    Private Sub mnuCRemoveAll_Click(sender As Object, e As EventArgs)
        RemoveAllAddOns()
    End Sub

    Private Sub mnuClearAll_Click(sender As Object, e As EventArgs)
        If CheckIfTilesPlaced() Then ClearAllTiles()
    End Sub

    Private Sub mnuCClearAllElements_Click(sender As Object, e As EventArgs)
        If CheckIfTilesPlaced() Then ClearAllTiles()
    End Sub

    Private Sub mnuProperties_Click(sender As Object, e As EventArgs)
        UpdateFrameProperty(0)
    End Sub

    Private Sub mnuCProperties_Click(sender As Object, e As EventArgs)
        UpdateFrameProperty(selectedPanelIndex)
    End Sub

    Private Sub mnuDeleteTile_Click(sender As Object, e As EventArgs)
        ClearTile(IntcurrentTile)
        CheckForStrays()
    End Sub

    Private Sub mnuTileProperties_Click(sender As Object, e As EventArgs)
        UpdateElementProperty(IntcurrentTile)
    End Sub

    Private Sub mnuMakeSpecials_Click(sender As Object, e As EventArgs)
        ' MakeSpecialItem is set before the dialog opens. ClearAll resets it to 0.
        MakeSpecialItem = 1
        With cTile(IntcurrentTile)
            mSelriliaSpecials._specialWidth = makeSpecialWidth()
            cSelriliaSpecials.ShowSpecialDialog(.Specials.special, _specialWidth, .Specials.sListPrice, .Specials.sPartDescription, .Specials.sSIFNote, .Specials.sReportNote, .Specials.sPartnumber, "")
            ' The tile's special fields change only when the dialog was not cancelled. On cancel
            ' the tile keeps its previous special data and part number.
            If Not cancel Then
                .Specials.special = cSelriliaSpecials.specialSpecial
                .Specials.sWidth = cSelriliaSpecials.specialWidth
                .Specials.sListPrice = cSelriliaSpecials.specialListPrice
                .Specials.sPartDescription = cSelriliaSpecials.specialPartDescription
                .Specials.sSIFNote = cSelriliaSpecials.specialSIFNote
                .Specials.sReportNote = cSelriliaSpecials.specialReportNote
                .Specials.sPartnumber = cSelriliaSpecials.specialPartnumber
                mSelriliaSpecials._specialWidth = .Specials.sWidth
                ' A red fore colour marks the tile as a special.
                .ForeColor = Color.Red
                ' The part number is looked up again with the new special width, so a changed
                ' width gives a different part number.
                .PartNumber = FindPartNumber_Tile(mTileInfo.IntcurrentTile, mTileInfo.ConvertTileHeight_TH_STR(.TileHeight), .Specials.sWidth)
                AssignTilePartnumber(mTileInfo.IntcurrentTile)
            End If
        End With
    End Sub

    Private Sub mnuMatch_Click(sender As Object, e As EventArgs)
        MatchInside2Outside()
    End Sub

    Private Sub mnuPopupPanel_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        UpdatePanelOptionMenu()
    End Sub

    Private Sub mnuOptions_DropDownOpening(sender As Object, e As EventArgs)
        UpdatePanelOptionMenu()
    End Sub

    Private Sub UpdatePanelOptionMenu()
        ' The tile check runs once here and its result drives every menu item that needs placed
        ' tiles.
        Dim bTilesPlaced As Boolean = CheckIfTilesPlaced()

        mnuClearAll.Enabled = bTilesPlaced
        mnuMatch.Enabled = bTilesPlaced
        mnuCMatch.Enabled = bTilesPlaced
        mnuMatchOutToIn.Enabled = bTilesPlaced
        mnuCMatchOutToIn.Enabled = bTilesPlaced

        If cPanel(0).Visible Then
            mnuPanelOptions.Enabled = True
            mnuCPanel.Enabled = True
        Else
            mnuPanelOptions.Enabled = False
            mnuCPanel.Enabled = False
        End If
        mnuCClearAllElements.Enabled = bTilesPlaced
        ' StackOnCount is used as the index of the top stacked panel. The remove items are enabled
        ' only while that panel is visible, and with no add-ons they stay disabled.
        If cPanel(0).StackOnCount > 0 Then
            mnuCRemoveTop.Enabled = cPanel(cPanel(0).StackOnCount).Visible
            mnuCRemoveAll.Enabled = cPanel(cPanel(0).StackOnCount).Visible
            mnuRemoveAll.Enabled = cPanel(cPanel(0).StackOnCount).Visible
            mnuRemoveTop.Enabled = cPanel(cPanel(0).StackOnCount).Visible
        Else
            mnuCRemoveTop.Enabled = False
            mnuCRemoveAll.Enabled = False
            mnuRemoveAll.Enabled = False
            mnuRemoveTop.Enabled = False
        End If
    End Sub

    Private Sub mnuMatchOutToIn_Click(sender As Object, e As EventArgs)
        ' The first pass clears every placed outside tile except the glazed types listed, so the
        ' outside side ends up holding the kept glazed tiles plus the copies made below. It must
        ' finish before the copy pass starts.
        For lCount = 0 To 14
            If cTile(lCount).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                If cTile(lCount).Placed Then
                    If Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed_Corridor And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glazed_Corridor And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Then
                        cTile(lCount).Enabled = False
                        ClearTile(lCount)
                    End If
                End If
            End If
        Next lCount

        For lCount = 0 To 14
            If cTile(lCount).Placed And cTile(lCount).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                ' Only inside tiles whose type is not in this list are copied. Each copy takes a
                ' free slot among the 15 tiles, indexes 0 to 14.
                If Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed_Corridor_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back Then
                    Dim cNewTile As Short = FindAvailableTileIndex()
                    ' A return of 100 is treated as meaning no free tile slot is left.
                    If cNewTile <> 100 Then
                        With cTile(cNewTile)
                            .Index = cNewTile
                            .Enabled = True
                            .Placed = True
                            .Placeable = 0
                            .Type = cTile(lCount).Type
                            .Height = cTile(lCount).Height
                            .TileHeight = cTile(lCount).TileHeight
                            .Caption = cTile(lCount).Caption
                            .ButtonColor = cTile(lCount).ButtonColor
                            .ACADColor = cTile(lCount).ACADColor
                            .StackOnLevel = cTile(lCount).StackOnLevel
                            .Level = cTile(lCount).Level
                            .PanelLocation = TLEPAD.PanelLocations.PanelOutside
                            .Top = cTile(lCount).Top
                            ' The copy keeps the inside tile's Top and level but is moved to the
                            ' outside panel's left edge. Its Placed fields are set to match, so
                            ' the tile is treated as placed there.
                            .Left = outsidePanelLeft
                            .PlacedLeft = .Left
                            .PlacedLevel = cTile(lCount).Level
                            .PlacedLocation = .PanelLocation
                            .PlacedTop = cTile(lCount).Top
                            .Place_Type = cTile(lCount).Type
                            .PartNumber = cTile(lCount).PartNumber
                            .Caption = cTile(lCount).Caption
                            .Picture = cTile(lCount).Picture
                            .Patterns = cTile(lCount).Patterns
                            .PowerConfiguration = cTile(lCount).PowerConfiguration
                            .InterationalPowerConfiguration = cTile(lCount).InterationalPowerConfiguration
                            .TileFrameStyle = cTile(lCount).TileFrameStyle
                            .FinishStyle = cTile(lCount).FinishStyle
                            .TileON_Counter = cTile(lCount).TileON_Counter
                            .GTable_Counter = cTile(lCount).GTable_Counter
                            .TileON_Level = cTile(lCount).TileON_Level
                            .TileOptions = cTile(lCount).TileOptions
                            .TileOptionDescriptions = cTile(lCount).TileOptionDescriptions
                            .VeritcalPosition = cTile(lCount).VeritcalPosition
                            .GlazingFinish = cTile(lCount).GlazingFinish
                            .Complete = cTile(lCount).Complete
                            .ForeColor = cTile(lCount).ForeColor
                            .Specials = cTile(lCount).Specials
                            .BringToFront()
                            .Visible = True
                        End With
                    Else
                        MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles Available")
                        ' Exiting here keeps the copies already made and the outside tiles already
                        ' cleared. The two sides are left only partly matched.
                        Exit Sub
                    End If
                End If
            End If
        Next lCount
    End Sub

    Private Sub mnuCMatch_Click(sender As Object, e As EventArgs)
        MatchInside2Outside()
    End Sub

    Private Sub mnuTileToDefault_Click(sender As Object, e As EventArgs)
        ' The tile takes the status-bar default colour and its matching ACAD colour. typeChanged
        ' records that the design was modified.
        cTile(IntcurrentTile).ButtonColor = picStatusBarColor.BackColor
        cTile(IntcurrentTile).ACADColor = ccolor.FindACAD_Color(picStatusBarColor.BackColor)
        typeChanged = True
    End Sub

    Private Sub mnuDefaultToTile_Click(sender As Object, e As EventArgs)
        picStatusBarColor.BackColor = cTile(IntcurrentTile).ButtonColor
        ' The tile colour becomes the default and is saved to settings at once.
        My.Settings.FabricColor = picStatusBarColor.BackColor
        My.Settings.Save()
    End Sub

    Private Sub MnuToolBar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Tag.ToString
            Case "New" : Menu_Click("New")
            Case "Open" : Menu_Click("Open")
            Case "Save" : SaveFiles(False)
            Case "SaveAs" : SaveAs()
            Case "Print" : DoPrint()
            Case "Preview" : DoPrintPreview()
            Case "PN" : Menu_Click("PN")
            Case "Graph" : Menu_Click("Graph")
            Case "OnTop" : Menu_Click("OnTop")
            Case "Status" : Menu_Click("StatusBar")
            Case "Help" : Menu_Click("Help")
            Case "Tip" : boolViewTips = Not boolViewTips : ShowTips()
            Case "Exit" : Me.Close()
            ' Catalog view is toggled, and the new state is saved to settings at once.
            Case "Catalog" : btCatalogView.Checked = Not btCatalogView.Checked : boolCatalogView = btCatalogView.Checked : My.Settings.CatalogView = boolCatalogView : My.Settings.Save()
            Case "Elevations" : Menu_Click("Elevations")
        End Select
    End Sub

    Private Sub EnsureElevationActions()
        ' The key checks make this safe to call more than once without adding a second menu item
        ' or button.
        If Not mnuView.DropDownItems.ContainsKey("mnuElevations") Then
            Dim MnuElevations As New ToolStripMenuItem("Elevations")
            MnuElevations.Name = "mnuElevations"
            AddHandler MnuElevations.Click, Sub(sender, e) Menu_Click("Elevations")
            mnuView.DropDownItems.Add(MnuElevations)
        End If

        If Not MnuToolBar.Items.ContainsKey("btElevations") Then
            Dim btElevations As New ToolStripButton("Elev")
            btElevations.Name = "btElevations"
            btElevations.Tag = "Elevations"
            btElevations.DisplayStyle = ToolStripItemDisplayStyle.Text
            btElevations.ToolTipText = "Place elevation symbol"
            ' The button is inserted before the last toolbar item. Math.Max keeps the index at 0
            ' when the toolbar is empty; with 5 items the index is 4. Its Tag "Elevations" is what
            ' MnuToolBar_ItemClicked dispatches on.
            MnuToolBar.Items.Insert(Math.Max(0, MnuToolBar.Items.Count - 1), btElevations)
        End If
    End Sub
#End Region
#Region "Color Edit"
    Private Sub EditTileColor(ByVal LoadColor As Color, ByVal EditTile As Boolean)
        Dim sColor As Short
        Dim ColorList As String = ""
        Dim LabelList As String = ""
        ' TopMost is turned off while the colour picker is open. It is restored from
        ' boolAlwaysOnTop at the end, whether or not a colour was chosen.
        Me.TopMost = False

        ' Palette entries 1 to 10 are passed as space-separated OLE colour integers; for example,
        ' red gives 255 and pure green gives 65280. Labels are passed upper-cased in the same
        ' order.
        For sColor = 1 To 10
            If ColorList = "" Then
                ColorList = CStr(ColorTranslator.ToOle(ColorColor(sColor)))
            Else
                ColorList = ColorList & " " & CStr(ColorTranslator.ToOle(ColorColor(sColor)))
            End If
        Next sColor

        For sColor = 1 To 10
            If sColor = 1 Then
                LabelList = UCase(ColorText(sColor))
            Else
                LabelList = LabelList & " " & UCase(ColorText(sColor))
            End If
        Next sColor

        ccolor.LoadColorPicker(LoadColor, ColorList, LabelList)

        If ccolor.OkToChangeColor Then
            If EditTile Then
                ' Every placed tile that had the previous colour is recoloured, not only the
                ' current tile. Its ACAD colour is updated along with it.
                For sColor = 0 To 14
                    If cTile(sColor).Placed Then
                        If cTile(sColor).ButtonColor = ccolor.PreviouseColor Then
                            cTile(sColor).ButtonColor = ccolor.ColorToChangeTo
                            cTile(sColor).ACADColor = ccolor.FindACAD_Color(ccolor.ColorToChangeTo)
                        End If
                    End If
                Next sColor
                ' The current tile always takes the new colour, even if it did not have the
                ' previous colour.
                cTile(IntcurrentTile).ButtonColor = ccolor.ColorToChangeTo
                cTile(IntcurrentTile).ACADColor = ccolor.FindACAD_Color(ccolor.ColorToChangeTo)
                typeChanged = True
            Else
                picStatusBarColor.BackColor = ccolor.ColorToChangeTo
            End If

            ' The picker's palette is copied back only when the change was accepted, so palette
            ' edits are dropped on cancel.
            For sColor = 1 To 10
                ColorColor(sColor) = ccolor.ColorPal_Color(sColor)
                ColorText(sColor) = ccolor.ColorPal_Label(sColor)
            Next sColor
        End If

        If boolAlwaysOnTop Then Me.TopMost = True Else Me.TopMost = False
    End Sub
#End Region
End Class
