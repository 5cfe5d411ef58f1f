' Drives the panel builder form's menus, persisted view options, base-frame picker, group tab
' buttons and design-area mouse feedback. Each view option is a shared flag that GetPanelSettings
' loads from My.Settings at startup; a matching apply routine then syncs that flag to its toolbar
' button, menu item and the form, and writes it back to My.Settings with an immediate Save, so
' toggling a flag and calling its routine is enough. The base-frame picker handlers record the
' current panel type in origType, reset the design with ClearAll, set the height and type on
' cPanel(0), and hand off to SetBaseFrameInfo. The group tab radio buttons carry an index in Tag
' that selects the matching entries in Pages and Tab_Page, and when CatalogCode is "TQL" indexes
' 4, 8 and 10 are refused both on click and on hover.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports WELVOVO.v8.mDeclare
Imports WELVOVO.v8.mPanelBuilder

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'screen height

    Private Sub mnuPopupTile_Opening(sender As Object, e As CancelEventArgs) Handles mnuPopupTile.Opening
        ' Adapts the tile context menu to the current tile. Note, image-only, fabric power/comm
        ' and corridor floor-flush tiles cannot be opened in catalog view or used for insertion,
        ' and never show the power type item.
        Select Case cTile(mTileInfo.IntcurrentTile).Type
            Case TLEPAD.TileTypes.Acoustic_GeneralNote, TLEPAD.TileTypes.Acoustic_KeyNote, TLEPAD.TileTypes.ImageOnly, _
            TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Fabric_FloorFlush_Corridor
                mnuCatalogView_Tile.Enabled = False
                mnuInsertTile.Enabled = False

                mnuPowerType.Visible = False
            Case Else
                mnuCatalogView_Tile.Enabled = True
                mnuInsertTile.Enabled = True

                ' Every other tile type can be viewed and inserted, but the power type item is
                ' shown only for the power/comm, monolithic power and floor-flush power/comm types
                ' listed here.
                If cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Acoustic_PowerComm Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Fabric_PowerComm Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Wood_PowerComm Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.International_PowerComm Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Metal_PowerComm Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Laminate_PowerComm Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Acoustic_PowerComm_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Metal_PowerComm_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Laminate_PowerComm_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Wood_Power Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Wood_Power_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Laminate_Power Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Laminate_Power_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Metal_Power Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Metal_Power_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Wood_PowerComm_FloorFlush Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Metal_PowerComm_FloorFlush Or _
                   cTile(mTileInfo.IntcurrentTile).Type = TLEPAD.TileTypes.Metal_PowerComm_FloorFlush_CW Then

                    mnuPowerType.Visible = True
                Else
                    mnuPowerType.Visible = False
                End If
        End Select
        ' Runs for every tile type after the Select, so the remove-specials item is enabled
        ' exactly when the tile has its specials flag set.
        If cTile(mTileInfo.IntcurrentTile).Specials.special Then
            munRemoveSpecials.Enabled = True
        Else
            munRemoveSpecials.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' newProperty is raised only for the two property-window calls and cleared straight after, so
    ''' those routines can tell this refresh comes from a color edit.
    ''' </summary>
    Private Sub mnuEditColor_Click(sender As Object, e As EventArgs) Handles mnuEditColor.Click
        EditTileColor(cTile(mTileInfo.IntcurrentTile).ButtonColor, True)
        newProperty = True
        ShowPropertyWindow(False, True)
        PropertyWindowUpdtated(False, True)
        newProperty = False
    End Sub

    ''' <summary>
    ''' The color stored is whatever BackColor holds once the editor returns; it is saved at once
    ''' and restored by GetPanelSettings on the next start.
    ''' </summary>
    Private Sub picStatusBarColor_Click(sender As Object, e As EventArgs) Handles picStatusBarColor.Click
        EditTileColor(picStatusBarColor.BackColor, False)
        My.Settings.FabricColor = picStatusBarColor.BackColor
        My.Settings.Save()
    End Sub


    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        SaveFiles(False)
    End Sub

    Private Sub mnuSaveAs_Click(sender As Object, e As EventArgs) Handles mnuSaveAs.Click
        SaveAs()
    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click
        ' Opening goes through the shared menu dispatcher by command name, not through a direct
        ' call.
        Menu_Click("Open")
    End Sub

    ''' <summary>
    ''' Enter opens the highlighted panel type only when SelectedListIndex is zero or more, i.e.
    ''' something is selected. Delete passes the list and the project, 3D symbol and SIF directories
    ''' to the delete routine, limited to ".pty" files.
    ''' </summary>
    Private Sub lstTypesList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lstTypesList.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If SelectedListIndex >= 0 Then
                    OpenPanelTypeSelected()
                End If
            Case Keys.Delete
                cmm.DeletPanelTypeSelected(lstTypesList, strTheProjectPath, strThe3DSym_Dir, strTheSIFFiles_Dir, ".pty")
        End Select
    End Sub

    ''' <summary>
    ''' Double-click opens the selection directly, without the index check that the Enter key
    ''' applies.
    ''' </summary>
    Private Sub lstTypesList_DoubleClick(sender As Object, e As EventArgs) Handles lstTypesList.DoubleClick
        OpenPanelTypeSelected()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to the preview panel type menu item.
    ''' </summary>
    Private Sub mnuPrintPreview_Click(sender As Object, e As EventArgs) Handles mnuPreviewPanelType.Click
        DoPrintPreview()
    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        DoPrint()
    End Sub


#Region "Properties"
    ''' <summary>
    ''' Loads each persisted option into its shared flag and applies it straight away. Every apply
    ''' routine writes the value back and saves, so startup saves the settings several times.
    ''' SetFormatSwitch touches cPanel through BaseFormIndex, so this must run after the panel array
    ''' exists.
    ''' </summary>
    Private Sub GetPanelSettings()
        'AlwaysOnTop
        boolAlwaysOnTop = My.Settings.AlwaysOnTop
        AllWaysOnTop()

        'View StatusBar
        boolViewStatusBar = My.Settings.ViewStatusBar
        ViewStatusbar()

        'Display Part Number on the panel
        boolViewPartNumber = My.Settings.ViewPartNumber
        ViewPN()

        'display panel view
        boolPanelView = My.Settings.ViewPanelEyeShot
        devDepotPanelView()

        'View image on Tile
        boolViewImgOnTile = My.Settings.ViewImgOnTile
        ViewImg()

        'View Tips
        boolViewTips = My.Settings.ViewTips
        ShowTips()

        'flag to indicate SIFT tag5 is color instead of level
        sifOption_Color(My.Settings.Tag5IsColor)

        'flag to indicate if SIF should output part number in tag 4
        bool_TAG4 = My.Settings.Tag4
        mnuSIFTag4.Checked = bool_TAG4


        'flag to indicate if baseframe uses Flatened option or not.
        SetFormatSwitch(My.Settings.Flattened)

        boolCatalogView = My.Settings.CatalogView
        btCatalogView.Checked = boolCatalogView

        ' Restores the status bar swatch chosen through picStatusBarColor_Click.
        picStatusBarColor.BackColor = My.Settings.FabricColor
    End Sub
    ''' <summary>
    ''' Keeps the form's TopMost, the toolbar button and the menu check all equal to
    ''' boolAlwaysOnTop, then persists it.
    ''' </summary>
    Private Sub AllWaysOnTop()
        Me.TopMost = boolAlwaysOnTop
        btOnTop.Checked = boolAlwaysOnTop
        mnuOnTop.Checked = boolAlwaysOnTop
        My.Settings.AlwaysOnTop = boolAlwaysOnTop
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Besides hiding the bar, the form height switches between HeightNoStatusbar and
    ''' HeightStatusbar so the window shrinks or grows with it.
    ''' </summary>
    Private Sub ViewStatusbar()
        mnuStatusbar.Checked = boolViewStatusBar
        btStatus.Checked = boolViewStatusBar
        StatusBar.Visible = boolViewStatusBar
        If boolViewStatusBar = False Then
            Me.Height = HeightNoStatusbar
        Else
            Me.Height = HeightStatusbar
        End If
        My.Settings.ViewStatusBar = boolViewStatusBar
        My.Settings.Save()
    End Sub

    Private Sub ViewPN()
        btPN.Checked = boolViewPartNumber
        mnuPN.Checked = boolViewPartNumber
        My.Settings.ViewPartNumber = mDeclare.boolViewPartNumber
        My.Settings.Save()
        ' After saving, part numbers are reassigned on all tiles so the display follows the new
        ' setting at once.
        AssignAllPartNumber()
    End Sub

    Private Sub devDepotPanelView()
        mnuDevdDeptPanel.Checked = boolPanelView
        My.Settings.ViewPanelEyeShot = boolPanelView
        My.Settings.Save()
        ' Also writes the value to the INI file under section "Print", key "devDeptPanelView", as
        ' "True" or "False", so code reading the INI sees the same choice.
        cmm.INI_Write("Print", "devDeptPanelView", boolPanelView.ToString, mDeclare.strPathINI)
    End Sub

    Private Sub ViewImg()
        btGraphic.Checked = boolViewImgOnTile
        mnuGraphic.Checked = boolViewImgOnTile
        My.Settings.ViewImgOnTile = boolViewImgOnTile
        My.Settings.Save()
        ' Tile images are reassigned across all tiles so the new choice shows immediately.
        AssignAllTileImage()
    End Sub

    Private Sub ShowTips()
        mnuShowTip.Checked = boolViewTips
        btToolTip.Checked = boolViewTips
        ' Setting Active on the ToolTip component switches all of its tips on or off together.
        ToolTip.Active = boolViewTips
        My.Settings.ViewTips = boolViewTips
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The two Tag 5 menu items always show opposite checks, so exactly one mode appears selected;
    ''' the shared flag and saved setting follow the same value.
    ''' </summary>
    Private Sub sifOption_Color(ByVal optionColor As Boolean)
        My.Settings.Tag5IsColor = optionColor
        My.Settings.Save()
        bool_TAG5_IsColor = optionColor
        mnuSIFTag5Color.Checked = optionColor
        mnuSIFTag5SideLevel.Checked = Not optionColor
    End Sub

#End Region

    ''' <summary>
    ''' Copies the panel's Flattened value to the shared boolFlattened and the saved setting, so
    ''' both match what the panel holds.
    ''' </summary>
    Private Sub SwitchBaseFrameOptions(ByVal index As Integer)
        With cPanel(index)
            boolFlattened = .Flattened
            My.Settings.Flattened = .Flattened
            My.Settings.Save()
        End With
    End Sub

    ''' <summary>
    ''' Applies the flattened choice to the base panel found by BaseFormIndex and to the visible
    ''' panels stacked on it, which the loop takes to sit in the following array slots. Example:
    ''' with the base at 0 and StackOnCount 2, panels 1 and 2 get the base value if visible, and
    ''' hidden ones keep theirs.
    ''' </summary>
    Private Sub SetFormatSwitch(ByVal _Flattened As Boolean)
        Dim i As Integer
        i = BaseFormIndex()
        cPanel(i).Flattened = _Flattened
        If cPanel(i).StackOnCount > 0 Then
            For j As Integer = i + 1 To cPanel(i).StackOnCount
                If cPanel(j).Visible Then cPanel(j).Flattened = cPanel(i).Flattened
            Next
        End If

        ' The two format menu items are kept mutually exclusive, and the status bar label names
        ' the active format.
        If _Flattened Then
            mnuFlattened.Checked = True
            mnuPanelMatrix.Checked = False
            stbFormate.Text = "Flattened (Mandatory)"
        Else
            mnuFlattened.Checked = False
            mnuPanelMatrix.Checked = True
            stbFormate.Text = "Panel Matrix"
        End If

        ' Reads the value back from the base panel, so the shared flag and saved setting reflect
        ' what was actually stored.
        SwitchBaseFrameOptions(i)
    End Sub

    ''' <summary>
    ''' Each Standard picture carries its choice in Tag: "0" through "4" give heights 36, 42, 51, 66
    ''' and 30. An unrecognised Tag leaves the height ClearAll left. origType is captured before
    ''' ClearAll so the previous type survives the reset.
    ''' </summary>
    Private Sub Ex_Standard_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Standard0.MouseDown, Ex_Standard1.MouseDown, Ex_Standard2.MouseDown, Ex_Standard3.MouseDown, Ex_Standard4.MouseDown
        Dim strIndex As String = CType(sender, PictureBox).Tag.ToString
        origType = cPanel(0).Type
        ClearAll()
        Select Case strIndex
            Case "0"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36
            Case "1"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66
            Case "4"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30
        End Select
        cPanel(0).Type = cTLEPanel.PanelTypes.Standard
        ' Passes the Standard type directly; the sibling handlers pass cPanel(0).Type, which holds
        ' the same value here.
        SetBaseFrameInfo(cTLEPanel.PanelTypes.Standard, False)
    End Sub

    ''' <summary>
    ''' Only one semi-segmented picture exists, so the height is fixed at 66 with no Tag lookup.
    ''' </summary>
    Private Sub Ex_Semi_Segmented_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Semi_Segmented3.MouseDown
        origType = cPanel(0).Type
        ClearAll()
        cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66
        cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented
        SetBaseFrameInfo(cPanel(0).Type, False)
    End Sub

    ''' <summary>
    ''' Same Tag-to-height mapping as the Standard pictures: "0" to "4" give 36, 42, 51, 66 and 30.
    ''' </summary>
    Private Sub Ex_Segmented_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Segmented0.MouseDown, Ex_Segmented1.MouseDown, Ex_Segmented2.MouseDown, Ex_Segmented3.MouseDown, Ex_Segmented4.MouseDown
        Dim strIndex As String = CType(sender, PictureBox).Tag.ToString
        origType = cPanel(0).Type
        ClearAll()
        Select Case strIndex
            Case "0"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36
            Case "1"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66
            Case "4"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30
        End Select
        cPanel(0).Type = cTLEPanel.PanelTypes.Segmented
        SetBaseFrameInfo(cPanel(0).Type, False)
    End Sub

    ''' <summary>
    ''' The segmented rail offers four heights only; Tags "0" to "3" map to 36, 42, 51 and 66, with
    ''' no 30.
    ''' </summary>
    Private Sub Ex_SegmentedRail_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_SegmentedRail0.MouseDown, Ex_SegmentedRail1.MouseDown, Ex_SegmentedRail2.MouseDown, Ex_SegmentedRail3.MouseDown
        Dim strIndex As String = CType(sender, PictureBox).Tag.ToString
        origType = cPanel(0).Type
        ClearAll()
        Select Case strIndex
            Case "0"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36
            Case "1"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42
            Case "2"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_51
            Case "3"
                cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_66
        End Select
        cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail
        SetBaseFrameInfo(cPanel(0).Type, False)
    End Sub

    ''' <summary>
    ''' Shared by every base-frame picture, the door included: restores the cursor and clears the
    ''' status text set on hover.
    ''' </summary>
    Private Sub Ex_BaseFrame_MouseLeave(sender As Object, e As EventArgs) Handles Ex_Standard0.MouseLeave, Ex_Standard1.MouseLeave, Ex_Standard2.MouseLeave, Ex_Standard3.MouseLeave, Ex_Standard4.MouseLeave, Ex_Door.MouseLeave, Ex_Semi_Segmented3.MouseLeave, Ex_Segmented0.MouseLeave, Ex_Segmented1.MouseLeave, Ex_Segmented2.MouseLeave, Ex_Segmented3.MouseLeave, Ex_Segmented4.MouseLeave, Ex_SegmentedRail0.MouseLeave, Ex_SegmentedRail1.MouseLeave, Ex_SegmentedRail2.MouseLeave, Ex_SegmentedRail3.MouseLeave
        CType(sender, Control).Cursor = Cursors.Default
        Status_Text_Icon(StatusBar, "", Nothing, 0)
    End Sub

    ''' <summary>
    ''' Hover feedback for the same pictures: a hand cursor and a prompt in the status bar.
    ''' </summary>
    Private Sub Ex_BaseFrame_MouseMove(sender As Object, e As MouseEventArgs) Handles Ex_Standard0.MouseMove, Ex_Standard1.MouseMove, Ex_Standard2.MouseMove, Ex_Standard3.MouseMove, Ex_Standard4.MouseMove, Ex_Door.MouseMove, Ex_Semi_Segmented3.MouseMove, Ex_Segmented0.MouseMove, Ex_Segmented1.MouseMove, Ex_Segmented2.MouseMove, Ex_Segmented3.MouseMove, Ex_Segmented4.MouseMove, Ex_SegmentedRail0.MouseMove, Ex_SegmentedRail1.MouseMove, Ex_SegmentedRail2.MouseMove, Ex_SegmentedRail3.MouseMove
        CType(sender, Control).Cursor = Cursors.Hand
        Status_Text_Icon(StatusBar, "Click to select a base frame.", Nothing, 0)
    End Sub

    ''' <summary>
    ''' Unlike the other base frames, the door does not record origType, forces Index 0 and uses the
    ''' fixed height 81.
    ''' </summary>
    Private Sub Ex_Door_Click(sender As Object, e As EventArgs) Handles Ex_Door.Click
        ClearAll()
        cPanel(0).Index = 0
        cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_81

        cPanel(0).Type = cTLEPanel.PanelTypes.Door
        SetBaseFrameInfo(cPanel(0).Type, False)
        ' Set after SetBaseFrameInfo, so no frame style is the value left on the door panel.
        cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.None
    End Sub

#Region "TAB Control"
''' <summary>
''' Shows the group page whose index is in the radio button's Tag, and does nothing at all while
''' Wait is True.
''' </summary>
Private Sub TabG_CheckedChanged(sender As Object, e As EventArgs) Handles TabG_0.CheckedChanged, TabG_1.CheckedChanged, TabG_2.CheckedChanged, TabG_3.CheckedChanged, TabG_4.CheckedChanged, TabG_5.CheckedChanged, TabG_6.CheckedChanged, TabG_7.CheckedChanged, TabG_8.CheckedChanged, TabG_9.CheckedChanged, TabG_10.CheckedChanged, TabG_11.CheckedChanged, TabG_12.CheckedChanged, TabG_13.CheckedChanged, TabG_14.CheckedChanged, TabG_15.CheckedChanged, TabG_16.CheckedChanged, TabG_17.CheckedChanged
    Dim i As Integer
    If Wait = True Then
        Exit Sub
    End If

    i = cmm.ConvertStrToInt(CType(sender, RadioButton).Tag.ToString)
    ' Under the TQL catalog, indexes 4, 8 and 10 are refused, matching the unavailable cursor
    ' shown in TabG_MouseMove.
    If CatalogCode = "TQL" Then
        If i = 8 Or i = 10 Or i = 4 Then
            Exit Sub
        End If
    End If
    ' CheckedChanged fires for the button being unchecked as well as the one being checked, so the
    ' selected button turns flat and the other returns to standard style.
    If (Pages(i).Checked) Then
        Pages(i).FlatStyle = FlatStyle.Flat
    Else
        Pages(i).FlatStyle = FlatStyle.Standard
    End If
    Tab_Page(i).BringToFront()
    ' Page 6 is reset to its first sub-page each time it is brought forward.
    If i = 6 Then
        Tab_Page(i).SelectedIndex = 0
    End If
End Sub

Private Sub TabG_0_MouseHover(sender As Object, e As EventArgs) Handles TabG_0.MouseHover, TabG_1.MouseHover, TabG_2.MouseHover, TabG_3.MouseHover, TabG_4.MouseHover, TabG_5.MouseHover, TabG_6.MouseHover, TabG_7.MouseHover, TabG_8.MouseHover, TabG_9.MouseHover, TabG_10.MouseHover, TabG_11.MouseHover, TabG_12.MouseHover, TabG_13.MouseHover, TabG_14.MouseHover, TabG_15.MouseHover, TabG_16.MouseHover, TabG_17.MouseHover
    ' Picks the tooltip text from the Tag index. Indexes 2 and 7 clear the tip, while 12, 13 and
    ' any index without a case leave whatever tip was set before.
    Select Case cmm.ConvertStrToInt(CType(sender, RadioButton).Tag.ToString)
        Case 1
            SetToolTips(sender, "Acoustic Elements - KESS,  KESC, KESFS," & "KESFC, KECS,KECC, KEUSS, KEUC", "", ToolTipIcon.None)
        Case 2
            SetToolTips(sender, "", "", ToolTipIcon.None)
        Case 3
            SetToolTips(sender, "Whiteboard Elements - KEWNTS, KEWNTC, KEWNNS, KEWNNC", "", ToolTipIcon.None)
        Case 4
            SetToolTips(sender, "Wood Elements - KEWDS, KEWDC, KEWFS, KEWFC, KEEDS, KEEDC, KEWDFS, KEWDFC and KEUWS, KEUWC", "", ToolTipIcon.None)
        Case 5
            SetToolTips(sender, "Panel Frames - KP_T, KP_S, KP_C, KP_L", "", ToolTipIcon.None)
        Case 6
            SetToolTips(sender, "Panel Add-On - KPOW, KPOF, KPOBW, KPOBF", "", ToolTipIcon.None)
        Case 7
            SetToolTips(sender, "", "", ToolTipIcon.None)
        Case 8
            SetToolTips(sender, "Architectural Glazed Elements - KEGS, KEGW, KEGCW, KEGDW, KEGDCW", "", ToolTipIcon.None)
        Case 9
            SetToolTips(sender, "Architectural Elements  - KERS, KERC, KERFS and KERFC", "", ToolTipIcon.None)
        Case 10
            SetToolTips(sender, "Laminate Elements - KEAs, KEAC,KEAFS, KEAFC, KEAPS,KEAPC," & " KEADFS, KEADFC, KEUAS, KEUAC", "", ToolTipIcon.None)
        Case 11
            SetToolTips(sender, "Glazed Elements - KETS, KETW, KETCW, KETDS, KETDW, KETDCW", "", ToolTipIcon.None)
        Case 12, 13 ' Metal Fabric System and Over Head and Floor Flush on hold
        Case 14
            SetToolTips(sender, "Accessory and International Power/Comm  Elements - KELS,KELC ,VKED", "", ToolTipIcon.None)
        Case 15
            SetToolTips(sender, "Baseboard Elements - KEBMS, KEBMC, KEBFS, KEBFC, KEBWS, KEBWC, KEBAS, KEBAC", "", ToolTipIcon.None)
        Case 16
            SetToolTips(sender, "Metal Elements - KEM, KEMF, KEMD, KEMDF and KEUD", "", ToolTipIcon.None)
    End Select
End Sub

''' <summary>
''' Restores the default cursor and clears the tip when the pointer leaves a group button.
''' </summary>
Private Sub TabG_MouseLeave(sender As Object, e As EventArgs) Handles TabG_0.MouseLeave, TabG_1.MouseLeave, TabG_2.MouseLeave, TabG_3.MouseLeave, TabG_4.MouseLeave, TabG_5.MouseLeave, TabG_6.MouseLeave, TabG_7.MouseLeave, TabG_8.MouseLeave, TabG_9.MouseLeave, TabG_10.MouseLeave, TabG_11.MouseLeave, TabG_12.MouseLeave, TabG_13.MouseLeave, TabG_14.MouseLeave, TabG_15.MouseLeave, TabG_16.MouseLeave, TabG_17.MouseLeave
    CType(sender, Control).Cursor = Cursors.Default
    SetToolTips(sender, "", "", ToolTipIcon.None)
End Sub

    ''' <summary>
    ''' Re-evaluated on every mouse move: under TQL, indexes 4, 8 and 10 get custom cursor 6 and an
    ''' unavailable tip, and all other buttons get a hand cursor.
    ''' </summary>
    Private Sub TabG_MouseMove(sender As Object, e As MouseEventArgs) Handles TabG_0.MouseMove, TabG_1.MouseMove, TabG_2.MouseMove, TabG_3.MouseMove, TabG_4.MouseMove, TabG_5.MouseMove, TabG_6.MouseMove, TabG_7.MouseMove, TabG_8.MouseMove, TabG_9.MouseMove, TabG_10.MouseMove, TabG_11.MouseMove, TabG_12.MouseMove, TabG_13.MouseMove, TabG_14.MouseMove, TabG_15.MouseMove, TabG_16.MouseMove, TabG_17.MouseMove
        Dim indexTab As Integer
        indexTab = cmm.ConvertStrToInt(CType(sender, RadioButton).Tag.ToString)
        If CatalogCode = "TQL" Then
            If indexTab = 8 Or indexTab = 4 Or indexTab = 10 Then
                CType(sender, Control).Cursor = cCursors.customCursors(6)
                SetToolTips(sender, "Unavailable for TQL Express", "", ToolTipIcon.None)
            Else
                CType(sender, Control).Cursor = Cursors.Hand
            End If
        Else
            CType(sender, Control).Cursor = Cursors.Hand
        End If
    End Sub

#End Region

#Region "pnlDesign"
    ''' <summary>
    ''' Clears tooltips when the pointer leaves any of the panel pieces, their images, the part
    ''' number labels or the design area.
    ''' </summary>
    Private Sub Panel_MouseLeave(sender As Object, e As EventArgs) Handles OutsidePanel_0.MouseLeave, OutsidePanel_1.MouseLeave, OutsidePanel_2.MouseLeave, OutsidePanel_3.MouseLeave, InsidePanel_0.MouseLeave, InsidePanel_1.MouseLeave, InsidePanel_2.MouseLeave, InsidePanel_3.MouseLeave, pnlDesign.MouseLeave, outsidePic_0.MouseLeave, outsidePic_1.MouseLeave, outsidePic_2.MouseLeave, outsidePic_3.MouseLeave, lblPanelPartnumber0.MouseLeave, lblPanelPartnumber1.MouseLeave, lblPanelPartnumber2.MouseLeave, lblPanelPartnumber3.MouseLeave
        SetToolTips(sender, "", "", ToolTipIcon.None)
    End Sub
#End Region

    ''' <summary>
    ''' Attaches the panel popup on a right press only when outside panel 0 or 1 is visible.
    ''' Assigning it in MouseDown lets it appear for the same click, and nothing here detaches it
    ''' afterwards.
    ''' </summary>
    Private Sub pnlDesign_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlDesign.MouseDown
        If Outsidepanel(0).Visible Or Outsidepanel(1).Visible Then
            If e.Button = MouseButtons.Right Then
                pnlDesign.ContextMenuStrip = Me.mnuPopupPanel
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the form cursor and clears the status text when the pointer leaves the design area,
    ''' the door swing label or either raceway.
    ''' </summary>
    Private Sub pnlDesign_MouseLeave(sender As Object, e As EventArgs) Handles pnlDesign.MouseLeave, lblDoorSwing.MouseLeave, InsidePanel_raceway.MouseLeave, OutsidePanel_raceway.MouseLeave
        Me.Cursor = Cursors.Default
        Status_Text_Icon(StatusBar, "", Nothing, 0)
    End Sub

    ''' <summary>
    ''' Sets the form's own cursor, not the control's: a No cursor while CtrL_Down is set, otherwise
    ''' the default.
    ''' </summary>
    Private Sub pnlDesign_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlDesign.MouseMove, lblDoorSwing.MouseMove, InsidePanel_raceway.MouseMove, OutsidePanel_raceway.MouseMove
        If CtrL_Down Then
            Me.Cursor = Cursors.No
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
