' Turns mouse and menu input on the panel builder form into calls on the form's shared tile, panel
' and file routines. A left-button press on a palette control calls newTile_MouseDown. The call
' carries the control's Tag as an integer index, a tile type fixed by the handler that fired, and
' a stretch side. Once Dragging is set, the shared MouseMove and MouseUp handlers pass the drag to
' TileMouseMove and TileMouseUp for the tile in mTileInfo.IntcurrentTile, and every press is
' ignored while runcatalog is True. The menu handlers toggle view flags through the Menu_Click
' string dispatcher, switch and persist the SIF panel format, remove add-ons or tiles, and shape
' the tile popup to the current tile's type.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Menu: Mouse Events"

    'Some panels can be placed large or as fillers
    '
    '-----     -----
    '| L |     | L |
    '-----     -----
    ' large  +  small

#Region "Metal Panel: UNELM_"
    ''' <summary>
    ''' Palette handler for the metal tiles of the UNELM_ group. The Handles list binds thirteen
    ''' controls to this one routine, so which control was pressed is known only from its Tag. A new
    ''' metal control needs an entry here and in the three shared MouseLeave, MouseMove and MouseUp
    ''' lists further down, or it will not fully take part in a drag.
    ''' </summary>
    Private Sub Ex_MetalL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Metal37.MouseDown, Ex_Metal8.MouseDown, Ex_Metal7.MouseDown, Ex_Metal6.MouseDown, _
                                                                               Ex_Metal5.MouseDown, Ex_Metal4.MouseDown, Ex_Metal3.MouseDown, Ex_Metal2.MouseDown, Ex_Metal1.MouseDown, Ex_Metal0.MouseDown, _
                                                                               Ex_Metal27.MouseDown, Ex_Metal21.MouseDown, Ex_Metal35.MouseDown
        ' Only the left button starts a placement, and while runcatalog is True every press is
        ' ignored, so no tile can be picked up in that mode. VB's And evaluates both operands
        ' here, which is harmless because both are plain values with no side effects.
        If e.Button = MouseButtons.Left And runcatalog = False Then
            ' cmm.ConvertStrToInt turns the sender's Tag string into the integer index that
            ' newTile_MouseDown receives. The sender must be a UserControl or CType throws
            ' InvalidCastException. StrecthSides.N is passed for every tile type in this file
            ' except the two StretchSolid groups.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString), e, TDIPAD.TileTypes.Metal_UNELM, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "MetalPower: UNELCM_"
    ''' <summary>
    ''' Same flow as the metal handler, but for the MetalPower UNELCM_ group. Only the TileTypes
    ''' value differs, and that type later makes the power/comm option visible in the tile popup.
    ''' </summary>
    Private Sub Ex_MetalPowerL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MetalPowerL4.MouseDown, Ex_MetalPowerL27.MouseDown, Ex_MetalPowerL2.MouseDown, _
                                                                                      Ex_MetalPowerL1.MouseDown, Ex_MetalPowerL0.MouseDown, Ex_MetalPowerL28.MouseDown, Ex_MetalPowerL21.MouseDown, Ex_MetalPowerL35.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString), e, TDIPAD.TileTypes.MetalPower_UNELCM, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "MetalPowerInt: UNELIM_"
    ''' <summary>
    ''' MetalPowerInt UNELIM_ group. It differs from the MetalPower handler only in the type passed,
    ''' and that type is also in the popup's power/comm list.
    ''' </summary>
    Private Sub Ex_MetalPowerIntL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MetalPowerIntL4.MouseDown, Ex_MetalPowerIntL3.MouseDown, Ex_MetalPowerIntL2.MouseDown, _
                                                                                       Ex_MetalPowerIntL1.MouseDown, Ex_MetalPowerIntL0.MouseDown, Ex_MetalPowerIntL27.MouseDown, Ex_MetalPowerIntL21.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString), e, TDIPAD.TileTypes.MetalPowerInt_UNELIM, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Whiteboard Divider: UNEUWR_, UNEMB_"
    ''' <summary>
    ''' Whiteboard D controls create WhiteboardD_UNEUWR tiles, while the L controls below create
    ''' WhiteboardL_UNEMB tiles. Only the L type later shows the whiteboard tray item in
    ''' mnuPopupTile_Opening.
    ''' </summary>
    Private Sub Ex_WhiteboardD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_WhiteboardD3.MouseDown, Ex_WhiteboardD2.MouseDown, Ex_WhiteboardD1.MouseDown, Ex_WhiteboardD0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            ' Reading the index into a local first is equivalent to the inline conversion used in
            ' the metal handlers. The index is the control's Tag, not its position in the Handles
            ' list.
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.WhiteboardD_UNEUWR, TDIPAD.StrecthSides.N)
        End If
    End Sub


    ''' <summary>
    ''' Whiteboard L group; each of its four controls produces a WhiteboardL_UNEMB tile with no
    ''' stretch side.
    ''' </summary>
    Private Sub Ex_WhiteboardL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_WhiteboardL3.MouseDown, Ex_WhiteboardL2.MouseDown, Ex_WhiteboardL1.MouseDown, Ex_WhiteboardL0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.WhiteboardL_UNEMB, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Accessory: UNEUAR_"
    ''' <summary>
    ''' Bound to the single control Ex_AccessoryD0. Ex_Accessory_MouseDown produces the same
    ''' Accessory_UNEUAR type for PictureBox senders whose name has "0" at index 12.
    ''' </summary>
    Private Sub Ex_AccessoryD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_AccessoryD0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.Accessory_UNEUAR, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "AccessoryL: UNELA_"
    ''' <summary>
    ''' The AccessoryL group makes AccessoryL_UNELA tiles. Ex_Accessory_MouseDown produces the same
    ''' type for names with "1" at index 12.
    ''' </summary>
    Private Sub Ex_AccessoryL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_AccessoryL2.MouseDown, Ex_AccessoryL1.MouseDown, Ex_AccessoryL0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.AccessoryL_UNELA, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "FabricBaseFeed Ended: UAELFB_"
    ''' <summary>
    ''' Ended fabric base feed, UAELFB_. Its large counterpart UNELFB_ is handled below, and both
    ''' types are in the popup's power/comm list.
    ''' </summary>
    Private Sub Ex_FBaseFeedA0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FBaseFeedA0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.FabricBaseFeed_UAELFB, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "MetalBaseFeed Ended: UAELMB_"
    ''' <summary>
    ''' Ended metal base feed, UAELMB_. The large UNELMB_ counterpart is handled by
    ''' Ex_MBaseFeedL_MouseDown further down.
    ''' </summary>
    Private Sub Ex_MBaseFeedA0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MBaseFeedA0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.MetalBaseFeed_UAELMB, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "FabricBaseFeed Large: UNELFB_"
    ''' <summary>
    ''' Large fabric base feed, bound to the one control Ex_FBaseFeedL0.
    ''' </summary>
    Private Sub Ex_FBaseFeedL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_FBaseFeedL0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.FabricBaseFeed_UNELFB, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Metal Ended: UAELM_"
    ''' <summary>
    ''' Ended metal group, UAELM_. It takes the A-suffixed metal controls, which are separate
    ''' controls from the UNELM_ metal group at the top.
    ''' </summary>
    Private Sub Ex_MetalA35_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MetalA27.MouseDown, Ex_MetalA6.MouseDown, Ex_MetalA21.MouseDown, _
                                          Ex_MetalA28.MouseDown, Ex_MetalA22.MouseDown, Ex_MetalA35.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.Metal_UAELM, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Solid Power A: UAECL_"
    ''' <summary>
    ''' Ended solid power, UAECL_. VB names are case-insensitive, so the EX_ spelling of these
    ''' control names makes no difference to the compiler.
    ''' </summary>
    Private Sub EX_SolidPowerUAE21_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EX_SolidPowerUAE21.MouseDown, EX_SolidPowerUAE27.MouseDown, EX_SolidPowerUAE28.MouseDown, EX_SolidPowerUAE22.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.SolidPower_UAECL, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Solid A: UAESD_"
    ''' <summary>
    ''' Ended solid group, UAESD_. Seven controls create Solid_UAESD tiles with no stretch side.
    ''' </summary>
    Private Sub Ex_SolidA27_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_SolidA27.MouseDown, Ex_SolidA6.MouseDown, Ex_SolidA21.MouseDown, _
                                              Ex_SolidA28.MouseDown, Ex_SolidA41.MouseDown, Ex_SolidA35.MouseDown, Ex_SolidA22.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.Solid_UAESD, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "StretchSolid: UNYSD_"
    ''' <summary>
    ''' StretchSolid UNYSD_ passes StrecthSides.L instead of N; it is one of only two handlers in
    ''' this file that do. The same two types are the ones that make mnuSolidStretch visible in the
    ''' tile popup.
    ''' </summary>
    Private Sub Ex_StretchSolid6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_StretchSolid41.MouseDown, Ex_StretchSolid35.MouseDown, Ex_StretchSolid21.MouseDown, _
                                              Ex_StretchSolid27.MouseDown, Ex_StretchSolid28.MouseDown, Ex_StretchSolid22.MouseDown, Ex_StretchSolid6.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.StretchSolid_UNYSD, TDIPAD.StrecthSides.L)
        End If
    End Sub
#End Region

#Region "StretchSolid A: UAYSD_"
    ''' <summary>
    ''' The ended stretch variant, UAYSD_, also starts its tiles with StrecthSides.L.
    ''' </summary>
    Private Sub Ex_StretchSolidA6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_StretchSolidA35.MouseDown, Ex_StretchSolidA41.MouseDown, Ex_StretchSolidA22.MouseDown, _
                                              Ex_StretchSolidA28.MouseDown, Ex_StretchSolidA21.MouseDown, Ex_StretchSolidA27.MouseDown, Ex_StretchSolidA6.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.StretchSolid_UAYSD, TDIPAD.StrecthSides.L)
        End If
    End Sub
#End Region

#Region "MetalPowerInt: UAELIM_"
    ''' <summary>
    ''' Ended MetalPowerInt, UAELIM_. Like the large UNELIM_ type, it shows the power/comm option in
    ''' the popup.
    ''' </summary>
    Private Sub Ex_MetalPowerIntA28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MetalPowerIntA22.MouseDown, Ex_MetalPowerIntA21.MouseDown, Ex_MetalPowerIntA28.MouseDown, _
                                              Ex_MetalPowerIntA27.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.MetalPowerInt_UAELIM, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "MetalPower: UAELCM_"
    ''' <summary>
    ''' Ended MetalPower, UAELCM_. It mirrors the large UNELCM_ handler except for the tile type.
    ''' </summary>
    Private Sub Ex_MetalPowerA28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MetalPowerA27.MouseDown, Ex_MetalPowerA28.MouseDown, Ex_MetalPowerA22.MouseDown, _
                                           Ex_MetalPowerA21.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.MetalPower_UAELCM, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "TackablePowerInt: UAELIF_"
    ''' <summary>
    ''' Ended TackablePowerInt, UAELIF_. Ex_TackPowerInt35 lacks the A in its name but is bound
    ''' here, so it also creates UAELIF_ tiles.
    ''' </summary>
    Private Sub Ex_TackPowerIntA28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_TackPowerIntA21.MouseDown, Ex_TackPowerInt35.MouseDown, _
                                             Ex_TackPowerIntA28.MouseDown, Ex_TackPowerIntA22.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)

            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.TackablePowerInt_UAELIF, TDIPAD.StrecthSides.N)

        End If
    End Sub
#End Region

#Region "TackablePower: UAELCF_"
    ''' <summary>
    ''' Ended TackablePower, UAELCF_. Four controls map to the one tile type.
    ''' </summary>
    Private Sub Ex_TackPowerA28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_TackPowerA22.MouseDown, Ex_TackPowerA35.MouseDown, _
                                          Ex_TackPowerA28.MouseDown, Ex_TackPowerA21.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.TackablePower_UAELCF, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Tackable: UAELF_"
    ''' <summary>
    ''' Ended tackable group, UAELF_. This type is not in the popup's power/comm list.
    ''' </summary>
    Private Sub Ex_TackA22_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_TackA35.MouseDown, Ex_TackA22.MouseDown, Ex_TackA21.MouseDown, Ex_TackA6.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.Tackable_UAELF, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "SolidPowerInt A: UAEIL_"
    ''' <summary>
    ''' Ended SolidPowerInt, UAEIL_. Four controls create SolidPowerInt_UAEIL tiles.
    ''' </summary>
    Private Sub Ex_SolidPowerInt_UAEIL28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_SolidPowerIntA21.MouseDown, Ex_SolidPowerIntA27.MouseDown, Ex_SolidPowerIntA28.MouseDown, _
                                  Ex_SolidPowerIntA22.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.SolidPowerInt_UAEIL, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "MetalBaseFeed Large: UNELMB_"
    ''' <summary>
    ''' Large metal base feed, UNELMB_, bound to the single control Ex_MBaseFeedL0.
    ''' </summary>
    Private Sub Ex_MBaseFeedL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_MBaseFeedL0.MouseDown
        If e.Button = MouseButtons.Left And runcatalog = False Then
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, UserControl).Tag.ToString)
            newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

#Region "Accessory, AccessoryL"
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only for PictureBox controls attached to it
    ''' with AddHandler. Unlike the handlers above, it picks the tile type from the control's name
    ''' rather than fixing it per handler.
    ''' </summary>
    Private Sub Ex_Accessory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left And runcatalog = False Then
            ' The sender must be a PictureBox here, not a UserControl as in the palette handlers.
            ' The Tag still supplies the index.
            Dim indexPanel As Integer = cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString)
            ' Substring(12, 1) takes the 13th character of the control's name. Names shorter than
            ' 13 characters make Substring throw ArgumentOutOfRangeException. For example, a name
            ' whose character at index 12 is "1" yields an AccessoryL_UNELA tile.
            Dim strName As String = CType(sender, PictureBox).Name.Substring(12, 1)
            ' Any character other than "0" or "1" matches no Case, so the press does nothing.
            Select Case strName
                Case "0"
                    newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.Accessory_UNEUAR, TDIPAD.StrecthSides.N)
                Case "1"
                    newTile_MouseDown(indexPanel, e, TDIPAD.TileTypes.AccessoryL_UNELA, TDIPAD.StrecthSides.N)
            End Select
        End If
    End Sub
#End Region

#Region "Special"
    ''' <summary>
    ''' This also has no Handles clause. Every PictureBox attached to it creates a TileTypes.Special
    ''' tile with no stretch side, using its Tag as the index.
    ''' </summary>
    Private Sub Ex_Special_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left And runcatalog = False Then
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, PictureBox).Tag.ToString), e, TDIPAD.TileTypes.Special, TDIPAD.StrecthSides.N)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Whenever the pointer leaves a palette control, the cursor goes back to the default, undoing
    ''' the custom cursor the MouseMove handler sets while hovering.
    ''' </summary>
    Private Sub Ex_Base_Fascias1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Ex_TackPowerL4.MouseLeave, Ex_TackPowerL3.MouseLeave, Ex_TackPowerL2.MouseLeave, Ex_TackPowerL1.MouseLeave, Ex_TackPowerL0.MouseLeave, _
        Ex_TackPowerIntL4.MouseLeave, Ex_TackPowerIntL3.MouseLeave, Ex_TackPowerIntL2.MouseLeave, Ex_TackPowerIntL1.MouseLeave, Ex_TackPowerIntL0.MouseLeave, _
        Ex_AccessoryD0.MouseLeave, Ex_AccessoryL2.MouseLeave, Ex_AccessoryL1.MouseLeave, Ex_AccessoryL0.MouseLeave, _
        Ex_SolidPowerD4.MouseLeave, Ex_SolidPowerD3.MouseLeave, Ex_SolidPowerD2.MouseLeave, Ex_SolidPowerD1.MouseLeave, Ex_SolidPowerD0.MouseLeave, _
        Ex_SolidPowerIntD4.MouseLeave, Ex_SolidPowerIntD3.MouseLeave, Ex_SolidPowerIntD2.MouseLeave, Ex_SolidPowerIntD1.MouseLeave, Ex_SolidPowerIntD0.MouseLeave, _
        Ex_MBaseFeedL0.MouseLeave, Ex_FBaseFeedL0.MouseLeave, _
        Ex_SingleGlazedD2.MouseLeave, Ex_SingleGlazedD5.MouseLeave, Ex_SingleGlazedD4.MouseLeave, Ex_SingleGlazedD3.MouseLeave, Ex_SingleGlazedD1.MouseLeave, Ex_SingleGlazedD0.MouseLeave, _
        Ex_DoubleGlazedD2.MouseLeave, Ex_DoubleGlazedD5.MouseLeave, Ex_DoubleGlazedD4.MouseLeave, Ex_DoubleGlazedD3.MouseLeave, Ex_DoubleGlazedD1.MouseLeave, Ex_DoubleGlazedD0.MouseLeave, _
        Ex_SingleGlazedL2.MouseLeave, Ex_SingleGlazedL5.MouseLeave, Ex_SingleGlazedL3.MouseLeave, Ex_SingleGlazedL1.MouseLeave, Ex_SingleGlazedL0.MouseLeave, _
        Ex_DoubleGlazedL2.MouseLeave, Ex_DoubleGlazedL5.MouseLeave, Ex_DoubleGlazedL4.MouseLeave, Ex_DoubleGlazedL3.MouseLeave, Ex_DoubleGlazedL1.MouseLeave, Ex_DoubleGlazedL0.MouseLeave, _
        Ex_WhiteboardD3.MouseLeave, Ex_WhiteboardD2.MouseLeave, Ex_WhiteboardD1.MouseLeave, Ex_WhiteboardD0.MouseLeave, _
        Ex_WhiteboardL3.MouseLeave, Ex_WhiteboardL2.MouseLeave, Ex_WhiteboardL1.MouseLeave, Ex_WhiteboardL0.MouseLeave, _
        Ex_Solid9.MouseLeave, Ex_Solid8.MouseLeave, Ex_Solid7.MouseLeave, Ex_Solid6.MouseLeave, Ex_Solid5.MouseLeave, _
        Ex_Solid4.MouseLeave, Ex_Solid3.MouseLeave, Ex_Solid2.MouseLeave, Ex_Solid1.MouseLeave, Ex_Solid0.MouseLeave, _
        Ex_FullHeightSolid1.MouseLeave, Ex_FullHeightSolid0.MouseLeave, _
        Ex_Metal37.MouseLeave, Ex_Metal8.MouseLeave, Ex_Metal7.MouseLeave, Ex_Metal6.MouseLeave, Ex_Metal5.MouseLeave, _
        Ex_Metal4.MouseLeave, Ex_Metal3.MouseLeave, Ex_Metal2.MouseLeave, Ex_Metal1.MouseLeave, Ex_Metal0.MouseLeave, _
        Ex_MetalPowerL4.MouseLeave, Ex_MetalPowerL27.MouseLeave, Ex_MetalPowerL2.MouseLeave, Ex_MetalPowerL1.MouseLeave, Ex_MetalPowerL0.MouseLeave, _
        Ex_MetalPowerIntL4.MouseLeave, Ex_MetalPowerIntL3.MouseLeave, Ex_MetalPowerIntL2.MouseLeave, Ex_MetalPowerIntL1.MouseLeave, Ex_MetalPowerIntL0.MouseLeave, _
        Ex_TackD6.MouseLeave, Ex_TackD5.MouseLeave, Ex_TackD4.MouseLeave, Ex_TackD3.MouseLeave, Ex_TackD2.MouseLeave, Ex_TackD1.MouseLeave, Ex_TackD0.MouseLeave, _
        Ex_TackL9.MouseLeave, Ex_TackL8.MouseLeave, Ex_TackL7.MouseLeave, Ex_TackL6.MouseLeave, Ex_TackL5.MouseLeave, _
        Ex_TackL4.MouseLeave, Ex_TackL3.MouseLeave, Ex_TackL2.MouseLeave, Ex_TackL1.MouseLeave, Ex_TackL0.MouseLeave, _
        Ex_MetalA27.MouseLeave, Ex_TackPowerIntA21.MouseLeave, EX_SolidPowerUAE21.MouseLeave, Ex_SolidPowerIntA21.MouseLeave, Ex_FBaseFeedA0.MouseLeave, _
        Ex_MetalA6.MouseLeave, Ex_MetalPowerIntA22.MouseLeave, Ex_MetalPowerIntA21.MouseLeave, Ex_SolidA27.MouseLeave, Ex_SolidA6.MouseLeave, _
        Ex_SolidA21.MouseLeave, Ex_MetalA21.MouseLeave, Ex_TackPowerInt35.MouseLeave, EX_SolidPowerUAE27.MouseLeave, Ex_SolidPowerIntA27.MouseLeave, _
        Ex_MetalPowerA27.MouseLeave, Ex_SolidA28.MouseLeave, Ex_MetalPowerA28.MouseLeave, Ex_MetalPowerA22.MouseLeave, Ex_TackPowerIntA28.MouseLeave, _
        Ex_TackPowerIntA22.MouseLeave, Ex_MetalA28.MouseLeave, Ex_MetalA22.MouseLeave, Ex_SolidA41.MouseLeave, EX_SolidPowerUAE28.MouseLeave, _
        EX_SolidPowerUAE22.MouseLeave, Ex_SolidPowerIntA28.MouseLeave, Ex_SolidPowerIntA22.MouseLeave, Ex_Metal27.MouseLeave, Ex_MetalA35.MouseLeave, _
        Ex_Solid27.MouseLeave, Ex_SolidA35.MouseLeave, Ex_SolidA22.MouseLeave, Ex_TackA35.MouseLeave, Ex_TackA22.MouseLeave, _
        Ex_TackA21.MouseLeave, Ex_TackA6.MouseLeave, Ex_TackL27.MouseLeave, Ex_MetalPowerA21.MouseLeave, Ex_MetalPowerIntA28.MouseLeave, _
        Ex_MetalPowerIntA27.MouseLeave, Ex_MetalPowerL28.MouseLeave, Ex_MetalPowerIntL27.MouseLeave, Ex_MetalPowerIntL21.MouseLeave, Ex_MetalPowerL21.MouseLeave, _
        Ex_Metal21.MouseLeave, Ex_TackL21.MouseLeave, Ex_SolidPowerD27.MouseLeave, Ex_SolidPowerD21.MouseLeave, Ex_SolidPowerIntD27.MouseLeave, _
        Ex_SolidPowerIntD21.MouseLeave, Ex_Solid21.MouseLeave, Ex_TackPowerIntL27.MouseLeave, Ex_TackPowerIntL21.MouseLeave, Ex_TackPowerL21.MouseLeave, _
        Ex_TackPowerL27.MouseLeave, Ex_TackPowerA22.MouseLeave, Ex_TackPowerA35.MouseLeave, Ex_TackPowerA28.MouseLeave, Ex_TackPowerA21.MouseLeave, _
        Ex_MBaseFeedA0.MouseLeave, Ex_StretchSolid41.MouseLeave, Ex_StretchSolid35.MouseLeave, Ex_StretchSolid21.MouseLeave, Ex_StretchSolid27.MouseLeave, _
        Ex_StretchSolid28.MouseLeave, Ex_StretchSolid22.MouseLeave, Ex_StretchSolid6.MouseLeave, Ex_StretchSolidA35.MouseLeave, Ex_StretchSolidA41.MouseLeave, _
        Ex_StretchSolidA22.MouseLeave, Ex_StretchSolidA28.MouseLeave, Ex_StretchSolidA21.MouseLeave, Ex_StretchSolidA27.MouseLeave, Ex_StretchSolidA6.MouseLeave, _
        Ex_SolidPowerD35.MouseLeave, Ex_TackPowerL35.MouseLeave, Ex_TackPowerL41.MouseLeave, Ex_MetalPowerL35.MouseLeave, Ex_SolidPowerD41.MouseLeave, _
        Ex_Metal35.MouseLeave, Ex_TackL35.MouseLeave, Ex_TackL41.MouseLeave, Ex_SingleGlazedL4_1.MouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' While a button is held, Windows Forms captures the mouse for the control that got MouseDown.
    ''' During a drag, this handler therefore keeps receiving moves from the source palette control
    ''' even when the pointer is over the design area, which is why the drag is driven from here.
    ''' </summary>
    Private Sub Ex_Base_Fascias1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Ex_TackPowerL4.MouseMove, Ex_TackPowerL3.MouseMove, Ex_TackPowerL2.MouseMove, Ex_TackPowerL1.MouseMove, Ex_TackPowerL0.MouseMove, _
        Ex_TackPowerIntL4.MouseMove, Ex_TackPowerIntL3.MouseMove, Ex_TackPowerIntL2.MouseMove, Ex_TackPowerIntL1.MouseMove, Ex_TackPowerIntL0.MouseMove, _
        Ex_AccessoryD0.MouseMove, Ex_AccessoryL2.MouseMove, Ex_AccessoryL1.MouseMove, Ex_AccessoryL0.MouseMove, _
        Ex_SolidPowerD4.MouseMove, Ex_SolidPowerD3.MouseMove, Ex_SolidPowerD2.MouseMove, Ex_SolidPowerD1.MouseMove, Ex_SolidPowerD0.MouseMove, _
        Ex_SolidPowerIntD4.MouseMove, Ex_SolidPowerIntD3.MouseMove, Ex_SolidPowerIntD2.MouseMove, Ex_SolidPowerIntD1.MouseMove, Ex_SolidPowerIntD0.MouseMove, _
        Ex_MBaseFeedL0.MouseMove, Ex_FBaseFeedL0.MouseMove, _
        Ex_SingleGlazedD2.MouseMove, Ex_SingleGlazedD5.MouseMove, Ex_SingleGlazedD4.MouseMove, Ex_SingleGlazedD3.MouseMove, Ex_SingleGlazedD1.MouseMove, Ex_SingleGlazedD0.MouseMove, _
        Ex_DoubleGlazedD2.MouseMove, Ex_DoubleGlazedD5.MouseMove, Ex_DoubleGlazedD4.MouseMove, Ex_DoubleGlazedD3.MouseMove, Ex_DoubleGlazedD1.MouseMove, Ex_DoubleGlazedD0.MouseMove, _
        Ex_SingleGlazedL2.MouseMove, Ex_SingleGlazedL5.MouseMove, Ex_SingleGlazedL3.MouseMove, Ex_SingleGlazedL1.MouseMove, Ex_SingleGlazedL0.MouseMove, _
        Ex_DoubleGlazedL2.MouseMove, Ex_DoubleGlazedL5.MouseMove, Ex_DoubleGlazedL4.MouseMove, Ex_DoubleGlazedL3.MouseMove, Ex_DoubleGlazedL1.MouseMove, Ex_DoubleGlazedL0.MouseMove, _
        Ex_WhiteboardD3.MouseMove, Ex_WhiteboardD2.MouseMove, Ex_WhiteboardD1.MouseMove, Ex_WhiteboardD0.MouseMove, _
        Ex_WhiteboardL3.MouseMove, Ex_WhiteboardL2.MouseMove, Ex_WhiteboardL1.MouseMove, Ex_WhiteboardL0.MouseMove, _
        Ex_Solid9.MouseMove, Ex_Solid8.MouseMove, Ex_Solid7.MouseMove, Ex_Solid6.MouseMove, Ex_Solid5.MouseMove, _
        Ex_Solid4.MouseMove, Ex_Solid3.MouseMove, Ex_Solid2.MouseMove, Ex_Solid1.MouseMove, Ex_Solid0.MouseMove, _
        Ex_FullHeightSolid1.MouseMove, Ex_FullHeightSolid0.MouseMove, _
        Ex_Metal37.MouseMove, Ex_Metal8.MouseMove, Ex_Metal7.MouseMove, Ex_Metal6.MouseMove, Ex_Metal5.MouseMove, _
        Ex_Metal4.MouseMove, Ex_Metal3.MouseMove, Ex_Metal2.MouseMove, Ex_Metal1.MouseMove, Ex_Metal0.MouseMove, _
        Ex_MetalPowerL4.MouseMove, Ex_MetalPowerL27.MouseMove, Ex_MetalPowerL2.MouseMove, Ex_MetalPowerL1.MouseMove, Ex_MetalPowerL0.MouseMove, _
        Ex_MetalPowerIntL4.MouseMove, Ex_MetalPowerIntL3.MouseMove, Ex_MetalPowerIntL2.MouseMove, Ex_MetalPowerIntL1.MouseMove, Ex_MetalPowerIntL0.MouseMove, _
        Ex_TackD6.MouseMove, Ex_TackD5.MouseMove, Ex_TackD4.MouseMove, Ex_TackD3.MouseMove, Ex_TackD2.MouseMove, Ex_TackD1.MouseMove, Ex_TackD0.MouseMove, _
        Ex_TackL9.MouseMove, Ex_TackL8.MouseMove, Ex_TackL7.MouseMove, Ex_TackL6.MouseMove, Ex_TackL5.MouseMove, _
        Ex_TackL4.MouseMove, Ex_TackL3.MouseMove, Ex_TackL2.MouseMove, Ex_TackL1.MouseMove, Ex_TackL0.MouseMove, _
        Ex_MetalA27.MouseMove, Ex_TackPowerIntA21.MouseMove, EX_SolidPowerUAE21.MouseMove, Ex_SolidPowerIntA21.MouseMove, Ex_FBaseFeedA0.MouseMove, _
        Ex_MetalA6.MouseMove, Ex_MetalPowerIntA22.MouseMove, Ex_MetalPowerIntA21.MouseMove, Ex_SolidA27.MouseMove, Ex_SolidA6.MouseMove, _
        Ex_SolidA21.MouseMove, Ex_MetalA21.MouseMove, Ex_TackPowerInt35.MouseMove, EX_SolidPowerUAE27.MouseMove, Ex_SolidPowerIntA27.MouseMove, _
        Ex_MetalPowerA27.MouseMove, Ex_SolidA28.MouseMove, Ex_MetalPowerA28.MouseMove, Ex_MetalPowerA22.MouseMove, Ex_TackPowerIntA28.MouseMove, _
        Ex_TackPowerIntA22.MouseMove, Ex_MetalA28.MouseMove, Ex_MetalA22.MouseMove, Ex_SolidA41.MouseMove, EX_SolidPowerUAE28.MouseMove, _
        EX_SolidPowerUAE22.MouseMove, Ex_SolidPowerIntA28.MouseMove, Ex_SolidPowerIntA22.MouseMove, Ex_Metal27.MouseMove, Ex_MetalA35.MouseMove, _
        Ex_Solid27.MouseMove, Ex_SolidA35.MouseMove, Ex_SolidA22.MouseMove, Ex_TackA35.MouseMove, Ex_TackA22.MouseMove, _
        Ex_TackA21.MouseMove, Ex_TackA6.MouseMove, Ex_TackL27.MouseMove, Ex_MetalPowerA21.MouseMove, Ex_MetalPowerIntA28.MouseMove, _
        Ex_MetalPowerIntA27.MouseMove, Ex_MetalPowerL28.MouseMove, Ex_MetalPowerIntL27.MouseMove, Ex_MetalPowerIntL21.MouseMove, Ex_MetalPowerL21.MouseMove, _
        Ex_Metal21.MouseMove, Ex_TackL21.MouseMove, Ex_SolidPowerD27.MouseMove, Ex_SolidPowerD21.MouseMove, Ex_SolidPowerIntD27.MouseMove, _
        Ex_SolidPowerIntD21.MouseMove, Ex_Solid21.MouseMove, Ex_TackPowerIntL27.MouseMove, Ex_TackPowerIntL21.MouseMove, Ex_TackPowerL21.MouseMove, _
        Ex_TackPowerL27.MouseMove, Ex_TackPowerA22.MouseMove, Ex_TackPowerA35.MouseMove, Ex_TackPowerA28.MouseMove, Ex_TackPowerA21.MouseMove, _
        Ex_MBaseFeedA0.MouseMove, Ex_StretchSolid41.MouseMove, Ex_StretchSolid35.MouseMove, Ex_StretchSolid21.MouseMove, Ex_StretchSolid27.MouseMove, _
        Ex_StretchSolid28.MouseMove, Ex_StretchSolid22.MouseMove, Ex_StretchSolid6.MouseMove, Ex_StretchSolidA35.MouseMove, Ex_StretchSolidA41.MouseMove, _
        Ex_StretchSolidA22.MouseMove, Ex_StretchSolidA28.MouseMove, Ex_StretchSolidA21.MouseMove, Ex_StretchSolidA27.MouseMove, Ex_StretchSolidA6.MouseMove, _
        Ex_SolidPowerD35.MouseMove, Ex_TackPowerL35.MouseMove, Ex_TackPowerL41.MouseMove, Ex_MetalPowerL35.MouseMove, Ex_SolidPowerD41.MouseMove, _
        Ex_Metal35.MouseMove, Ex_TackL35.MouseMove, Ex_TackL41.MouseMove, Ex_SingleGlazedL4_1.MouseMove

        ' The drag goes to TileMouseMove with the index stored in mTileInfo.IntcurrentTile, not
        ' with the sender. The moved tile is therefore whatever the current-tile record names.
        If Dragging Then
            TileMouseMove(mTileInfo.IntcurrentTile)
        Else
            ' Without a drag, hovering shows cCursors.customCursors(1). In runcatalog mode the
            ' default cursor stays, matching the MouseDown handlers, which ignore presses then.
            If runcatalog Then Me.Cursor = Cursors.Default Else Me.Cursor = cCursors.customCursors(1)
        End If

    End Sub

    ''' <summary>
    ''' Because of mouse capture, the button release arrives at the control where the drag began, so
    ''' this is where a palette drag ends. A control missing from this list can begin a drag that
    ''' this handler never drops.
    ''' </summary>
    Private Sub Ex_Base_Fascias1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Ex_TackPowerL4.MouseUp, Ex_TackPowerL3.MouseUp, Ex_TackPowerL2.MouseUp, Ex_TackPowerL1.MouseUp, Ex_TackPowerL0.MouseUp, _
        Ex_TackPowerIntL4.MouseUp, Ex_TackPowerIntL3.MouseUp, Ex_TackPowerIntL2.MouseUp, Ex_TackPowerIntL1.MouseUp, Ex_TackPowerIntL0.MouseUp, _
        Ex_AccessoryD0.MouseUp, Ex_AccessoryL2.MouseUp, Ex_AccessoryL1.MouseUp, Ex_AccessoryL0.MouseUp, _
        Ex_SolidPowerD4.MouseUp, Ex_SolidPowerD3.MouseUp, Ex_SolidPowerD2.MouseUp, Ex_SolidPowerD1.MouseUp, Ex_SolidPowerD0.MouseUp, _
        Ex_SolidPowerIntD4.MouseUp, Ex_SolidPowerIntD3.MouseUp, Ex_SolidPowerIntD2.MouseUp, Ex_SolidPowerIntD1.MouseUp, Ex_SolidPowerIntD0.MouseUp, _
        Ex_MBaseFeedL0.MouseUp, Ex_FBaseFeedL0.MouseUp, _
        Ex_SingleGlazedD2.MouseUp, Ex_SingleGlazedD5.MouseUp, Ex_SingleGlazedD4.MouseUp, Ex_SingleGlazedD3.MouseUp, Ex_SingleGlazedD1.MouseUp, Ex_SingleGlazedD0.MouseUp, _
        Ex_DoubleGlazedD2.MouseUp, Ex_DoubleGlazedD5.MouseUp, Ex_DoubleGlazedD4.MouseUp, Ex_DoubleGlazedD3.MouseUp, Ex_DoubleGlazedD1.MouseUp, Ex_DoubleGlazedD0.MouseUp, _
        Ex_SingleGlazedL2.MouseUp, Ex_SingleGlazedL5.MouseUp, Ex_SingleGlazedL3.MouseUp, Ex_SingleGlazedL1.MouseUp, Ex_SingleGlazedL0.MouseUp, _
        Ex_DoubleGlazedL2.MouseUp, Ex_DoubleGlazedL5.MouseUp, Ex_DoubleGlazedL4.MouseUp, Ex_DoubleGlazedL3.MouseUp, Ex_DoubleGlazedL1.MouseUp, Ex_DoubleGlazedL0.MouseUp, _
        Ex_WhiteboardD3.MouseUp, Ex_WhiteboardD2.MouseUp, Ex_WhiteboardD1.MouseUp, Ex_WhiteboardD0.MouseUp, _
        Ex_WhiteboardL3.MouseUp, Ex_WhiteboardL2.MouseUp, Ex_WhiteboardL1.MouseUp, Ex_WhiteboardL0.MouseUp, _
        Ex_Solid9.MouseUp, Ex_Solid8.MouseUp, Ex_Solid7.MouseUp, Ex_Solid6.MouseUp, Ex_Solid5.MouseUp, _
        Ex_Solid4.MouseUp, Ex_Solid3.MouseUp, Ex_Solid2.MouseUp, Ex_Solid1.MouseUp, Ex_Solid0.MouseUp, _
        Ex_FullHeightSolid1.MouseUp, Ex_FullHeightSolid0.MouseUp, _
        Ex_Metal37.MouseUp, Ex_Metal8.MouseUp, Ex_Metal7.MouseUp, Ex_Metal6.MouseUp, Ex_Metal5.MouseUp, _
        Ex_Metal4.MouseUp, Ex_Metal3.MouseUp, Ex_Metal2.MouseUp, Ex_Metal1.MouseUp, Ex_Metal0.MouseUp, _
        Ex_MetalPowerL4.MouseUp, Ex_MetalPowerL27.MouseUp, Ex_MetalPowerL2.MouseUp, Ex_MetalPowerL1.MouseUp, Ex_MetalPowerL0.MouseUp, _
        Ex_MetalPowerIntL4.MouseUp, Ex_MetalPowerIntL3.MouseUp, Ex_MetalPowerIntL2.MouseUp, Ex_MetalPowerIntL1.MouseUp, Ex_MetalPowerIntL0.MouseUp, _
        Ex_TackD6.MouseUp, Ex_TackD5.MouseUp, Ex_TackD4.MouseUp, Ex_TackD3.MouseUp, Ex_TackD2.MouseUp, Ex_TackD1.MouseUp, Ex_TackD0.MouseUp, _
        Ex_TackL9.MouseUp, Ex_TackL8.MouseUp, Ex_TackL7.MouseUp, Ex_TackL6.MouseUp, Ex_TackL5.MouseUp, _
        Ex_TackL4.MouseUp, Ex_TackL3.MouseUp, Ex_TackL2.MouseUp, Ex_TackL1.MouseUp, Ex_TackL0.MouseUp, _
        Ex_MetalA27.MouseUp, Ex_TackPowerIntA21.MouseUp, EX_SolidPowerUAE21.MouseUp, Ex_SolidPowerIntA21.MouseUp, Ex_FBaseFeedA0.MouseUp, _
        Ex_MetalA6.MouseUp, Ex_MetalPowerIntA22.MouseUp, Ex_MetalPowerIntA21.MouseUp, Ex_SolidA27.MouseUp, Ex_SolidA6.MouseUp, _
        Ex_SolidA21.MouseUp, Ex_MetalA21.MouseUp, Ex_TackPowerInt35.MouseUp, EX_SolidPowerUAE27.MouseUp, Ex_SolidPowerIntA27.MouseUp, _
        Ex_MetalPowerA27.MouseUp, Ex_SolidA28.MouseUp, Ex_MetalPowerA28.MouseUp, Ex_MetalPowerA22.MouseUp, Ex_TackPowerIntA28.MouseUp, _
        Ex_TackPowerIntA22.MouseUp, Ex_MetalA28.MouseUp, Ex_MetalA22.MouseUp, Ex_SolidA41.MouseUp, EX_SolidPowerUAE28.MouseUp, _
        EX_SolidPowerUAE22.MouseUp, Ex_SolidPowerIntA28.MouseUp, Ex_SolidPowerIntA22.MouseUp, Ex_Metal27.MouseUp, Ex_MetalA35.MouseUp, _
        Ex_Solid27.MouseUp, Ex_SolidA35.MouseUp, Ex_SolidA22.MouseUp, Ex_TackA35.MouseUp, Ex_TackA22.MouseUp, _
        Ex_TackA21.MouseUp, Ex_TackA6.MouseUp, Ex_TackL27.MouseUp, Ex_MetalPowerA21.MouseUp, Ex_MetalPowerIntA28.MouseUp, _
        Ex_MetalPowerIntA27.MouseUp, Ex_MetalPowerL28.MouseUp, Ex_MetalPowerIntL27.MouseUp, Ex_MetalPowerIntL21.MouseUp, Ex_MetalPowerL21.MouseUp, _
        Ex_Metal21.MouseUp, Ex_TackL21.MouseUp, Ex_SolidPowerD27.MouseUp, Ex_SolidPowerD21.MouseUp, Ex_SolidPowerIntD27.MouseUp, _
        Ex_SolidPowerIntD21.MouseUp, Ex_Solid21.MouseUp, Ex_TackPowerIntL27.MouseUp, Ex_TackPowerIntL21.MouseUp, Ex_TackPowerL21.MouseUp, _
        Ex_TackPowerA22.MouseUp, Ex_TackPowerA35.MouseUp, Ex_TackPowerA28.MouseUp, Ex_TackPowerA21.MouseUp, _
        Ex_MBaseFeedA0.MouseUp, Ex_StretchSolid41.MouseUp, Ex_StretchSolid35.MouseUp, Ex_StretchSolid21.MouseUp, Ex_StretchSolid27.MouseUp, _
        Ex_StretchSolid28.MouseUp, Ex_StretchSolid22.MouseUp, Ex_StretchSolid6.MouseUp, Ex_StretchSolidA35.MouseUp, Ex_StretchSolidA41.MouseUp, _
        Ex_StretchSolidA22.MouseUp, Ex_StretchSolidA28.MouseUp, Ex_StretchSolidA21.MouseUp, Ex_StretchSolidA27.MouseUp, Ex_StretchSolidA6.MouseUp, _
        Ex_SolidPowerD35.MouseUp, Ex_TackPowerL35.MouseUp, Ex_TackPowerL41.MouseUp, Ex_MetalPowerL35.MouseUp, Ex_SolidPowerD41.MouseUp, _
        Ex_Metal35.MouseUp, Ex_TackL35.MouseUp, Ex_TackL41.MouseUp, Ex_TackPowerL27.MouseUp, Ex_SingleGlazedL4_1.MouseUp

        ' TileMouseUp finishes the drag of the current tile. When Dragging is False, a release
        ' does nothing here.
        If Dragging Then TileMouseUp(mTileInfo.IntcurrentTile, False)

    End Sub

#End Region

#Region "Menu: Files"

    ''' <summary>
    ''' Close raises the form's usual FormClosing and FormClosed events.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Menu: LED Format"
    ''' <summary>
    ''' The check mark is toggled in code and mirrored into bool_Tag4, then written to
    ''' My.Settings.Tag4. Save is called at once, so the value is stored in user settings as soon as
    ''' the item is clicked.
    ''' </summary>
    Private Sub mnuSIFTag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSIFTag4.Click
        mnuSIFTag4.Checked = Not mnuSIFTag4.Checked

        bool_Tag4 = mnuSIFTag4.Checked

        My.Settings.Tag4 = bool_Tag4
        My.Settings.Save()

    End Sub

#End Region

#Region "Menu: Clear All"
    ''' <summary>
    ''' Menu items reach Menu_Click by a string key, so each key here must match a Case label there
    ''' exactly. A key with no matching Case does nothing.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Menu_Click("New")
    End Sub

#End Region

#Region "Menu: Graphic"
    Private Sub mnuGraphic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGraphic.Click
        Menu_Click("Graph")
    End Sub

#End Region

#Region "Menu: Part Numbers"
    Private Sub mnuPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPN.Click
        Menu_Click("PN")

    End Sub

#End Region

    ''' <summary>
    ''' Central dispatcher keyed by string. Each view toggle flips its Boolean flag and then calls
    ''' the routine that applies it. "New" clears the form, "Open" loads a .pty file, and
    ''' "Elevations" sends a command to the running COM application. Any other key falls through
    ''' with no action.
    ''' </summary>
    Private Sub Menu_Click(ByVal mnuName As String)


        Select Case mnuName

            Case "Open"
                ' The stream is opened only to confirm that the chosen file can be opened.
                ' Load_PTY receives the file name, not the stream.
                Dim wStream As IO.Stream
                Dim wOpen As New OpenFileDialog
                With wOpen
                    .DefaultExt = "pty"
                    .Title = "Open PTY File"
                    .FileName = ""
                    .Filter = "pty files (*.pty)|*.pty|All files (*.*)|*.*"
                    ' The dialog starts in strTheProjectPath, the same folder that mnuPath_Click
                    ' passes to cmm.ShowProjectPath.
                    .InitialDirectory = strTheProjectPath
                    If .ShowDialog = DialogResult.OK Then
                        Dim i As Integer
                        ' The name must contain ".pty". Files picked through the "All files"
                        ' filter that lack it are skipped with no message.
                        If InStrRev(.FileName, ".pty") > 0 Then

                            ' OpenFileDialog.OpenFile opens the selected file read-only. A Nothing
                            ' result skips loading entirely.
                            wStream = wOpen.OpenFile
                            If Not wStream Is Nothing Then
                                ' If Load_PTY succeeds, the panel type name is cut from the file
                                ' name and shown. If it fails, SelectedListIndex is reset to 0 and
                                ' strPanelTypeName keeps its earlier value.
                                If Load_PTY(.FileName) Then
                                    i = InStrRev(.FileName.Replace("/", "\"), "\")
                                    ' InStrRev gives the 1-based position of the last "\" (or "/"), which
                                    ' as a 0-based start index is the first character after it.
                                    ' The length subtracts 4 so the ".pty" extension is dropped.
                                    ' Example: "C:\p\AB.pty" has length 11 and its last "\" at 5,
                                    ' so this takes 11-5-4 = 2 characters from index 5, giving
                                    ' "AB". This assumes the name ends with the four-character
                                    ' extension.
                                    If i > 0 Then strPanelTypeName = New String(.FileName.ToCharArray(i, .FileName.Length - i - 4))
                                    ' PicturePanelType runs after strPanelTypeName is assigned, so
                                    ' it works with the newly loaded name.
                                    Call PicturePanelType()
                                Else
                                    SelectedListIndex = 0
                                End If
                                ' The probe stream is closed after Load_PTY returns, on both the
                                ' success and the failure path.
                                wStream.Close()
                            End If

                        End If


                    End If
                End With

            Case "PN"

                ' The flag is flipped before ViewPN runs, so ViewPN applies the new state. The
                ' "Graph", "OnTop" and "StatusBar" cases follow the same order.
                boolViewPartNumber = Not boolViewPartNumber
                ViewPN()
            Case "Graph"

                boolViewImgOnTile = Not boolViewImgOnTile
                ViewImg()

            Case "New"


                ' ClearAll resets the design, frame and labels but leaves placed palette tiles to
                ' mnuClearAll.
                Call ClearAll()

            Case "OnTop"


                ' AllWaysOnTop applies the flipped boolAlwaysOnTop. mnuPath_Click also reapplies
                ' this flag to TopMost after its dialog.
                boolAlwaysOnTop = Not boolAlwaysOnTop

                Call AllWaysOnTop()


            Case "StatusBar"

                boolViewStatusBar = Not boolViewStatusBar

                Call ViewStatusbar()

            Case "Help"


            Case "Elevations"
                ' This is the only case here that reaches outside the form, through COM in
                ' PlaceElevationSymbol.
                Call PlaceElevationSymbol()

        End Select

    End Sub
    ''' <summary>
    ''' Adds an Elevations item to the View menu and an "Elev" button to the toolbar. Each is
    ''' guarded by a ContainsKey check on the Items collection named in its If. The menu item's
    ''' Click is wired through a lambda to Menu_Click("Elevations").
    ''' </summary>
    Private Sub EnsureElevationActions()
        If Not mnuMain.Items.ContainsKey("mnuElevations") Then
            Dim t As New ToolStripMenuItem("Elevations")
            t.Name = "mnuElevations"
            ' The lambda ignores its sender and event arguments and always sends the "Elevations"
            ' key.
            AddHandler t.Click, Sub(sender, e) Menu_Click("Elevations")

            mnuView.DropDownItems.Add(t)
        End If


        'toolbar
        If Not MnuToolBar.Items.ContainsKey("btElevations") Then
            Dim btn As New ToolStripButton("Elev")
            btn.Name = "btElevations"
            ' The Tag holds the same key string that Menu_Click uses for this action.
            btn.Tag = "Elevations"
            btn.DisplayStyle = ToolStripItemDisplayStyle.Text
            btn.ToolTipText = "Place elevation symbol"
            ' Index Count - 1 puts the button just before the toolbar's last item. With 6 items it
            ' goes to index 5, and the former last item moves to 6. Math.Max keeps the index at 0
            ' on an empty toolbar, where Count - 1 would be -1 and Insert would throw.
            MnuToolBar.Items.Insert(Math.Max(0, MnuToolBar.Items.Count - 1), btn)
        End If
    End Sub
    ''' <summary>
    ''' Needs a panel type name and a successful save before anything is sent. Any exception from
    ''' the COM lookup or the command lands in the Catch and is shown in a message box titled
    ''' STITLE, so the form keeps running.
    ''' </summary>
    Private Sub PlaceElevationSymbol()
        Try
            ' With no panel type name, a red status message is shown. Return then leaves the
            ' method from inside the Try, so nothing is saved or sent.
            If strPanelTypeName = "" Then
                Status_Text_Icon("Please select or save a panel type first.", My.Resources.Button_Red)
                Return
            End If

            ' SaveFiles(False) must return True. On False the method exits before any COM work, so
            ' the command never refers to an unsaved type.
            If Not SaveFiles(False) Then Exit Sub

            Dim elevSymbol As String
            elevSymbol = strPanelTypeName
            elevSymbol = elevSymbol & "_ELE"
            ' For panel type "AB" this builds "PPN AB_ELE N" followed by a carriage return. The
            ' trailing vbCr completes the command the way pressing Enter would at the host's
            ' command line.
            Dim command1 As String = "PPN " & elevSymbol & " N" & vbCr

            Dim documentActions As Object
            ' GetObject with Nothing as the path attaches to an already running instance
            ' registered under that ProgID. If none is running it throws, and the Catch reports
            ' it. documentActions is typed Object, so ActiveDocument and SendCommand are resolved
            ' late, at run time.
            documentActions = GetObject(Nothing, "AutoCAD.Application").ActiveDocument

            documentActions.SendCommand(command1)
            ' The green status message appears only after SendCommand returns without throwing.
            Status_Text_Icon("Placing elevation symbol: " & elevSymbol, My.Resources.Button_Green)

        Catch ex As Exception
            MsgBox("Unable to place elevation symbol." & vbCr & ex.Message, MsgBoxStyle.Information, STITLE)

        End Try

    End Sub
    ''' <summary>
    ''' Returns the form to an empty design. It clears the frame and its options first, then resets
    ''' the heights of panels 0 and 1 and panel 0's type, zeroes the height labels, clears the type
    ''' selection, removes context menus, resets the specials item and repaints the design area.
    ''' </summary>
    Private Sub ClearAll()
        Call ClearFrame()
        Call ClearFrameOPtions()

        ' Panel 0 gets PH_29 and panel 1 gets PH_0. These are the same two cPanel entries that
        ' FoundAddOn and the remove-top handlers read.
        cPanel(0).pHeight = cTDIPanel.PanelHeights.PH_29
        cPanel(1).pHeight = cTDIPanel.PanelHeights.PH_0
        cPanel(0).Type = cTDIPanel.PanelTypes.PT_None

        ' The labels are reset as text directly, not recomputed from the panels.
        lblTotalHeight.Text = "000"
        lblBaseHeight.Text = "00"
        lblAddOnHeight.Text = "00"
        lblNumberOfAddOn.Text = "(0)"
        typeChanged = False

        cboTypes.Text = ""
        pnlType.Visible = False
        ' Removing the context menus from pnlType and pnlDesign means right-clicking either panel
        ' shows no menu after a clear.
        pnlType.ContextMenuStrip = Nothing


        pnlDesign.ContextMenuStrip = Nothing

        ' The specials width string is emptied and MakeSpecialItem set to None, so no special item
        ' remains pending after the clear.
        mSelriliaSpecials._specialWidth = ""
        mSelriliaSpecials.MakeSpecialItem = JalmeVo.v8.cSelriliaSpecials.TekSpecialItems.None

        ' Refresh repaints pnlDesign immediately rather than waiting for the next paint message.
        pnlDesign.Refresh()

        Me.Cursor = Cursors.Default
    End Sub

#Region "Menu: Project Path"
    Private Sub mnuPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPath.Click
        ' strTheProjectPath is the same field the Open dialog in Menu_Click uses as its
        ' InitialDirectory.
        cmm.ShowProjectPath(strTheProjectPath)
        ' After the path dialog the form's topmost state follows boolAlwaysOnTop again.
        Me.TopMost = boolAlwaysOnTop
    End Sub

#End Region

#Region "Menu: Windows"
    Private Sub mnuOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOnTop.Click
        ' Goes through Menu_Click, which flips boolAlwaysOnTop and then calls AllWaysOnTop.
        Menu_Click("OnTop")
    End Sub

#End Region

#Region "Menu: Help"
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Menu_Click("Help")
    End Sub

#End Region

#Region "Menu: StatusBar"
    Private Sub mnuStatusbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStatusbar.Click
        ' The "StatusBar" key flips boolViewStatusBar and then calls ViewStatusbar.
        Menu_Click("StatusBar")
    End Sub

#End Region

#Region "Menu: ShowTip"
    ''' <summary>
    ''' Unlike the other view toggles, this one does not go through Menu_Click. It flips
    ''' boolViewTips itself and then lets ShowTips apply it.
    ''' </summary>
    Private Sub mnuShowTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowTip.Click
        boolViewTips = Not boolViewTips
        ShowTips()
    End Sub
#End Region

#Region "Menu: SIF Tag 5 - Side Board Level"
    Private Sub mnuSIFTag5SideLevel_Click(sender As Object, e As EventArgs) Handles mnuSIFTag5SideLevel.Click
        ' Both SIF Tag 5 items share sifOption_Color. This item passes False and the Color item
        ' below passes True.
        sifOption_Color(False)
    End Sub

#End Region

#Region "Menu: SIF Tag 5 - Color"
    Private Sub mnuSIFTag5Color_Click(sender As Object, e As EventArgs) Handles mnuSIFTag5Color.Click
        sifOption_Color(True)
    End Sub

#End Region

#Region "Menu: Flattened Format"
    Private Sub mnuExpened_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlattened.Click
        ' This handler is bound to mnuFlattened. Switching to Flattened applies at once with no
        ' confirmation, unlike the Panel Matrix item.
        SetFormatSwitch(True)
    End Sub

#End Region

#Region "Menu: Panel Matrix Format"
    Private Sub mnuPanelMatrix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPanelMatrix.Click

        ' The prompt appears only when Panel Matrix is not already checked. Clicking it while
        ' checked does nothing.
        If Not mnuPanelMatrix.Checked = True Then
            ' The box offers Yes, No and Cancel. Only Yes switches the format; No and Cancel both
            ' leave it unchanged.
            If MsgBox("Attention:" & vbCr & _
                      "Effective Sept. 1, 2012, you must use the new Selrilia Flattened SIF for all orders transmitted to Selrilia." & vbCr & _
                      "Please contact Project Matrix help desk or your Selrilia Order Entry Representative for assistance." & vbCr & vbCr & _
                      "Are you sure you want to switch panel format from 'Flattened' to 'Panel Matrix'?", _
                MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information, "Panel Design") = MsgBoxResult.Yes Then
                SetFormatSwitch(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the Flattened flag of cPanel(index) into boolFlattened and My.Settings.Flattened,
    ''' then saves the settings. The stored value is read from the panel, not passed in, so it
    ''' reflects whatever SetFormatSwitch just assigned.
    ''' </summary>
    Private Sub SwitchBaseFrameOptions(ByVal index As Integer)
        With cPanel(index)
            Dim _Flattened As Boolean = .Flattened
            boolFlattened = .Flattened
            My.Settings.Flattened = .Flattened
            My.Settings.Save()

        End With
    End Sub
    ''' <summary>
    ''' Sets the format on the base panel found by BaseFormIndex and on its visible add-ons. It then
    ''' keeps the two menu check marks and the status text in step and persists the choice.
    ''' </summary>
    Private Sub SetFormatSwitch(ByVal _Flattened As Boolean)


        Dim index As Integer = BaseFormIndex()
        With cPanel(index)
            .Flattened = _Flattened
            If .StackOnCount > 0 Then
                ' The loop runs from index + 1 up to StackOnCount. With the base at 0 and
                ' StackOnCount 2, it updates panels 1 and 2. Hidden panels in that range keep
                ' their old flag.
                For pp As Integer = index + 1 To .StackOnCount
                    If cPanel(pp).Visible Then
                        cPanel(pp).Flattened = .Flattened
                    End If

                Next
            End If

        End With

        ' The two menu items are kept mutually exclusive, and stbFormate names the active format.
        If _Flattened Then
            mnuFlattened.Checked = True
            mnuPanelMatrix.Checked = False
            stbFormate.Text = "Flattened (Mandatory)"
        Else
            mnuFlattened.Checked = False
            mnuPanelMatrix.Checked = True
            stbFormate.Text = "Panel Matrix"
        End If


        ' Runs last because it reads .Flattened back from the base panel updated above.
        SwitchBaseFrameOptions(index)
    End Sub
#End Region

#Region " Option Tag Check "
    ''' <summary>
    ''' Returns True when panel 0 has at least one stacked add-on. mnuOptions_DropDownOpened uses it
    ''' to enable the remove items.
    ''' </summary>
    Private Function FoundAddOn() As Boolean 'find if there are add on panel
        With cPanel(0)

            If .StackOnCount > 0 Then
                FoundAddOn = True
            Else
                FoundAddOn = False
            End If

        End With

    End Function

#End Region

#Region "Menu: Remove Addons from Frame"
#Region "Menu: Remove Top Addon"
    Private Sub mnuRemoveTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveTop.Click

        ' Passes StackOnCount as the add-on to remove. With the base at 0, that is the highest
        ' index the SetFormatSwitch loop reaches, so with two add-ons AddOn_Remove(2) is called.
        Call AddOn_Remove(cPanel(0).StackOnCount)
    End Sub
    Private Sub mnuCRemoveTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCRemoveTop.Click

        ' A second menu item with the same action as mnuRemoveTop.
        Call AddOn_Remove(cPanel(0).StackOnCount)
    End Sub
#End Region

#Region "Menu: Remove All Addons"
    Private Sub mnuRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveAll.Click
        ' RemoveAllAddOns is shared by both Remove All items.
        Call RemoveAllAddOns()
    End Sub
    Private Sub mnuCRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCRemoveAll.Click
        Call RemoveAllAddOns()
    End Sub
#End Region

#Region "Menu: Clear All Tile"
    Private Sub mnuClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearAll.Click

        ' The guard means ClearAllTiles runs only when CheckIfTilesPlaced reports at least one
        ' placed tile. Otherwise the click does nothing.
        If mTileInfo.CheckIfTilesPlaced() Then
            Call ClearAllTiles()
        End If

    End Sub
    Private Sub mnuCClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCClearAll.Click

        ' Same guard and action as mnuClearAll_Click, for the second Clear All item.
        If mTileInfo.CheckIfTilesPlaced() Then
            Call ClearAllTiles()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Recomputed every time the menu opens, so the items always reflect the current frame and
    ''' tiles. Nothing else in this file resets these Enabled states.
    ''' </summary>
    Private Sub mnuOptions_DropDownOpened(sender As Object, e As EventArgs) Handles mnuOptions.DropDownOpened

        'enable on/off option base on if there are any add-on on the frame
        If FoundAddOn() Then
            mnuRemoveTop.Enabled = True
            mnuRemoveAll.Enabled = True
        Else
            mnuRemoveTop.Enabled = False
            mnuRemoveAll.Enabled = False
        End If

        'enable on/off option base on if there are any panel on the temp spaces
        If mTileInfo.CheckIfTilesPlaced() Then
            mnuClearAll.Enabled = True
        Else
            mnuClearAll.Enabled = False
        End If


    End Sub
#End Region

#Region "Menu: Delete Tile: key 'Delete'"
    Private Sub mnuDeleteTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteTile.Click
        ' ClearTile removes the current tile first. CheckForStrays runs afterwards, so it checks
        ' the layout without that tile.
        Call ClearTile(mTileInfo.IntcurrentTile)
        Call CheckForStrays()
    End Sub
#End Region

#Region "Tile: popup menu - remove special"

    ''' <summary>
    ''' Every visibility and enabled state below is computed from cTile(mTileInfo.IntcurrentTile).
    ''' The current tile index must therefore name the right tile by the time the popup opens.
    ''' </summary>
    Private Sub mnuPopupTile_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuPopupTile.Opening
        With cTile(mTileInfo.IntcurrentTile)
            ' Remove Specials is enabled only for a tile whose Specials.special flag is set.
            If .Specials.special Then
                munRemoveSpecials.Enabled = True
            Else
                munRemoveSpecials.Enabled = False
            End If

            ' The power/comm option is shown for both the UNE… and the UAE… variant of each metal,
            ' solid and tackable power and power-int type, and of both base-feed types. Every
            ' other type hides it. The Or operators evaluate every comparison, which is harmless
            ' here.
            If .Type = TDIPAD.TileTypes.MetalPower_UNELCM Or
               .Type = TDIPAD.TileTypes.MetalPowerInt_UNELIM Or
               .Type = TDIPAD.TileTypes.SolidPower_UNECL Or .Type = TDIPAD.TileTypes.SolidPowerInt_UNEIL Or
               .Type = TDIPAD.TileTypes.TackablePower_UNELCF Or .Type = TDIPAD.TileTypes.TackablePowerInt_UNELIF Or
               .Type = TDIPAD.TileTypes.FabricBaseFeed_UNELFB Or .Type = TDIPAD.TileTypes.MetalBaseFeed_UNELMB Or
               .Type = TDIPAD.TileTypes.SolidPower_UAECL Or .Type = TDIPAD.TileTypes.SolidPowerInt_UAEIL Or
               .Type = TDIPAD.TileTypes.FabricBaseFeed_UAELFB Or .Type = TDIPAD.TileTypes.MetalBaseFeed_UAELMB Or
               .Type = TDIPAD.TileTypes.MetalPower_UAELCM Or
               .Type = TDIPAD.TileTypes.MetalPowerInt_UAELIM Or .Type = TDIPAD.TileTypes.TackablePower_UAELCF Or
               .Type = TDIPAD.TileTypes.TackablePowerInt_UAELIF Then
                mnuPowerCommOption.Visible = True
            Else
                mnuPowerCommOption.Visible = False
            End If

            ' Only WhiteboardL_UNEMB shows the tray option; WhiteboardD_UNEUWR tiles do not.
            If .Type = TDIPAD.TileTypes.WhiteboardL_UNEMB Then
                mnuWhiteboardTrayOption.Visible = True
            Else
                mnuWhiteboardTrayOption.Visible = False
            End If

            ' The stretch option appears only for the two StretchSolid types, the same ones the
            ' MouseDown handlers create with StrecthSides.L.
            If .Type = TDIPAD.TileTypes.StretchSolid_UAYSD Or .Type = TDIPAD.TileTypes.StretchSolid_UNYSD Then
                mnuSolidStretch.Visible = True
            Else
                mnuSolidStretch.Visible = False
            End If
        End With

    End Sub


#End Region

#Region "Menu:Matching tile"
    Private Sub mnuMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMatch.Click

        ' Both Match items call MatchInside2Outside with no arguments, so what it matches is
        ' decided by state it reads itself.
        MatchInside2Outside()

    End Sub
    Private Sub mnuCMatch_Click(sender As Object, e As EventArgs) Handles mnuCMatch.Click
        MatchInside2Outside()
    End Sub


#End Region


End Class
