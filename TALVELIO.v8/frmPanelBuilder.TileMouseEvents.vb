' Handles mouse interaction for fascia tiles on the panel builder form: palette buttons start a
' new tile in a free slot of the cTile array, and tiles already on the form can be dragged,
' dropped inside the panel or discarded. Every press goes through TileMouseDown, which sets the
' shared Dragging flag and the press point. cTile_MouseMove forwards drag moves, and the release
' runs TileMouseUp, which either deletes the tile or snaps it, opens option forms, resolves part
' number and image, and adds a glazed back tile for windows. Form-level state shared across these
' calls includes Dragging, IntcurrentTile, GlazedBackIndex and runcatalog, and 100 serves as the
' "no tile" index throughout.
Option Explicit On
Imports DragButtonLib.v8.PBDragButton
Imports System.Windows.Forms.ToolTip
Imports SelreBex.v8.cComm
Imports TALVELIO.v8.TDIPAD
Imports TALVELIO.v8.TDIPAD.TileTypes
Imports TALVELIO.v8.TDIPAD.StrecthSides

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finishes a drag. TileEvent is True when the drag began on a tile already on the form and
    ''' False when it began on a palette button; this decides whether deletion asks first and
    ''' whether option forms and part numbers are set up. With no drag in progress only the final
    ''' GlazedBackIndex reset runs.
    ''' </summary>
    Private Sub TileMouseUp(ByVal Index As Integer, ByVal TileEvent As Boolean)
        If Dragging Then
            Dragging = False
            ' Dropped where the tile cannot go: a fresh palette tile is discarded silently, while
            ' an existing tile asks for confirmation.
            If cTile(Index).Placeable = PlacementConstants.Unplaceable Then
                If TileEvent Then
                    If MsgBox("Are you sure you want to delete this Fascia?",
                              MsgBoxStyle.QUESTION + MsgBoxStyle.YesNo, "  Confirm Delete") = MsgBoxResult.No Then
                        ' Declining the delete restores the level and location the tile had when
                        ' last placed and snaps it back there.
                        cTile(Index).Level = cTile(Index).PlacedLevel
                        cTile(Index).PanelLocation = cTile(Index).PlacedLocation
                        SnapTileIntoPlace(Index, cTile(Index).PanelLocation)
                        ' GlazedBackIndex is filled at mouse-down for window tiles; the old back
                        ' tile is cleared and a new one is built from the restored window, so the
                        ' back follows the window's restored level.
                        If Not GlazedBackIndex = 100 Then
                            ClearTile(GlazedBackIndex)
                            PlaceGlazeOpenBack(Index)
                        End If

                    Else
                        ' Confirmed delete frees the slot, then CheckForStrays runs on the
                        ' remaining tiles.
                        ClearTile(Index)
                        CheckForStrays()
                    End If
                Else
                    ClearTile(Index)
                    CheckForStrays()
                End If
                ' Capture state is dropped whether or not the tile survived; 100 marks no captured
                ' tile.
                Captured = False
                Captured_Index = 100
            ElseIf cTile(Index).Placeable = PlacementConstants.PanelInside Then
                SnapTileIntoPlace(Index, cTile(Index).PanelLocation)
                'now set stack on level for vert issues
                If cTile(Index).Top >= Insidepanel(0).Top + panelTop Then
                    cTile(Index).StackOnLevel = 0
                ElseIf cTile(Index).Top >= Insidepanel(1).Top + panelTop Then
                    cTile(Index).StackOnLevel = 1
                Else
                    'do nothing leave as N
                End If
                If (cTile(Index).Type = Special) Then   'this is a special fascia- always opens inidividually when placed
                    ' The name is cut from the part number unless this is a fresh palette tile
                    ' while UseSpecialName is False, in which case SpecialTileName keeps its
                    ' current value. The last four characters are dropped, so "ABCD1234" gives
                    ' "ABCD".
                    If Not (TileEvent = False And UseSpecialName = False) Then
                        SpecialTileName = cTile(Index).PartNumber.Substring(0, cTile(Index).PartNumber.Length - 4)
                    End If
                    ' An empty name removes the special tile and leaves at once, skipping the
                    ' option, part number and capture steps as well as the status and
                    ' GlazedBackIndex resets at the end.
                    If SpecialTileName = "" Then
                        ClearTile(Index)
                        Exit Sub
                    End If
                ElseIf (cTile(Index).Type = MetalPower_UNELCM) Or
                        (cTile(Index).Type = MetalPowerInt_UNELIM) Or
                        (cTile(Index).Type = MetalPower_UAELCM) Or
                        (cTile(Index).Type = MetalPowerInt_UAELIM) Or
                        (cTile(Index).Type = SolidPower_UNECL) Or
                        (cTile(Index).Type = SolidPowerInt_UNEIL) Or
                            (cTile(Index).Type = SolidPower_UAECL) Or
                        (cTile(Index).Type = SolidPowerInt_UAEIL) Or
                            (cTile(Index).Type = TackablePower_UNELCF) Or
                        (cTile(Index).Type = TackablePowerInt_UNELIF) Or
                            (cTile(Index).Type = TackablePower_UAELCF) Or
                        (cTile(Index).Type = TackablePowerInt_UAELIF) Or
                            (cTile(Index).Type = FabricBaseFeed_UNELFB) Or
                        (cTile(Index).Type = FabricBaseFeed_UAELFB) Or
                            (cTile(Index).Type = MetalBaseFeed_UNELMB) Or
                        (cTile(Index).Type = MetalBaseFeed_UAELMB) Then
                    ' Option forms open only for fresh palette tiles; moving an existing tile
                    ' keeps its options. Power and base-feed types get the power form, the
                    ' whiteboard its own form, and any other tile the stretch form only when it
                    ' has a stretch side.
                    If TileEvent = False Then ShowPowerOptionForm()
                ElseIf cTile(Index).Type = WhiteboardL_UNEMB Then
                    If TileEvent = False Then ShowWhiteboardOptionForm()
                Else
                    If Not cTile(Index).StretchSide = N Then
                        If TileEvent = False Then ShowStretchOptionForm()
                    End If
                End If 'special
                'this applies to all paint on conference fascias
                If TileEvent = False Then
                    'checks if option is complete when placed
                    cTile(Index).PartNumber = FindPartNumber_Tile(Index, ConvertTileHeight_TH_STR(cTile(Index).TileHeight), "xx")
                    If boolCatalogView Then
                        RunCatalogReader_Tile(Index)
                        If cTile(Index).TileON_Counter <= 0 Then cTile(Index).Complete = False
                    Else
                        IncompleteOptions_Tile(Index)
                    End If
                    AssignTilePartnumber(Index)
                    AssignTileImage(Index)
                End If
                ' A window gets a glazed back only when GlazedBackIndex holds no tile, so a moved
                ' window whose back was recorded at mouse-down does not get a second one.
                If (cTile(Index).Type = WindowDoubleD_UNEWDR) Or (cTile(Index).Type = WindowDoubleL_UNELWD) Or (cTile(Index).Type = WindowSingleD_UNEWSR) Or
                      (cTile(Index).Type = WindowSingleL_UNELWS) Then
                    If GlazedBackIndex = 100 Then PlaceGlazeOpenBack(Index)
                End If
                CaptureTile(Index)
                IntcurrentTile = 100
                ' DoEvents lets pending UI messages run after capture and before typeChanged is
                ' raised.
                System.Windows.Forms.Application.DoEvents()
                typeChanged = True
            End If
            ' Status icon and text are reset after every finished drag, whichever branch ran,
            ' unless the special-name exit left early.
            IconRed = False
            IconGreen = False
            Status_Text_Icon("", My.Resources.Button_Default)
        End If 'dragging
        ' Runs even with no active drag, so no glazed back index outlives a mouse-up.
        GlazedBackIndex = 100
    End Sub

    ''' <summary>
    ''' Runs with runcatalog True, which every palette handler checks, so no new tile can start
    ''' meanwhile. Types split by the orientation property read: the _UNE power types use
    ''' PowerCommHrOrientation and the _UAE power types PowerCommOrientationFD, matching the
    ''' defaults newTile_MouseDown gives each group.
    ''' </summary>
    Private Sub RunCatalogReader_Tile(ByVal Index As Integer, Optional ByVal editOption As Boolean = False)
        runcatalog = True
        Dim orientation As TDIPAD.PowerCommOrientations

        Select Case cTile(Index).Type
            'special catalog check on tiles with power communicator
            Case SolidPower_UNECL, SolidPowerInt_UNEIL, MetalPower_UNELCM, MetalPowerInt_UNELIM, TackablePower_UNELCF, TackablePowerInt_UNELIF
                orientation = cTile(Index).PowerCommHrOrientation
                Select Case orientation
                    Case PowerCommOrientations.C
                        If cTile(Index).PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.Two_DulplexOutletPlusVDM Then
                        End If
                    Case PowerCommOrientations.L, PowerCommOrientations.R, PowerCommOrientations.B

                End Select
            Case TackablePower_UAELCF, TackablePowerInt_UAELIF,
                 SolidPower_UAECL, SolidPowerInt_UAEIL, MetalPower_UAELCM,
                 MetalPowerInt_UAELIM
                Select Case cTile(Index).PowerCommOrientationFD
                    Case PowerCommOrientationsFD.LC, PowerCommOrientationsFD.LL, PowerCommOrientationsFD.RR
                    Case PowerCommOrientationsFD.LR
                    Case PowerCommOrientationsFD.RC
                    Case PowerCommOrientationsFD.CL
                    Case PowerCommOrientationsFD.CR
                End Select
            Case FabricBaseFeed_UAELFB
                orientation = cTile(Index).PowerCommHrOrientation
                Select Case orientation
                    Case PowerCommOrientations.C
                    Case PowerCommOrientations.B
                End Select
            Case MetalBaseFeed_UNELMB, FabricBaseFeed_UNELFB, MetalBaseFeed_UAELMB
                orientation = cTile(Index).PowerCommHrOrientation
                Select Case orientation
                    Case PowerCommOrientations.C
                End Select
        End Select
        runcatalog = False
    End Sub
    ''' <summary>
    ''' Builds a disabled back tile in a free slot, copying height, level, caption, vertical
    ''' position, stack level and colour from window tile Index and placing it inside the panel;
    ''' with no free slot (100) nothing is created. Callers pass only window types, so one type
    ''' branch always applies: double windows get DoubleGlazed_BK and single ones SingleGlazed_BK.
    ''' </summary>
    Private Sub PlaceGlazeOpenBack(ByVal Index As Integer)
        Dim PadIndex = FindAvailableTileIndex()
        If Not PadIndex = 100 Then
            With cTile(PadIndex)
                .Enabled = False
                .Index = PadIndex
                .TileHeight = cTile(Index).TileHeight
                .Level = cTile(Index).Level
                .PanelLocation = TDIPAD.PanelLocations.PanelInside
                .Caption = cTile(Index).Caption
                .VeritcalPosition = cTile(Index).VeritcalPosition
                .StackOnLevel = cTile(Index).StackOnLevel
                If (cTile(Index).Type = WindowDoubleD_UNEWDR) Or (cTile(Index).Type = WindowDoubleL_UNELWD) Then
                    .Type = DoubleGlazed_BK
                ElseIf (cTile(Index).Type = WindowSingleD_UNEWSR) Or (cTile(Index).Type = WindowSingleL_UNELWS) Then
                    .Type = SingleGlazed_BK
                End If
                .PartNumber = ""
                .ButtonColor = cTile(Index).ButtonColor
                ' Snapping uses the PanelInside location just set; CheckForStrays runs once the
                ' slot is filled.
                SnapTileIntoPlace(PadIndex, .PanelLocation)
            End With
            CheckForStrays()
        End If
    End Sub

    ''' <summary>
    ''' Starts a drag for slot Index. With TileEvent False the slot is fresh and gets type TP,
    ''' height TH and visibility here; with True the tile keeps its own. Index 100 means no free
    ''' slot and ends with a message and no drag.
    ''' </summary>
    Private Sub TileMouseDown(ByVal Index As Short, ByVal TP As TDIPAD.TileTypes, ByVal TH As TDIPAD.TileHeights, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal TileEvent As Boolean)
        If Index = 100 Then
            MsgBox("Run out of Fascias.", MsgBoxStyle.Information, "Place Fascias")
            Dragging = False
            Exit Sub
        End If
        ' For windows, the opposite-side tile is remembered so TileMouseUp can rebuild it or avoid
        ' adding a second back. The type test reads the slot's current Type, before TP is applied
        ' below.
        GlazedBackIndex = 100
        If (cTile(Index).Type = WindowSingleD_UNEWSR) Or (cTile(Index).Type = WindowSingleL_UNELWS) Or
                (cTile(Index).Type = WindowDoubleD_UNEWDR) Or (cTile(Index).Type = WindowDoubleL_UNELWD) Then
            GlazedBackIndex = FindTile_OppositeSide_Index(Index)
        End If
        Dragging = True       'set dragging flag to true
        ' The press point is stored negated in mouseX and mouseY for the move handling.
        mouseX = -e.X
        mouseY = -e.Y
        With cTile(Index)
            If TileEvent = False Then       'this is being called from staus line label not mouse down event
                .Type = TP
                .Index = Index
                .TileHeight = TH
                .Visible = True
            End If
            ' BringToFront keeps the dragged tile above the others during the move.
            .BringToFront()
        End With
        ' Only fresh tackable or fabric tiles get a colour: the colour menu is enabled and the
        ' tile takes the status bar swatch colour plus its matching ACAD colour. Other fresh tiles
        ' disable the menu; dragging an existing tile leaves it unchanged.
        If TileEvent = False Then
            Select Case TP
                Case Tackable_UNEUTR, Tackable_UNELF,
                     TackablePower_UNELCF, TackablePowerInt_UNELIF,
                    FabricBaseFeed_UNELFB, Tackable_UAELF, TackablePower_UAELCF,
                     TackablePowerInt_UAELIF, FabricBaseFeed_UAELFB
                    mnuTileColor.Enabled = True
                    cTile(Index).ButtonColor = picStatusBarColor.BackColor
                    cTile(Index).ACADColor = cColor.FindACAD_Color(cTile(Index).ButtonColor)
                Case Else
                    mnuTileColor.Enabled = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns the first placed tile among slots 0 to 11, other than Index, on the same Level whose
    ''' type is the back matching window Index. Returns 100 when none matches or Index is not a
    ''' window. E.g. a double window in slot 2 on level 1, with DoubleGlazed_BK tiles placed in
    ''' slots 5 and 8 on level 1, gives 5.
    ''' </summary>
    Public Function FindPad_GlazedBack(ByVal Index As Integer) As Integer
        For counter = 0 To 11
            If Not (counter = Index) Then
                If cTile(counter).Placed Then
                    If (cTile(Index).Level = cTile(counter).Level) Then
                        ' And binds tighter than Or, so each test reads (window type And back
                        ' type) Or (other window type And back type).
                        If (cTile(Index).Type = WindowSingleD_UNEWSR) And (cTile(counter).Type = SingleGlazed_BK) Or
                            (cTile(Index).Type = WindowSingleL_UNELWS) And (cTile(counter).Type = SingleGlazed_BK) Then
                            Return counter
                        End If
                        If (cTile(Index).Type = WindowDoubleD_UNEWDR) And (cTile(counter).Type = DoubleGlazed_BK) Or
                            (cTile(Index).Type = WindowDoubleL_UNELWD) And (cTile(counter).Type = DoubleGlazed_BK) Then
                            Return counter
                        End If
                    End If
                End If
            End If
        Next
        Return 100
    End Function

    ''' <summary>
    ''' Index is the palette button's height value, not a slot; the tile takes the first free slot,
    ''' kept in IntcurrentTile. StretchSide is set before TileMouseDown so TileMouseUp can decide on
    ''' the stretch form.
    ''' </summary>
    Private Sub newTile_MouseDown(ByVal Index As Integer, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal TileType As TDIPAD.TileTypes, Optional ByVal S As StrecthSides = StrecthSides.N)
        'create a New Tile
        Cursor = cCursors.customCursors(0)
        IntcurrentTile = FindAvailableTileIndex()
        If IntcurrentTile = 100 Then
            MsgBox("Error - Ran out of Fascias to place.", MsgBoxStyle.Information, "  ProjectPanel - Error")
            Exit Sub
        End If
        cTile(IntcurrentTile).StretchSide = S
        ' Each listed height maps to its TileHeights member, e.g. 27 to TH_27. Any other value
        ' starts no drag, yet the power defaults below are still written to the free slot.
        Select Case Index
            Case 6
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_6, e, False)
            Case 7
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_7, e, False)
            Case 9
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_9, e, False)
            Case 13
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_13, e, False)
            Case 15
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_15, e, False)
            Case 21
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_21, e, False)
            Case 22
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_22, e, False)
            Case 23
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_23, e, False)
            Case 24
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_24, e, False)
            Case 27
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_27, e, False)
            Case 28
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_28, e, False)
            Case 29
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_29, e, False)
            Case 30
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_30, e, False)
            Case 35
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_35, e, False)
            Case 37
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_37, e, False)
            Case 41
                TileMouseDown(IntcurrentTile, TileType, TileHeights.TH_41, e, False)
        End Select 'index
        'set power/comm is button is power comm button
        With cTile(IntcurrentTile)
            ' The defaults read .TileHeight, so they must run after TileMouseDown stored the new
            ' height. Each branch sets all five power fields, except that the first two set
            ' VertPowerCommOrientation only for listed heights and leave the slot's earlier value
            ' otherwise.
            Select Case TileType
                Case TDIPAD.TileTypes.SolidPower_UNECL, TDIPAD.TileTypes.MetalPower_UNELCM, TDIPAD.TileTypes.TackablePower_UNELCF
                    .PowerOutletConfiguration = PowerOutletConfigurations.One_DulplexOutletPlusVDM
                    .PowerCommHrOrientation = PowerCommOrientations.R
                    .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
                    .PowerCommOrientationFD = PowerCommOrientationsFD.N
                    Select Case .TileHeight
                        ' Single-feed power heights 13, 21, 22, 27 and 28 default to T, 7, 35 and
                        ' 37 to B, and 41 to F.
                        Case TileHeights.TH_13, TileHeights.TH_21, TileHeights.TH_22, TileHeights.TH_27, TileHeights.TH_28
                            .VertPowerCommOrientation = VertPowerCommOrientations.T
                        Case TileHeights.TH_7, TileHeights.TH_35, TileHeights.TH_37
                            .VertPowerCommOrientation = VertPowerCommOrientations.B
                        Case TileHeights.TH_41
                            .VertPowerCommOrientation = VertPowerCommOrientations.F
                    End Select
                Case TDIPAD.TileTypes.SolidPowerInt_UNEIL, TDIPAD.TileTypes.MetalPowerInt_UNELIM, TDIPAD.TileTypes.TackablePowerInt_UNELIF
                    .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.Four_Cut_Out
                    .PowerCommHrOrientation = PowerCommOrientations.R
                    .PowerCommOrientationFD = PowerCommOrientationsFD.N
                    .PowerOutletConfiguration = PowerOutletConfigurations.None
                    Select Case cTile(IntcurrentTile).TileHeight
                        ' The international variants share the T group, but only 7 and 37 give B;
                        ' 35 and 41 are not listed.
                        Case TileHeights.TH_13, TileHeights.TH_21, TileHeights.TH_22, TileHeights.TH_27, TileHeights.TH_28
                            .VertPowerCommOrientation = VertPowerCommOrientations.T
                        Case TileHeights.TH_7, TileHeights.TH_37

                            .VertPowerCommOrientation = VertPowerCommOrientations.B
                    End Select
                ' The _UAE power types use FD orientation RR and leave the horizontal one at N,
                ' the reverse of the _UNE types, with vertical always T.
                Case TDIPAD.TileTypes.TackablePower_UAELCF, TDIPAD.TileTypes.SolidPower_UAECL, TDIPAD.TileTypes.MetalPower_UAELCM
                    .PowerOutletConfiguration = PowerOutletConfigurations.One_DulplexOutletPlusVDM
                    .PowerCommOrientationFD = PowerCommOrientationsFD.RR
                    .PowerCommHrOrientation = PowerCommOrientations.N
                    .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
                    .VertPowerCommOrientation = VertPowerCommOrientations.T
                Case TDIPAD.TileTypes.TackablePowerInt_UAELIF, TDIPAD.TileTypes.SolidPowerInt_UAEIL, TDIPAD.TileTypes.MetalPowerInt_UAELIM
                    .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.Four_Cut_Out
                    .PowerCommOrientationFD = PowerCommOrientationsFD.RR
                    .PowerOutletConfiguration = PowerOutletConfigurations.None
                    .PowerCommHrOrientation = PowerCommOrientations.N
                    .VertPowerCommOrientation = VertPowerCommOrientations.T
                ' Base feeds carry no outlets and default to horizontal R and vertical F.
                Case TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.TileTypes.FabricBaseFeed_UNELFB,
                       TDIPAD.TileTypes.FabricBaseFeed_UAELFB, TDIPAD.TileTypes.MetalBaseFeed_UAELMB
                    .PowerOutletConfiguration = PowerOutletConfigurations.None
                    .PowerCommHrOrientation = PowerCommOrientations.R
                    .VertPowerCommOrientation = VertPowerCommOrientations.F
                    .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
                    .PowerCommOrientationFD = PowerCommOrientationsFD.N
                Case Else
                    .PowerOutletConfiguration = PowerOutletConfigurations.None
                    .PowerCommHrOrientation = PowerCommOrientations.N
                    .VertPowerCommOrientation = VertPowerCommOrientations.N
                    .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
                    .PowerCommOrientationFD = PowerCommOrientationsFD.N
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Press on a tile already on the form. Left button without Ctrl starts a drag with the tile's
    ''' own type and height; another button, or Ctrl held, cancels dragging and sets the colour menu
    ''' by type. IntcurrentTile is set either way.
    ''' </summary>
    Private Sub cTile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Index As Short
        With CType(sender, TDIPAD)
            Index = .Index
            IntcurrentTile = Index
        End With
        If (e.Button = System.Windows.Forms.MouseButtons.Left) And Not (CtrL_Down) Then
            Cursor = cCursors.customCursors(0)
            TileMouseDown(Index, cTile(Index).Type, cTile(Index).TileHeight, e, True)
        Else
            Dragging = False
            ' Only the _UNE tackable and fabric types enable the menu here, a shorter list than
            ' TileMouseDown uses for fresh tiles.
            Select Case cTile(Index).Type
                Case Tackable_UNEUTR, Tackable_UNELF, TackablePower_UNELCF, TackablePowerInt_UNELIF, FabricBaseFeed_UNELFB
                    mnuTileColor.Enabled = True
                Case Else
                    mnuTileColor.Enabled = False
            End Select
        End If
    End Sub

    Private Sub cTile_Paint(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Leaving a tile restores the default cursor and clears its tooltip.
    ''' </summary>
    Private Sub cTile_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.Default
        SetToolTips(sender, "", "", ToolTipIcon.None)
    End Sub

    ''' <summary>
    ''' Moves reach TileMouseMove only while dragging with the left button and no Ctrl. Otherwise
    ''' the hover cursor and status text show whether the tile's options are complete, or with Ctrl
    ''' held the cursor comes from InsertStatus.
    ''' </summary>
    Private Sub cTile_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Index As Integer
        With CType(sender, TDIPAD)
            Index = .Index
        End With
        If Dragging And (e.Button = System.Windows.Forms.MouseButtons.Left) And Not (CtrL_Down) Then
            TileMouseMove(Index)
        Else
            If Not CtrL_Down Then
                Cursor = cCursors.customCursors(1)
                If Not cTile(Index).Complete Then
                    Status_Text_Icon("Option Incomplete. Right click for Options",)
                Else
                    Status_Text_Icon("Right click for changing options",)
                End If
            Else
                Cursor = InsertStatus(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a drag released without Ctrl reaches TileMouseUp, with TileEvent True so a drop outside
    ''' asks before deleting.
    ''' </summary>
    Private Sub cTile_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Index As Short
        With CType(sender, TDIPAD)
            Index = .Index
        End With
        If Dragging And Not (CtrL_Down) Then
            TileMouseUp(Index, True)
            Dragging = False
        End If
    End Sub
    ''' <summary>
    ''' Every palette handler follows this pattern: a left press while no catalog read runs turns
    ''' the button's Tag into an integer height and passes it to newTile_MouseDown with a fixed
    ''' type. E.g. a button tagged "21" starts a fresh tile of height TH_21.
    ''' </summary>
    Private Sub Ex_SingleGlazedD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_SingleGlazedD3.MouseDown, Ex_SingleGlazedD2.MouseDown, Ex_SingleGlazedD1.MouseDown, Ex_SingleGlazedD0.MouseDown, Ex_SingleGlazedD5.MouseDown, Ex_SingleGlazedD4.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, WindowSingleD_UNEWSR)
        End If
    End Sub
    ''' <summary>
    ''' Double windows created here receive a DoubleGlazed_BK back on drop when no back tile was
    ''' recorded.
    ''' </summary>
    Private Sub Ex_DoubleGlazedD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_DoubleGlazedD3.MouseDown, Ex_DoubleGlazedD2.MouseDown, Ex_DoubleGlazedD1.MouseDown, Ex_DoubleGlazedD0.MouseDown, Ex_DoubleGlazedD5.MouseDown, Ex_DoubleGlazedD4.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, WindowDoubleD_UNEWDR)
        End If
    End Sub

    ''' <summary>
    ''' Single windows created here receive a SingleGlazed_BK back on drop when no back tile was
    ''' recorded.
    ''' </summary>
    Private Sub Ex_SingleGlazedL_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_SingleGlazedL3.MouseDown, Ex_SingleGlazedL2.MouseDown, Ex_SingleGlazedL1.MouseDown, Ex_SingleGlazedL0.MouseDown, Ex_SingleGlazedL4_1.MouseDown, Ex_SingleGlazedL5.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, WindowSingleL_UNELWS)
        End If
    End Sub
    ''' <summary>
    ''' Same as the other window handlers, with the double-window type mapped to DoubleGlazed_BK.
    ''' </summary>
    Private Sub Ex_DoubleGlazedL_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_DoubleGlazedL3.MouseDown, Ex_DoubleGlazedL2.MouseDown, Ex_DoubleGlazedL1.MouseDown, Ex_DoubleGlazedL0.MouseDown, Ex_DoubleGlazedL5.MouseDown, Ex_DoubleGlazedL4.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, WindowDoubleL_UNELWD)
        End If
    End Sub

    ''' <summary>
    ''' Solid tiles fall into the Else branch of the power defaults, so all power fields start at N
    ''' or None.
    ''' </summary>
    Private Sub Ex_SolidD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_Solid9.MouseDown, Ex_Solid8.MouseDown, Ex_Solid7.MouseDown, Ex_Solid6.MouseDown, Ex_Solid5.MouseDown, Ex_Solid4.MouseDown, Ex_Solid3.MouseDown, Ex_Solid2.MouseDown, Ex_Solid1.MouseDown, Ex_Solid0.MouseDown, Ex_Solid21.MouseDown, Ex_Solid27.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, Solid_UNESD)
        End If

    End Sub

    ''' <summary>
    ''' Full-height solid tiles likewise start with no power settings and no colour.
    ''' </summary>
    Private Sub Ex_FullHeightSolidD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_FullHeightSolid1.MouseDown, Ex_FullHeightSolid0.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, FullHeightSolidD_UNESF)
        End If
    End Sub

    ''' <summary>
    ''' Tiles from here default to one duplex outlet plus VDM, horizontal orientation R and a
    ''' height-based vertical orientation.
    ''' </summary>
    Private Sub Ex_SolidPowerD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_SolidPowerD4.MouseDown, Ex_SolidPowerD3.MouseDown, Ex_SolidPowerD2.MouseDown, Ex_SolidPowerD1.MouseDown, Ex_SolidPowerD0.MouseDown, Ex_SolidPowerD27.MouseDown, Ex_SolidPowerD35.MouseDown, Ex_SolidPowerD41.MouseDown, Ex_SolidPowerD21.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, SolidPower_UNECL)
        End If
    End Sub

    ''' <summary>
    ''' International tiles from here default to four cut-outs, no outlets and horizontal
    ''' orientation R.
    ''' </summary>
    Private Sub Ex_SolidPowerIntD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_SolidPowerIntD4.MouseDown, Ex_SolidPowerIntD3.MouseDown, Ex_SolidPowerIntD2.MouseDown, Ex_SolidPowerIntD1.MouseDown, Ex_SolidPowerIntD0.MouseDown, Ex_SolidPowerIntD21.MouseDown, Ex_SolidPowerIntD27.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, SolidPowerInt_UNEIL)
        End If
    End Sub

    ''' <summary>
    ''' Fresh tiles of this type take the status bar colour in TileMouseDown.
    ''' </summary>
    Private Sub Ex_TackD_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_TackD0.MouseDown, Ex_TackD2.MouseDown, Ex_TackD1.MouseDown, Ex_TackD3.MouseDown, Ex_TackD4.MouseDown, Ex_TackD5.MouseDown, Ex_TackD6.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, TileTypes.Tackable_UNEUTR)
        End If

    End Sub

    ''' <summary>
    ''' Fresh tiles of this type also take the status bar colour and enable the colour menu.
    ''' </summary>
    Private Sub Ex_TackL_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_TackL0.MouseDown, Ex_TackL1.MouseDown, Ex_TackL2.MouseDown, Ex_TackL3.MouseDown, Ex_TackL4.MouseDown, Ex_TackL5.MouseDown, Ex_TackL6.MouseDown, Ex_TackL7.MouseDown, Ex_TackL8.MouseDown, Ex_TackL9.MouseDown,
        Ex_TackL21.MouseDown, Ex_TackL27.MouseDown, Ex_TackL35.MouseDown, Ex_TackL41.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, TileTypes.Tackable_UNELF)
        End If
    End Sub

    ''' <summary>
    ''' Tackable power tiles get both the status bar colour and the single-feed power defaults.
    ''' </summary>
    Private Sub Ex_TackPowerL_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles _
    Ex_TackPowerL0.MouseDown,
    Ex_TackPowerL1.MouseDown,
    Ex_TackPowerL2.MouseDown,
    Ex_TackPowerL3.MouseDown,
        Ex_TackPowerL4.MouseDown,
    Ex_TackPowerL21.MouseDown,
    Ex_TackPowerL27.MouseDown,
        Ex_TackPowerL35.MouseDown,
    Ex_TackPowerL41.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, TileTypes.TackablePower_UNELCF)
        End If
    End Sub

    ''' <summary>
    ''' International tackable power tiles get the status bar colour and the international power
    ''' defaults.
    ''' </summary>
    Private Sub Ex_TackPowerIntL_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles Ex_TackPowerIntL0.MouseDown, Ex_TackPowerIntL1.MouseDown, Ex_TackPowerIntL2.MouseDown, Ex_TackPowerIntL3.MouseDown, Ex_TackPowerIntL4.MouseDown, Ex_TackPowerIntL21.MouseDown, Ex_TackPowerIntL27.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not runcatalog Then
            Dim Index As Integer
            Index = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(Index, e, TileTypes.TackablePowerInt_UNELIF)
        End If
    End Sub

End Class
