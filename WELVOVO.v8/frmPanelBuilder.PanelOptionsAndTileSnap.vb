' Shows the panel options dialog and reapplies the results to the builder, draws each placed
' tile's picture, writes the panel and top trim part number labels, and snaps a dropped tile to
' the fixed position for its level on the inside or outside face. The code shares state through
' the form-level cPanel array, where index 0 holds the top trim and frame style for the whole
' panel, and the cTile array, which is walked as indexes 0 to 14. The view flags boolViewImgOnTile
' and boolViewPartNumber and the Cancel flag are also shared. ShowPanelOption runs the dialog,
' recomputes part numbers, refreshes the labels and then calls SetOptions, which reads Cancel
' before ShowPanelOption resets it. SnapTileIntoPlace records the placement and part number before
' it calls AssignTilePartnumber and AssignTileImage, so both see the new values.
Imports JalmeVo.v8.cJalmeVo
Imports SelreBex.v8.cComm
Imports PBPrint.v8.cLogging
Imports DragButtonLib.v8.PBDragButton
Imports WELVOVO.v8.TLEPAD
Imports WELVOVO.v8.TLEPAD.TileTypes
Imports WELVOVO.v8.TLEPAD.TileHeights
Imports WELVOVO.v8.cTLEPanel


Partial Public Class frmPanelBuilder
    Inherits Form

    'SUB'S/FUNCTIONS COMPILED HERE:#####################################################
    '
    'Sub:  ShowPanelOption
    'Sub:  SetOptions
    'Sub:  Panel Options Click
    'Sub:  Panel Options Mouse Leave
    'Sub:  Panel Options Mouse Move
    'Sub:  AssignTileImage
    'Sub:  AssignAllTileImage
    'Sub:  AssignPanelPartnumber
    'Sub:  AssignToptrimPartnumber
    'Sub:  AssignAllPartNumber
    'Sub:  SnapTileIntoPlace
    'Sub:  CanNotPlace
    '

    Private Sub ShowPanelOption(Optional ByVal newOption As Boolean = True, Optional ByVal toptrimOnly As Boolean = False, Optional ByVal frameOnly As Boolean = False)
        'New Option occurs when panel is added to the screen to set pre-defined frame styles and toptrim.
        Dim TempOrigTT As PanelTopTrim = cPanel(0).TopTrim
        ' The top trim and frame style are captured before anything changes. SetOptions receives
        ' these originals, and PrePanelFrameStyle is set from the frame value below.
        Dim TempOrigFrame As PanelFrameStyles = cPanel(0).panelFrameStyle
        ' A click (newOption False) does nothing while the first outside panel is hidden. A newly
        ' added panel with top trim N is switched to P, while TempOrigTT still holds the N
        ' captured above.
        If newOption = False Then
            If Outsidepanel(0).Visible = False Then Exit Sub
        Else
            'To create new toptrim to panels when panel is added.
            If cPanel(0).TopTrim = PanelTopTrim.N Then
                cPanel(0).TopTrim = PanelTopTrim.P
            End If

        End If

        ' PrePanelFrameStyle is set before the dialog opens, so it holds the frame style from
        ' before any change made there.
        PrePanelFrameStyle = TempOrigFrame
        ' TopMost is cleared so the modal dialog can appear above this form. It is restored from
        ' boolAlwaysOnTop once the dialog closes.
        Me.TopMost = False

        Dim frm As New frmOptionsPanel

        ' Three layouts are possible, and toptrimOnly wins when both flags are True. Each branch
        ' shows only the needed groups, moves the top trims group and sizes the dialog to fit.
        If toptrimOnly = True Then
            frm.grpStyle.Anchor = AnchorStyles.Top Or AnchorStyles.Left

            frm.grpStyle.Visible = False
            frm.grpSystem.Visible = False
            frm.grpTopTrims.Visible = True

            ' With the style and system groups hidden, the top trims group moves to the top and
            ' the dialog shrinks to its height.
            frm.grpTopTrims.Top = 9
            frm.grpTopTrims.BringToFront()
            frm.Height = 136

            frm.Text = "Panel Top Trim Options"

        ElseIf frameOnly = True Then
            frm.grpStyle.Visible = True

            frm.grpSystem.Visible = False
            frm.grpTopTrims.Visible = False
            frm.grpTopTrims.Top = 65

            frm.Height = 215

            frm.Text = "Panel Frame Style Options"

        Else
            frm.grpStyle.Visible = True
            frm.grpTopTrims.Visible = True
            frm.grpTopTrims.Top = 65

            frm.grpSystem.Visible = True

            frm.Height = 330

            frm.Text = "Panel Options"
        End If
        ' ShowDialog blocks until the user closes the dialog, so every line below sees whatever
        ' the dialog left in cPanel.
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        If boolAlwaysOnTop = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' The top trim part number is recomputed from the top trim and special width as they stand
        ' after the dialog. When the top trim is N, its special settings are cleared.
        cPanel(0).TopTrimPartNumber = FindPartNumber_TopTrim(cPanel(0).TopTrim, cPanel(0).SpecialTopTrim.sWidth)
        If cPanel(0).TopTrim = PanelTopTrim.N Then
            ClearTopTrimSpecials()
        End If
        ' The TFR value and frame style check run after the dialog and before the panel part
        ' numbers are rebuilt.
        cPanel(0).TFR = LN_Value_TFR(0)
        CheckChangePanelFrameStyles()
        'Change panel options to add option message
        If Outsidepanel(0).Visible = True Then
            'check whether interior panels have to be changed (partnumber)
            cPanel(0).PartNumber = FindPartNumber_Panel(cPanel(0).Type, ConvertPanelHeight_PH_STR(cPanel(0).pHeight, cPanel(0).Type), cPanel(1).Special.sWidth)
            AssignPanelPartnumber(0)
        End If
        ' Each visible outside panel at index 1 to 3 gets its part number rebuilt from its type
        ' and converted height, then its label redrawn. Each AssignPanelPartnumber call also
        ' redraws the top trim label.
        If Outsidepanel(1).Visible = True Then
            cPanel(1).PartNumber = FindPartNumber_Panel(cPanel(1).Type, ConvertPanelHeight_PH_STR(cPanel(1).pHeight, cPanel(1).Type), cPanel(1).Special.sWidth)
            AssignPanelPartnumber(1)
        End If
        If Outsidepanel(2).Visible = True Then
            cPanel(2).PartNumber = FindPartNumber_Panel(cPanel(2).Type, ConvertPanelHeight_PH_STR(cPanel(2).pHeight, cPanel(2).Type), cPanel(1).Special.sWidth)
            AssignPanelPartnumber(2)
        End If
        If Outsidepanel(3).Visible = True Then
            cPanel(3).PartNumber = FindPartNumber_Panel(cPanel(3).Type, ConvertPanelHeight_PH_STR(cPanel(3).pHeight, cPanel(3).Type), cPanel(1).Special.sWidth)
            AssignPanelPartnumber(3)
        End If
        ' After the labels are set, SetOptions runs for the part shown in the dialog. The full
        ' dialog runs the top trim pass (False) first and the frame pass (True) second.
        SetPanelOptionLabel()

        If toptrimOnly = True Then
            SetOptions(False, TempOrigTT, TempOrigFrame, origType)
        ElseIf frameOnly = True Then
            SetOptions(True, TempOrigTT, TempOrigFrame, origType)
        Else
            SetOptions(False, TempOrigTT, TempOrigFrame, origType)
            SetOptions(True, TempOrigTT, TempOrigFrame, origType)
        End If

        ' Cancel is reset only after SetOptions has read it, so its value applies to this dialog
        ' session alone.
        Cancel = False
    End Sub

    ''' <summary>
    ''' With frame False, a top trim of N clears the frame options (True, False) and the top trim
    ''' picture; any other top trim calls IncompleteOptions(False, 0) only when Cancel is set. With
    ''' frame True, IncompleteOptions(True, 0) runs only when Cancel is set. Any exception is shown
    ''' in a message box and not passed to the caller.
    ''' </summary>
    Private Sub SetOptions(ByVal frame As Boolean, ByVal origToptrim As PanelTopTrim, ByVal origFramestyle As PanelFrameStyles, ByVal origType As PanelTypes)
        Try

            If frame = False Then

                If cPanel(0).TopTrim = PanelTopTrim.N Then
                    ClearFrameOptions(True, False)
                    picTopTrimOption.Image = Nothing
                Else
                    If Cancel = True Then
                        IncompleteOptions(False, 0)

                    End If
                End If


            Else
                'Frame = True
                If Cancel = True Then
                    IncompleteOptions(True, 0)

                End If
            End If


        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, Title:="Error")
        End Try

    End Sub
    ''' <summary>
    ''' Every panel options picture box opens the full dialog in click mode. Both layout flags keep
    ''' their False defaults, and nothing happens while the first outside panel is hidden.
    ''' </summary>
    Private Sub PanelOptions_Click(sender As Object, e As EventArgs) Handles PanelOptions2.Click, PanelOptions1.Click, Paneloptions3.Click, Paneloptions0.Click, Paneloptions4.Click
        ShowPanelOption(False)
    End Sub

    ''' <summary>
    ''' The sender's Tag holds the index into the PanelOptions array, parsed with
    ''' cmm.ConvertStrToInt. On leave, the small corner image is restored at 16 high and left 284,
    ''' and the status text is cleared.
    ''' </summary>
    Private Sub PanelOptions_MouseLeave(sender As Object, e As EventArgs) Handles PanelOptions2.MouseLeave, PanelOptions1.MouseLeave, Paneloptions3.MouseLeave, Paneloptions0.MouseLeave, Paneloptions4.MouseLeave
        Dim I As Integer = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)
        CType(sender, PictureBox).Cursor = Cursors.Default
        With PanelOptions(I)
            .Image = My.Resources.Page_Corner1
            .Height = 16
            .Left = 284
        End With
        mPanelBuilder.Status_Text_Icon(StatusBar, "", Nothing, 0)
    End Sub

    ''' <summary>
    ''' While the mouse moves over a box, it shows the larger corner image at 31 high, with its left
    ''' edge moved from 284 to 200. Together with MouseLeave this makes the corner grow on hover and
    ''' shrink back on exit.
    ''' </summary>
    Private Sub PanelOptions_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelOptions2.MouseMove, PanelOptions1.MouseMove, Paneloptions3.MouseMove, Paneloptions0.MouseMove, Paneloptions4.MouseMove
        Dim I As Integer = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)
        With PanelOptions(I)
            .Image = My.Resources.Page_Corner2
            .Height = 31
            .Left = 200
        End With

        mPanelBuilder.Status_Text_Icon(StatusBar, "Click to select panel options", Nothing, 0)


        CType(sender, PictureBox).Cursor = Cursors.Hand

    End Sub


    ''' <summary>
    ''' Only placed tiles are touched, so an unplaced tile keeps whatever picture it had. With image
    ''' view on, the picture is chosen from the tile type, and for some types also from finish,
    ''' glazing finish, pattern or height. Corridor and CW variants mostly get alternate images such
    ''' as Wood_2, MetalCW or Laminate_2. Acoustic types take the Fabric image and Fabric types take
    ''' Tackable, as coded.
    ''' </summary>
    Private Sub AssignTileImage(ByVal Index As Integer)
        Dim objin As TLEPAD

        objin = cTile(Index)
        If cTile(Index).Placed = True Then
            If boolViewImgOnTile Then
                Select Case objin.Type
                    Case TileTypes.Acoustic, TileTypes.Acoustic_Corridor, TileTypes.Acoustic_FloorFlush, TileTypes.Acoustic_FloorFlush_Corridor
                        cTile(Index).Picture = My.Resources.Fabric
                    Case TileTypes.Fabric, TileTypes.Fabric_Corridor, TileTypes.Fabric_FloorFlush, TileTypes.Fabric_FloorFlush_Corridor
                        cTile(Index).Picture = My.Resources.Tackable
                    Case TileTypes.Wood, TileTypes.Wood_FloorFlush
                        cTile(Index).Picture = My.Resources.wood
                    Case TileTypes.Wood_Corridor, TileTypes.Wood_FloorFlush_CW
                        cTile(Index).Picture = My.Resources.Wood_2
                    ' For baseboards the picture comes from the finish style. Finish M and any
                    ' unlisted finish match empty cases, so the tile keeps its current picture.
                    Case BaseBoard
                        Select Case cTile(Index).FinishStyle
                            Case TLEPAD.TileFinishStyles.F
                                cTile(Index).Picture = My.Resources.Fabric
                            Case TLEPAD.TileFinishStyles.M
                            Case TLEPAD.TileFinishStyles.W
                                cTile(Index).Picture = My.Resources.wood
                            Case TLEPAD.TileFinishStyles.A
                                cTile(Index).Picture = My.Resources.Laminate
                            Case Else
                        End Select
                    Case BaseBoard_Corridor
                        Select Case cTile(Index).FinishStyle
                            Case TLEPAD.TileFinishStyles.F
                                cTile(Index).Picture = My.Resources.Fabric
                            Case TLEPAD.TileFinishStyles.M
                            Case TLEPAD.TileFinishStyles.W
                                cTile(Index).Picture = My.Resources.Wood_2
                            Case TLEPAD.TileFinishStyles.A
                                cTile(Index).Picture = My.Resources.Laminate_2
                            Case Else
                        End Select
                    Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.International_PowerComm, TileTypes.Acoustic_PowerComm_CW, TileTypes.Monolithic_Acoustic_Power, TileTypes.Monolithic_Acoustic_Power_CW
                        cTile(Index).Picture = My.Resources.Fabric
                    Case TileTypes.Metal, TileTypes.Metal_FloorFlush, TileTypes.Metal_PowerComm, TileTypes.Metal_PowerComm_FloorFlush, TileTypes.Monolithic_Metal_Power
                        cTile(Index).Picture = My.Resources.Metal
                    Case TileTypes.Metal_Corridor, TileTypes.Metal_FloorFlush_Corridor, TileTypes.Metal_PowerComm_CW, TileTypes.Metal_PowerComm_FloorFlush_CW, TileTypes.Monolithic_Metal_Power_CW
                        cTile(Index).Picture = My.Resources.MetalCW
                    Case TileTypes.Wood_PowerComm, TileTypes.Wood_PowerComm_FloorFlush, TileTypes.Monolithic_Wood_Power
                        cTile(Index).Picture = My.Resources.wood
                    Case TileTypes.Wood_PowerComm_FloorFlush_CW, TileTypes.Monolithic_Wood_Power_CW
                        cTile(Index).Picture = My.Resources.Wood_2
                    Case TileTypes.Accessory
                        cTile(Index).Picture = My.Resources.accessory
                    Case TileTypes.Accessory_CW
                        cTile(Index).Picture = My.Resources.accessory
                    Case TileTypes.Whiteboard
                        cTile(Index).Picture = My.Resources.WhiteBoard
                    Case TileTypes.Whiteboard_CW
                        cTile(Index).Picture = My.Resources.Whiteboard2
                    Case TileTypes.Glazed, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed, TileTypes.Double_Glazed_Corridor, TileTypes.Glazed_Back, TileTypes.Glazed_Corridor_Back, TileTypes.Double_Glazed_Back, TileTypes.Double_Glaze_Corridor_Back
                        ' For glazed types both the glazing finish and the height decide the
                        ' image. For example, a Frost tile at TH_24 gets Glazed_Frost_24. Any
                        ' other finish, or a height other than TH_15, TH_24 or TH_30, leaves the
                        ' picture unchanged.
                        Select Case cTile(Index).GlazingFinish
                            Case GlazingFinishStyles.Clear
                                Select Case cTile(Index).TileHeight
                                    Case TH_15
                                        cTile(Index).Picture = My.Resources.Glazed_15
                                    Case TH_24
                                        cTile(Index).Picture = My.Resources.Glazed_24
                                    Case TH_30
                                        cTile(Index).Picture = My.Resources.Glazed_30
                                    Case Else
                                End Select
                            Case GlazingFinishStyles.Frost
                                Select Case cTile(Index).TileHeight
                                    Case TH_15
                                        cTile(Index).Picture = My.Resources.Glazed_Frost_15
                                    Case TH_24
                                        cTile(Index).Picture = My.Resources.Glazed_Frost_24
                                    Case TH_30
                                        cTile(Index).Picture = My.Resources.Glazed_Frost_30
                                    Case Else
                                End Select
                            Case Else
                        End Select
                    ' For architectural glazed types the pattern and then the height choose the
                    ' image. Only Louvered, SquareSolo and DotSolo at the three listed heights
                    ' assign one.
                    Case TileTypes.Architectural_Glazed, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed, TileTypes.Double_Architectural_Glazed_Corridor, TileTypes.Architectural_Glazed_Back, TileTypes.Architectural_Glazed_Corridor_Back, TileTypes.Double_Architectural_Glazed_Back, TileTypes.Double_Architectural_Glazed_Corridor_Back
                        Select Case cTile(Index).Patterns
                            Case TilePatterns.Louvered
                                Select Case cTile(Index).TileHeight
                                    Case TH_15
                                        cTile(Index).Picture = My.Resources.Glazed_Louvered15
                                    Case TH_24
                                        cTile(Index).Picture = My.Resources.Glazed_Louvered24
                                    Case TH_30
                                        cTile(Index).Picture = My.Resources.Glazed_Louvered30
                                    Case Else
                                End Select
                            Case TilePatterns.SquareSolo
                                Select Case cTile(Index).TileHeight
                                    Case TH_15
                                        cTile(Index).Picture = My.Resources.Glazed_Square15
                                    Case TH_24
                                        cTile(Index).Picture = My.Resources.Glazed_Square24
                                    Case TH_30
                                        cTile(Index).Picture = My.Resources.Glazed_Square30
                                    Case Else
                                End Select
                            Case TilePatterns.DotSolo
                                Select Case cTile(Index).TileHeight
                                    Case TH_15
                                        cTile(Index).Picture = My.Resources.Glazed_Dot15
                                    Case TH_24
                                        cTile(Index).Picture = My.Resources.Glazed_Dot24
                                    Case TH_30
                                        cTile(Index).Picture = My.Resources.Glazed_Dot30
                                    Case Else
                                End Select
                            Case Else
                        End Select
                    ' For plain architectural types only the pattern matters. Any pattern not
                    ' listed leaves the picture as it was.
                    Case TileTypes.Architectural, TileTypes.Architectural_Corridor, TileTypes.Architectural_FloorFlush, TileTypes.Architectural_FloorFlush_Corridor
                        Select Case cTile(Index).Patterns
                            Case TilePatterns.LargeDot
                                cTile(Index).Picture = My.Resources.Architectural_Circle45
                            Case TilePatterns.DotSolo
                                cTile(Index).Picture = My.Resources.Architectural_Dot_Solo
                            Case TilePatterns.LouverSolo
                                cTile(Index).Picture = My.Resources.Architectural_Louvered
                            Case TilePatterns.SquareSolo
                                cTile(Index).Picture = My.Resources.Architectural_Square_Solo

                            Case Else
                        End Select

                    Case TileTypes.Laminate, TileTypes.Laminate_FloorFlush
                        cTile(Index).Picture = My.Resources.Laminate
                    Case TileTypes.Laminate_CW, TileTypes.Laminate_FloorFlush_CW
                        cTile(Index).Picture = My.Resources.Laminate_2
                    Case TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_FloorFlush, TileTypes.Monolithic_Laminate_Power
                        cTile(Index).Picture = My.Resources.Laminate
                    Case TileTypes.Laminate_PowerComm_CW, TileTypes.Laminate_PowerComm_FloorFlush_CW, TileTypes.Monolithic_Laminate_Power_CW
                        cTile(Index).Picture = My.Resources.Laminate_2
                    ' Any type not listed above gets no picture.
                    Case Else
                        cTile(Index).Picture = Nothing
                End Select
            Else
                ' With image view off, a placed tile's picture is removed.
                cTile(Index).Picture = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' The fixed range 0 to 14 means cTile must hold at least 15 entries.
    ''' </summary>
    Private Sub AssignAllTileImage()
        For I = 0 To 14

            AssignTileImage(I)

        Next I
    End Sub

    ''' <summary>
    ''' The color is reset to black first, so a panel that was special before does not stay red.
    ''' With part number view on, panels 1 to 3 marked special show their special part number in
    ''' upper case and red, and panel 0 always shows its stored part number. With the view off, the
    ''' label shows the panel type name. The top trim label is refreshed on every call.
    ''' </summary>
    Private Sub AssignPanelPartnumber(ByVal I As Integer)

        lblPanelPartnumber(I).ForeColor = Color.Black


        '-->If viewing part number
        If boolViewPartNumber Then
            If I > 0 Then

                If cPanel(I).Special.special Then
                    lblPanelPartnumber(I).ForeColor = Color.Red
                    lblPanelPartnumber(I).Text = UCase(cPanel(I).Special.sPartnumber)
                Else
                    lblPanelPartnumber(I).Text = cPanel(I).PartNumber
                End If
            Else
                lblPanelPartnumber(I).Text = cPanel(I).PartNumber
            End If


        Else
            lblPanelPartnumber(I).Text = cPanel(I).Type.ToString
        End If

        AssignToptrimPartnumber()


    End Sub

    ''' <summary>
    ''' A special top trim shows its own part number in red; otherwise the stored top trim part
    ''' number appears in black.
    ''' </summary>
    Private Sub AssignToptrimPartnumber()

        If cPanel(0).SpecialTopTrim.special Then
            lblTopTrim.Text = cPanel(0).SpecialTopTrim.sPartnumber
            lblTopTrim.ForeColor = Color.Red
        Else
            lblTopTrim.Text = cPanel(0).TopTrimPartNumber
            lblTopTrim.ForeColor = Color.Black
        End If

    End Sub


    ''' <summary>
    ''' Tiles 0 to 14 are labelled first, then panels 0 to 3. The top trim label is therefore
    ''' refreshed four times, once per panel call.
    ''' </summary>
    Private Sub AssignAllPartNumber()
        For I = 0 To 14
            AssignTilePartnumber(I)
        Next I
        For I = 0 To 3
            AssignPanelPartnumber(I)
        Next I

    End Sub


    ''' <summary>
    ''' Levels 1 to 6 snap to the matching Tile_Level top, and level 0 snaps to BaseBoardLevel only
    ''' for the two baseboard types. A non-baseboard at level 0 exits before any placement state is
    ''' recorded. A level outside 0 to 6, or a location that is neither inside nor outside, leaves
    ''' the position as it is, but the tile is still marked placed below.
    ''' </summary>
    Public Sub SnapTileIntoPlace(ByVal Index As Integer, ByVal TileLocation As TLEPAD.PanelLocations)
        With cTile(Index)
            If TileLocation = TLEPAD.PanelLocations.PanelInside Then
                Select Case .Level
                    Case 0
                        If .Type = BaseBoard Or .Type = BaseBoard_Corridor Then
                            .Left = insidePanelLeft
                            .Top = BaseBoardLevel
                        Else
                            Exit Sub
                        End If
                    Case 1
                        .Left = insidePanelLeft
                        .Top = Tile_Level1
                    Case 2
                        .Left = insidePanelLeft
                        .Top = Tile_Level2
                    Case 3
                        .Left = insidePanelLeft
                        .Top = Tile_Level3
                    Case 4
                        .Left = insidePanelLeft
                        .Top = Tile_Level4
                    Case 5
                        .Left = insidePanelLeft
                        .Top = Tile_Level5
                    Case 6
                        .Left = insidePanelLeft
                        .Top = Tile_Level6
                    Case Else
                End Select
            ElseIf TileLocation = TLEPAD.PanelLocations.PanelOutside Then

                Select Case .Level
                    Case 0
                        If .Type = BaseBoard Or .Type = BaseBoard_Corridor Then
                            .Left = outsidePanelLeft
                            .Top = BaseBoardLevel
                        Else
                            Exit Sub
                        End If
                    Case 1
                        .Left = outsidePanelLeft
                        .Top = Tile_Level1
                    Case 2
                        .Left = outsidePanelLeft
                        .Top = Tile_Level2
                    Case 3
                        .Left = outsidePanelLeft
                        .Top = Tile_Level3
                    Case 4
                        .Left = outsidePanelLeft
                        .Top = Tile_Level4
                    Case 5
                        .Left = outsidePanelLeft
                        .Top = Tile_Level5
                    Case 6
                        .Left = outsidePanelLeft
                        .Top = Tile_Level6
                    Case Else
                End Select
            End If
            ' The Placed fields copy the position, level, type and location just set. This
            ' placement record is separate from the live Left and Top values.
            .Placeable = PlacementConstants.Yes_Placement
            .Placed = True
            .Place_Type = .Type
            .PlacedLeft = .Left
            .PlacedTop = .Top
            .PlacedLevel = .Level
            .PlacedLocation = .PanelLocation
            ' The part number is looked up with the tile index, the height converted to its string
            ' form and the special width. AssignTilePartnumber below displays this value, so it
            ' must run after this line.
            .PartNumber = FindPartNumber_Tile(Index, ConvertTileHeight_TH_STR(.TileHeight), .Specials.sWidth)

            ' The vertical position depends on the frame style: an X frame uses the level itself,
            ' and any other style uses level minus one. For example, a level 3 tile gets 3 under
            ' an X frame and 2 otherwise.
            If cPanel(0).panelFrameStyle = PanelFrameStyles.X Then
                .VeritcalPosition = .Level 'To set vertical position for vertical X frames
            Else
                .VeritcalPosition = .Level - 1 'To set vertical position for F frames
            End If
            .ACADColor = ccolor.FindACAD_Color(.ButtonColor)

            .StackOnLevel = CheckTileStackOnLevel(Index)
            ' The tile is brought to the front and shown before its label and picture are
            ' refreshed. The status bar fields 1 and 2 are then cleared.
            .BringToFront()
            .Visible = True
            AssignTilePartnumber(Index)
            AssignTileImage(Index)
        End With
        With StatusBar
            .Items(1).Text = ""
            .Items(2).Text = ""
        End With

    End Sub
    ''' <summary>
    ''' A rejected tile is marked not placeable and reset to Panel2sides at level 0. A later
    ''' SnapTileIntoPlace for a non-baseboard tile in this state returns without placing it. The red
    ''' status icon is set only when IconRed is False, so repeated calls during a drag do not reset
    ''' the icon, and IconGreen is cleared so the green icon can be set again later.
    ''' </summary>
    Private Sub CanNotPlace(ByVal Index As Integer)
        cTile(Index).Placeable = PlacementConstants.No_Placement
        cTile(Index).PanelLocation = TLEPAD.PanelLocations.Panel2sides
        cTile(Index).Level = 0
        With StatusBar
            .Items(2).Text = ""
            .Items(1).Text = ""
            If IconRed = False Then
                Status_Text_Icon(StatusBar, "", My.Resources.Button_Red, 0)
                IconRed = True
                IconGreen = False
            End If
        End With
    End Sub


End Class
