' Handles mouse input for placing new tiles from a palette of picture-box samples, and for
' dragging or right-clicking tiles already on the panel. Each palette handler accepts only a left
' press while RunCatalog is False. It reads the sample's Tag as a height index and passes a tile
' type plus preset style options to newTile_MouseDown. That method claims a free slot in cTile,
' writes the presets onto it and hands it to TileMouseDown. Existing tiles send their down, move
' and up events to TileMouseDown, TileMouseMove and TileMouseUp, sharing the form's
' intcurrentTile, Dragging and CtrL_Down state. A right press, or any press with Ctrl held,
' instead chooses which context-menu items are visible.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every style option defaults to None or N, so each palette handler names only the presets
    ''' that differ. Index must be 0 to 15 to pick a height. Any other value matches no Case, so the
    ''' slot gets its style properties but TileMouseDown is never called. The final False argument
    ''' is what separates a new tile from an existing one, which cTile_MouseDown passes as True.
    ''' </summary>
    Private Sub newTile_MouseDown(Index As Integer, e As MouseEventArgs, TileType As TLEPAD.TileTypes, Optional Pattern As TLEPAD.TilePatterns = TLEPAD.TilePatterns.None, Optional FS As TLEPAD.TileFrameStyles = TLEPAD.TileFrameStyles.N,
        Optional GF As TLEPAD.GlazingFinishStyles = TLEPAD.GlazingFinishStyles.None, Optional PWC As TLEPAD.PowerConfigurations = TLEPAD.PowerConfigurations.None, Optional IPWC As TLEPAD.InternationalPowerConfigurations = TLEPAD.InternationalPowerConfigurations.None,
        Optional Finish As TLEPAD.TileFinishStyles = TLEPAD.TileFinishStyles.None, Optional WhiteBrdOptions As TLEPAD.WhiteBoardOptions = TLEPAD.WhiteBoardOptions.None, Optional PowerLocation As TLEPAD.PowerLocations = TLEPAD.PowerLocations.N)
        ' Cursor index 0 is the same one cTile_MouseDown sets for a left press on an existing
        ' tile, so new and existing tiles look alike while being pressed.
        Me.Cursor = Me.cCursors.customCursors(0)
        intcurrentTile = FindAvailableTileIndex()

        ' FindAvailableTileIndex returns 100 when no slot is free. In that case the user is told
        ' and no tile property is touched.
        If intcurrentTile = 100 Then
            MsgBox("Error - Ran out of Tiles to place.", MsgBoxStyle.Information, "  ProjectPanel - Error")
            Exit Sub
        End If

        ' All eight options are written, defaults included, so a reused slot loses any values left
        ' from its previous tile. They are set before TileMouseDown so the tile already carries
        ' its presets when that method runs. Type and height are not stored here but are passed as
        ' arguments.
        cTile(intcurrentTile).Patterns = Pattern
        cTile(intcurrentTile).TileFrameStyle = FS
        cTile(intcurrentTile).GlazingFinish = GF
        cTile(intcurrentTile).PowerConfiguration = PWC
        cTile(intcurrentTile).InterationalPowerConfiguration = IPWC
        cTile(intcurrentTile).PowerLocation = PowerLocation
        cTile(intcurrentTile).FinishStyle = Finish
        cTile(intcurrentTile).WhiteBoardOption = WhiteBrdOptions

        ' The palette Tag value maps to a height. For example, a sample tagged "4" reaches Case 4
        ' and produces TH_20.
        Select Case Index
            Case 0
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_6, e, False)
            Case 1
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_9, e, False)
            Case 2
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_12, e, False)
            Case 3
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_15, e, False)
            Case 4
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_20, e, False)
            Case 5
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_21, e, False)
            Case 6
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_24, e, False)
            Case 7
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_29, e, False)
            Case 8
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_30, e, False)
            Case 9
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_35, e, False)
            Case 10
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_36, e, False)
            Case 11
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_41, e, False)
            Case 12
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_45, e, False)
            Case 13
                ' Case 13 breaks the ascending order by mapping to TH_5. The indexes are tied to
                ' the palette Tag values, so renumbering these cases would change the height each
                ' existing sample produces.
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_5, e, False)
            Case 14
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_50, e, False)
            Case 15
                TileMouseDown(intcurrentTile, TileType, TLEPAD.TileHeights.TH_60, e, False)
        End Select

    End Sub

    ''' <summary>
    ''' The current tile is taken from the sender's own Index rather than from the last value of
    ''' intcurrentTile. A left press without Ctrl reuses the tile's stored type and height with True
    ''' as the final argument. Any other button, or Ctrl held, takes the menu path.
    ''' </summary>
    Private Sub cTile_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        intcurrentTile = CType(sender, TLEPAD).Index
        If e.Button = MouseButtons.Left And CtrL_Down = False Then
            Me.Cursor = Me.cCursors.customCursors(0)
            TileMouseDown(intcurrentTile, cTile(intcurrentTile).Type, cTile(intcurrentTile).TileHeight, e, True)
        Else
            ' Dragging is cleared so that a following MouseMove or MouseUp on this tile is not
            ' treated as part of a drag.
            Dragging = False
            ' Tag is compared as text. Each of the four listed values shows exactly one of the
            ' three menu items. Any other value hides all three, so a tile type added without a
            ' Case here gets none of them.
            Select Case cTile(intcurrentTile).Tag.ToString
                Case "Fabric"
                    Me.mnuTileColor.Visible = True
                    Me.mnuGlazingFinish.Visible = False
                    Me.mnuPattern.Visible = False
                Case "Glazed"
                    Me.mnuGlazingFinish.Visible = True
                    Me.mnuPattern.Visible = False
                    Me.mnuTileColor.Visible = False
                ' Plain and glazed architectural tiles both use the pattern menu rather than the
                ' glazing or colour menu.
                Case "Architectural", "Architectural Glazed"
                    Me.mnuGlazingFinish.Visible = False
                    Me.mnuPattern.Visible = True
                    Me.mnuTileColor.Visible = False
                Case Else
                    Me.mnuTileColor.Visible = False
                    Me.mnuGlazingFinish.Visible = False
                    Me.mnuPattern.Visible = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The cursor and tooltip are both reset on leave, so the hover cursor set in cTile_MouseMove
    ''' does not stay on the form.
    ''' </summary>
    Private Sub cTile_MouseLeave(sender As Object, e As System.EventArgs)
        Me.Cursor = Cursors.Default
        SetToolTips(sender, "", "", ToolTipIcon.None)
    End Sub

    ''' <summary>
    ''' There are three states. While dragging with the left button and no Ctrl, the move goes to
    ''' TileMouseMove. Without Ctrl, the hover cursor and status hint are shown. With Ctrl held, the
    ''' cursor comes from InsertStatus(False).
    ''' </summary>
    Private Sub cTile_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim Index As Integer = CType(sender, TLEPAD).Index
        If Dragging And e.Button = MouseButtons.Left And CtrL_Down = False Then
            TileMouseMove(Index)
        ElseIf CtrL_Down = False Then
            Me.Cursor = Me.cCursors.customCursors(1)
            Status_Text_Icon(Me.StatusBar, "Right click for Options", Nothing, 0)
        Else
            Me.Cursor = InsertStatus(False)
        End If
    End Sub

    Private Sub cTile_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' This local variable hides the form field of the same name, so releasing the mouse does
        ' not change the shared current tile.
        Dim intcurrentTile As Short = CType(sender, TLEPAD).Index
        If Dragging = True And CtrL_Down = False Then
            ' TileMouseUp runs only when a drag is in progress and Ctrl is not held. Dragging is
            ' cleared afterwards, so a second MouseUp without a new press does nothing.
            TileMouseUp(intcurrentTile, True)
            Dragging = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' All palette handlers below follow this pattern. The sample's Tag, converted by
    ''' cmm.ConvertStrToInt, is the height index used in newTile_MouseDown. A sample whose Tag
    ''' converts to a number outside 0 to 15 places no tile.
    ''' </summary>
    Private Sub Ex_Acoustic_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Acoustic0.MouseDown, Ex_Acoustic1.MouseDown, Ex_Acoustic2.MouseDown, Ex_Acoustic3.MouseDown, Ex_Acoustic4.MouseDown, Ex_Acoustic6.MouseDown, Ex_Acoustic8.MouseDown, Ex_Acoustic10.MouseDown, Ex_Acoustic12.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Acoustic)
        End If
    End Sub

    ''' <summary>
    ''' Floor-flush corridor samples pass only their tile type. Every style option keeps its
    ''' default.
    ''' </summary>
    Private Sub Ex_Acoustic_FloorFlushCW_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Acoustic_FloorFlushCW20.MouseDown, Ex_Acoustic_FloorFlushCW29.MouseDown, Ex_Acoustic_FloorFlushCW35.MouseDown, Ex_Acoustic_FloorFlushCW41.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Acoustic_FloorFlush_Corridor)
        End If
    End Sub

    Private Sub Ex_Acoustic_Corridor0_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Acoustic_Corridor0.MouseDown, Ex_Acoustic_Corridor1.MouseDown, Ex_Acoustic_Corridor2.MouseDown, Ex_Acoustic_Corridor3.MouseDown, Ex_Acoustic_Corridor5.MouseDown, Ex_Acoustic_Corridor6.MouseDown, Ex_Acoustic_Corridor8.MouseDown, Ex_Acoustic_Corridor10.MouseDown, Ex_Acoustic_Corridor12.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Acoustic_Corridor)
        End If
    End Sub

    Private Sub Ex_Acoustic_FloorFlush20_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Acoustic_FloorFlush20.MouseDown, Ex_Acoustic_FloorFlush29.MouseDown, Ex_Acoustic_FloorFlush35.MouseDown, Ex_Acoustic_FloorFlush41.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Acoustic_FloorFlush)
        End If
    End Sub

    Private Sub Ex_DoubleGlazed_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_DoubleGlazed12.MouseDown, Ex_DoubleGlazed15.MouseDown, Ex_DoubleGlazed21.MouseDown, Ex_DoubleGlazed24.MouseDown, Ex_DoubleGlazed30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' Standard double glazed samples preset a Frost finish with frame style S. The
            ' symmetric variant below uses Clear with W.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Double_Glazed, GF:=TLEPAD.GlazingFinishStyles.Frost, FS:=TLEPAD.TileFrameStyles.S)
        End If
    End Sub

    Private Sub Ex_DoubleGlazedSym_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_DoubleGlazedSym12.MouseDown, Ex_DoubleGlazedSym15.MouseDown, Ex_DoubleGlazedSym21.MouseDown, Ex_DoubleGlazedSym24.MouseDown, Ex_DoubleGlazedSym30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' The type is the same as the standard double glazed samples. Only the finish and
            ' frame style presets tell the two apart.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Double_Glazed, GF:=TLEPAD.GlazingFinishStyles.Clear, FS:=TLEPAD.TileFrameStyles.W)
        End If
    End Sub

    Private Sub Ex_DoubleGlazedCorridor_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_DoubleGlazedCorridor12.MouseDown, Ex_DoubleGlazedCorridor15.MouseDown, Ex_DoubleGlazedCorridor21.MouseDown, Ex_DoubleGlazedCorridor24.MouseDown, Ex_DoubleGlazedCorridor30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Double_Glazed_Corridor, GF:=TLEPAD.GlazingFinishStyles.Clear, FS:=TLEPAD.TileFrameStyles.S)
        End If
    End Sub

    Private Sub Ex_Glazed_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Glazed12.MouseDown, Ex_Glazed15.MouseDown, Ex_Glazed21.MouseDown, Ex_Glazed24.MouseDown, Ex_Glazed30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' Single glazed samples pair Clear with S, while their symmetric variant pairs Frost
            ' with W. This is the reverse of the double glazed pairing.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Glazed, GF:=TLEPAD.GlazingFinishStyles.Clear, FS:=TLEPAD.TileFrameStyles.S)
        End If
    End Sub
    Private Sub Ex_GlazedSymmetric_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_GlazedSymmetric12.MouseDown, Ex_GlazedSymmetric15.MouseDown, Ex_GlazedSymmetric21.MouseDown, Ex_GlazedSymmetric24.MouseDown, Ex_GlazedSymmetric30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Glazed, GF:=TLEPAD.GlazingFinishStyles.Frost, FS:=TLEPAD.TileFrameStyles.W)
        End If
    End Sub

    Private Sub Ex_GlazedCorridor_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_GlazedCorridor12.MouseDown, Ex_GlazedCorridor15.MouseDown, Ex_GlazedCorridor21.MouseDown, Ex_GlazedCorridor24.MouseDown, Ex_GlazedCorridor30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Glazed_Corridor, GF:=TLEPAD.GlazingFinishStyles.Clear, FS:=TLEPAD.TileFrameStyles.S)
        End If
    End Sub

    Private Sub Ex_ArchitecturalGlazed_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_ArchGlazed15.MouseDown, Ex_ArchGlazed24.MouseDown, Ex_ArchGlazed30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' Architectural glazed samples preset a pattern instead of a glazing finish. The
            ' pattern menu chosen in cTile_MouseDown lets it be changed later.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Architectural_Glazed, Pattern:=TLEPAD.TilePatterns.Louvered, FS:=TLEPAD.TileFrameStyles.S)
        End If
    End Sub

    Private Sub Ex_ArchitecturalGlazedSymmetric_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_ArchGlazedSymmetric15.MouseDown, Ex_ArchGlazedSymmetric24.MouseDown, Ex_ArchGlazedSymmetric30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Architectural_Glazed, Pattern:=TLEPAD.TilePatterns.DotSolo, FS:=TLEPAD.TileFrameStyles.W)
        End If
    End Sub

    Private Sub Ex_ArchGlazedCorridor_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_ArchGlazedCorridor15.MouseDown, Ex_ArchGlazedCorridor24.MouseDown, Ex_ArchGlazedCorridor30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' No frame style is passed, so corridor tiles keep the default N, unlike the
            ' non-corridor architectural samples.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Architectural_Glazed_Corridor, Pattern:=TLEPAD.TilePatterns.SquareSolo)
        End If
    End Sub

    Private Sub Ex_DoubleArchGlazed_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_DoubleArchGlazed15.MouseDown, Ex_DoubleArchGlazed24.MouseDown, Ex_DoubleArchGlazed30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' This matches the single architectural glazed preset of Louvered with S, but uses the
            ' double type.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Double_Architectural_Glazed, Pattern:=TLEPAD.TilePatterns.Louvered, FS:=TLEPAD.TileFrameStyles.S)
        End If
    End Sub

    Private Sub Ex_DoubleArchGlazedSymmetric_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_DoubleArchGlazedSymmetric15.MouseDown, Ex_DoubleArchGlazedSymmetric24.MouseDown, Ex_DoubleArchGlazedSymmetric30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Double_Architectural_Glazed, Pattern:=TLEPAD.TilePatterns.SquareSolo, FS:=TLEPAD.TileFrameStyles.W)
        End If
    End Sub

    Private Sub Ex_ArchDoubleGlazedCorridor_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_ArchDoubleGlazedCorridor15.MouseDown, Ex_ArchDoubleGlazedCorridor24.MouseDown, Ex_ArchDoubleGlazedCorridor30.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' As with the single corridor variant, the frame style stays at its default N.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor, Pattern:=TLEPAD.TilePatterns.Louvered)
        End If
    End Sub

    Private Sub Ex_Baseboard_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Baseboard1.MouseDown, Ex_Baseboard2.MouseDown, Ex_Baseboard3.MouseDown, Ex_Baseboard4.MouseDown, Ex_Baseboard5.MouseDown, Ex_Baseboard6.MouseDown, Ex_Baseboard7.MouseDown, Ex_Baseboard8.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' Height still comes from the Tag, but the type and finish come from the control's
            ' name.
            Dim index As Integer = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)
            ' "Ex_Baseboard" is 12 characters, so index 12 is the digit after it. For example,
            ' Ex_Baseboard5 gives "5", which is a corridor baseboard with finish F. Renaming these
            ' controls would change or drop the tile produced.
            Dim strType As String = CType(sender, PictureBox).Name.Substring(12, 1)
            ' Digits 1–3 and 7 produce BaseBoard, and 4–6 and 8 produce BaseBoard_Corridor. Within
            ' each group the finishes run M, F, W and then A.
            Select Case strType
                Case "1"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard, Finish:=TLEPAD.TileFinishStyles.M)
                Case "2"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard, Finish:=TLEPAD.TileFinishStyles.F)
                Case "3"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard, Finish:=TLEPAD.TileFinishStyles.W)
                Case "4"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard_Corridor, Finish:=TLEPAD.TileFinishStyles.M)
                Case "5"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard_Corridor, Finish:=TLEPAD.TileFinishStyles.F)
                Case "6"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard_Corridor, Finish:=TLEPAD.TileFinishStyles.W)
                Case "7"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard, Finish:=TLEPAD.TileFinishStyles.A)
                Case "8"
                    newTile_MouseDown(index, e, TLEPAD.TileTypes.BaseBoard_Corridor, Finish:=TLEPAD.TileFinishStyles.A)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ten wood samples share this handler and preset no options beyond the Wood type.
    ''' </summary>
    Private Sub Ex_Wood6_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Wood0.MouseDown, Ex_Wood2.MouseDown, Ex_Wood3.MouseDown, Ex_Wood5.MouseDown, Ex_Wood6.MouseDown, Ex_Wood8.MouseDown, Ex_Wood9.MouseDown, Ex_Wood10.MouseDown, Ex_Wood12.MouseDown, Ex_Wood15.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Wood)
        End If
    End Sub

    Private Sub Ex_WoodCorridor_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_WoodCorridor0.MouseDown, Ex_WoodCorridor1.MouseDown, Ex_WoodCorridor2.MouseDown, Ex_WoodCorridor3.MouseDown, Ex_WoodCorridor5.MouseDown, Ex_WoodCorridor6.MouseDown, Ex_WoodCorridor8.MouseDown, Ex_WoodCorridor10.MouseDown, Ex_WoodCorridor12.MouseDown, Ex_WoodCorridor15.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Wood_Corridor)
        End If
    End Sub

    Private Sub Ex_Acoustic_Power_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Acoustic_Power9.MouseDown, Ex_Acoustic_Power12.MouseDown, Ex_Acoustic_Power15.MouseDown, Ex_Acoustic_Power21.MouseDown, Ex_Acoustic_Power24.MouseDown, Ex_Acoustic_Power30.MouseDown, Ex_Acoustic_Power36.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' Power tiles preset location T and the Power_Comm configuration. Other power-related
            ' options, such as the international configuration, stay at their defaults.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Acoustic_PowerComm, PowerLocation:=TLEPAD.PowerLocations.T, PWC:=TLEPAD.PowerConfigurations.Power_Comm)
        End If
    End Sub

    Private Sub Ex_Wood_Power_CW1_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Wood_Power_CW1.MouseDown, Ex_Wood_Power_CW2.MouseDown, Ex_Wood_Power_CW3.MouseDown, Ex_Wood_Power_CW5.MouseDown, Ex_Wood_Power_CW6.MouseDown, Ex_Wood_Power_CW8.MouseDown, Ex_Wood_Power_CW10.MouseDown
    End Sub

    Private Sub Ex_Wood_FloorFlush_C7_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Wood_FloorFlush_C7.MouseDown, Ex_Wood_FloorFlush_C14.MouseDown, Ex_Wood_FloorFlush_C11.MouseDown, Ex_Wood_FloorFlush_C4.MouseDown, Ex_Wood_FloorFlush_C9.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' Only the type is preset, so all style options take their defaults.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Wood_FloorFlush_CW)
        End If
    End Sub

    Private Sub Ex_Acoustic_PowerCW5_MouseDown(sender As Object, e As MouseEventArgs) Handles Ex_Acoustic_PowerCW1.MouseDown, Ex_Acoustic_PowerCW2.MouseDown, Ex_Acoustic_PowerCW3.MouseDown, Ex_Acoustic_PowerCW5.MouseDown, Ex_Acoustic_PowerCW6.MouseDown, Ex_Acoustic_PowerCW8.MouseDown, Ex_Acoustic_PowerCW10.MouseDown
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            ' The presets match the Acoustic_Power samples, but the tile type is the CW variant.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Acoustic_PowerComm_CW, PWC:=TLEPAD.PowerConfigurations.Power_Comm, PowerLocation:=TLEPAD.PowerLocations.T)
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if it is attached to a control with
    ''' AddHandler.
    ''' </summary>
    Private Sub Ex_Fabric_Power_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left And RunCatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Fabric_PowerComm, PWC:=TLEPAD.PowerConfigurations.Power_Comm, PowerLocation:=TLEPAD.PowerLocations.T)
        End If
    End Sub

End Class
