' Mouse-down handlers for the form's tile PictureBoxes, each turning a left-click into one call to
' newTile_MouseDown. Every handler takes the same path: it drops any button other than the left
' one, drops clicks while mPanelBuilder.RunCatalog is true, then converts the clicked PictureBox's
' Tag text to an integer with cmm.ConvertStrToInt and passes it, the event args and a fixed set of
' tile attributes. Handlers differ only in those attributes: the TileTypes value, the pattern, the
' power or international power configuration, the whiteboard option and the power location. Every
' call here passes frame style N and None for glazing and tile finish. Which controls reach which
' handler is set only by each Handles clause, so a new tile control does nothing on click until it
' is added to one.
Imports WELVOVO.v8.TLEPAD

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Main Panel Highting"


#End Region

#Region "Infinity Series"

#End Region

#Region "Wood Series"
    ''' <summary>
    ''' Seven wood power controls share this handler; it asks for TileTypes.Wood_PowerComm with
    ''' PowerConfigurations.Power_Comm and PowerLocations.T, the same power and location pair most
    ''' power handlers in this file use.
    ''' </summary>
    Private Sub Ex_Wood_Power1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Wood_Power1.MouseDown, Ex_Wood_Power2.MouseDown, Ex_Wood_Power3.MouseDown, Ex_Wood_Power5.MouseDown, Ex_Wood_Power6.MouseDown, Ex_Wood_Power8.MouseDown, Ex_Wood_Power10.MouseDown
        ' VB's And does not short-circuit, so RunCatalog is read on every mouse-down whatever the
        ' button; a click is acted on only when it is the left button and the flag is False.
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            ' CType throws InvalidCastException if sender is not a PictureBox, and Tag.ToString
            ' throws NullReferenceException if the Tag was never set, so each control in the
            ' Handles list must be a PictureBox with a Tag. The converted Tag is the only value
            ' that varies per control, so two controls in one clause with equal Tags produce
            ' identical calls.
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Wood_PowerComm, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Internationai Series"
    ''' <summary>
    ''' Five international power controls are wired here; this is the only handler with a condition
    ''' beyond the button and RunCatalog tests.
    ''' </summary>
    Private Sub Ex_Internationai_Power1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Internationai_Power15.MouseDown, Ex_Internationai_Power21.MouseDown, Ex_Internationai_Power9.MouseDown, Ex_Internationai_Power24.MouseDown, Ex_Internationai_Power30.MouseDown
        ' When mDeclare.CatalogCode is "TQL" the whole handler does nothing, even for a left-click
        ' while RunCatalog is False; the catalog check runs before the button check, but with no
        ' effects in either test the order does not change the result.
        If mDeclare.CatalogCode <> "TQL" Then
            ' Same left-button and RunCatalog gate as the other handlers, reached only when the
            ' catalog code test above passed.
            If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
                ' This is the only call in this file with a non-None
                ' InternationalPowerConfigurations value, PowerCutOut_4_1Comm, paired with
                ' PowerConfigurations.None; every other power handler here does the reverse,
                ' passing a PowerConfigurations value with the international one set to None.
                newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.International_PowerComm, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.PowerCutOut_4_1Comm, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)

            End If
        End If
    End Sub
#End Region

#Region "Accessory"
    ''' <summary>
    ''' Three accessory controls; every attribute after the tile type is None, with
    ''' PowerLocations.N, so only TileTypes.Accessory and the Tag integer describe the tile.
    ''' </summary>
    Private Sub Ex_Accessory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Accessory0.MouseDown, Ex_Accessory2.MouseDown, Ex_Accessory3.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Accessory, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of Ex_Accessory_MouseDown for the CW accessory controls; the call is identical
    ''' except for TileTypes.Accessory_CW.
    ''' </summary>
    Private Sub Ex_Accessory_CW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Accessory_CW0.MouseDown, Ex_Accessory_CW2.MouseDown, Ex_Accessory_CW3.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Accessory_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub
#End Region

#Region "whiteboard"
    ''' <summary>
    ''' Whiteboard controls with a tray option: this call and its CW partner below are the two that
    ''' pass WhiteBoardOptions.NT, while the NOTray pair passes NN.
    ''' </summary>
    Private Sub Ex_Whiteboard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Whiteboard21.MouseDown, Ex_Whiteboard12.MouseDown, Ex_Whiteboard30.MouseDown, Ex_Whiteboard24.MouseDown, Ex_Whiteboard36.MouseDown, Ex_Whiteboard15.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Whiteboard, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.NT, PowerLocations.N)
        End If
    End Sub

    ''' <summary>
    ''' CW whiteboard controls are named Ex_Whiteboard_c2 through c10; the call matches
    ''' Ex_Whiteboard_MouseDown except for TileTypes.Whiteboard_CW, keeping WhiteBoardOptions.NT.
    ''' </summary>
    Private Sub Ex_Whiteboard_CW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Whiteboard_c2.MouseDown, Ex_Whiteboard_c3.MouseDown, Ex_Whiteboard_c5.MouseDown, Ex_Whiteboard_c6.MouseDown, Ex_Whiteboard_c8.MouseDown, Ex_Whiteboard_c10.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Whiteboard_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.NT, PowerLocations.N)
        End If
    End Sub
#End Region

#Region "WhiteboardNOTray"
    ''' <summary>
    ''' Passes the same TileTypes.Whiteboard as Ex_Whiteboard_MouseDown; only WhiteBoardOptions.NN
    ''' instead of NT tells the two groups of controls apart, so any code after newTile_MouseDown
    ''' that treats them differently has to read that option.
    ''' </summary>
    Private Sub Ex_WhiteboardNOTray_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_WhiteboardNO12.MouseDown, Ex_WhiteboardNO36.MouseDown, Ex_WhiteboardNO24.MouseDown, Ex_WhiteboardNO30.MouseDown, Ex_WhiteboardNO21.MouseDown, Ex_WhiteboardNO15.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Whiteboard, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.NN, PowerLocations.N)
        End If
    End Sub

    ''' <summary>
    ''' CW form of the NOTray group: TileTypes.Whiteboard_CW with WhiteBoardOptions.NN, mirroring
    ''' how Ex_Whiteboard_CW_MouseDown pairs Whiteboard_CW with NT.
    ''' </summary>
    Private Sub Ex_WhiteboardNOTray_CW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_WhiteboardNO_C2.MouseDown, Ex_WhiteboardNO_C3.MouseDown, Ex_WhiteboardNO_C5.MouseDown, Ex_WhiteboardNO_C6.MouseDown, Ex_WhiteboardNO_C8.MouseDown, Ex_WhiteboardNO_C10.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Whiteboard_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.NN, PowerLocations.N)
        End If
    End Sub
#End Region

#Region "Architectural"

    ''' <summary>
    ''' Nine architectural controls, listed out of numeric order, which has no effect on wiring. The
    ''' four architectural handlers in this file are the only ones passing a pattern other than
    ''' TilePatterns.None; each passes LargeDot.
    ''' </summary>
    Private Sub Ex_Architectural_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Architectural0.MouseDown, Ex_Architectural1.MouseDown, Ex_Architectural2.MouseDown, Ex_Architectural6.MouseDown, Ex_Architectural5.MouseDown, Ex_Architectural3.MouseDown, Ex_Architectural8.MouseDown, Ex_Architectural11.MouseDown, Ex_Architectural10.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Architectural, TilePatterns.LargeDot, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

    ''' <summary>
    ''' Corridor architectural controls, keeping TilePatterns.LargeDot but asking for
    ''' TileTypes.Architectural_Corridor; the rest of the arguments match
    ''' Ex_Architectural_MouseDown.
    ''' </summary>
    Private Sub Ex_Architectural_corridor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Architectural_corridor6.MouseDown, Ex_Architectural_corridor9.MouseDown, Ex_Architectural_corridor12.MouseDown, Ex_Architectural_corridor15.MouseDown, Ex_Architectural_corridor21.MouseDown, Ex_Architectural_corridor24.MouseDown, Ex_Architectural_corridor30.MouseDown, Ex_Architectural_corridor36.MouseDown, Ex_Architectural_corridor45.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Architectural_Corridor, TilePatterns.LargeDot, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Architectural Floor Flush"
    ''' <summary>
    ''' Four floor-flush architectural controls; same LargeDot pattern and no power, with
    ''' TileTypes.Architectural_FloorFlush as the only change from the plain architectural handler.
    ''' </summary>
    Private Sub Ex_Architectural_Floor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Architectural_Floor20.MouseDown, Ex_Architectural_Floor29.MouseDown, Ex_Architectural_Floor35.MouseDown, Ex_Architectural_Floor41.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Architectural_FloorFlush, TilePatterns.LargeDot, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Metal"

    ''' <summary>
    ''' Nine plain metal controls; no pattern, power or whiteboard option, and PowerLocations.N, so
    ''' TileTypes.Metal and the Tag integer are all that reach newTile_MouseDown.
    ''' </summary>
    Private Sub ex_Metal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Metal0.MouseDown, ex_Metal1.MouseDown, ex_Metal2.MouseDown, ex_Metal3.MouseDown, ex_Metal5.MouseDown, ex_Metal6.MouseDown, ex_Metal8.MouseDown, ex_Metal10.MouseDown, ex_Metal12.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Metal Power Floor Flush"
    ''' <summary>
    ''' The method name ends in 29, but the controls wired to it are Floorflush4, 7, 9, 11 and 14;
    ''' the Handles clause, not the name, decides what it serves. Passes Power_Comm with
    ''' PowerLocations.T.
    ''' </summary>
    Private Sub Ex_Metal_Power_Floorflush29_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Metal_Power_Floorflush7.MouseDown, Ex_Metal_Power_Floorflush4.MouseDown, Ex_Metal_Power_Floorflush9.MouseDown, Ex_Metal_Power_Floorflush11.MouseDown, Ex_Metal_Power_Floorflush14.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_PowerComm_FloorFlush, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
    ''' <summary>
    ''' CW partner of the metal power floor-flush handler, again named with 29 while handling the
    ''' CW4 to CW14 controls; only the tile type differs from the handler above.
    ''' </summary>
    Private Sub Ex_Metal_Power_FloorflushCW29_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Metal_Power_Floorflush_CW7.MouseDown, Ex_Metal_Power_Floorflush_CW4.MouseDown, Ex_Metal_Power_Floorflush_CW9.MouseDown, Ex_Metal_Power_Floorflush_CW11.MouseDown, Ex_Metal_Power_Floorflush_CW14.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_PowerComm_FloorFlush_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
#End Region
#Region "Metal Corridor"

    ''' <summary>
    ''' Although named for the corridor, this handler is wired to the ex_Metal_CW controls and asks
    ''' for TileTypes.Metal_Corridor, with the same no-power arguments as ex_Metal_MouseDown.
    ''' </summary>
    Private Sub ex_MetalCorridor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Metal_CW0.MouseDown, ex_Metal_CW1.MouseDown, ex_Metal_CW2.MouseDown, ex_Metal_CW3.MouseDown, ex_Metal_CW5.MouseDown, ex_Metal_CW6.MouseDown, ex_Metal_CW8.MouseDown, ex_Metal_CW10.MouseDown, ex_Metal_CW12.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_Corridor, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Metal Floor Flush"

    ''' <summary>
    ''' Five metal floor-flush controls; a no-power call differing from ex_Metal_MouseDown only in
    ''' TileTypes.Metal_FloorFlush.
    ''' </summary>
    Private Sub ex_Metal_FS4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Metal_FS7.MouseDown, ex_Metal_FS11.MouseDown, ex_Metal_FS14.MouseDown, ex_Metal_FS4.MouseDown, ex_Metal_FS9.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_FloorFlush, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub


#End Region

#Region "Metal Power"

    ''' <summary>
    ''' Seven metal power controls; TileTypes.Metal_PowerComm with Power_Comm and PowerLocations.T,
    ''' the same power arguments as the wood power handler.
    ''' </summary>
    Private Sub ex_Metal_Power1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Metal_Power1.MouseDown, ex_Metal_Power10.MouseDown, ex_Metal_Power2.MouseDown, ex_Metal_Power3.MouseDown, ex_Metal_Power5.MouseDown, ex_Metal_Power6.MouseDown, ex_Metal_Power8.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_PowerComm, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

    ''' <summary>
    ''' CW counterpart of ex_Metal_Power1_MouseDown with matching control suffixes 1 to 10; only
    ''' TileTypes.Metal_PowerComm_CW differs.
    ''' </summary>
    Private Sub ex_Metal_PowerCW1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Metal_Power_CW6.MouseDown, ex_Metal_Power_CW2.MouseDown, ex_Metal_Power_CW5.MouseDown, ex_Metal_Power_CW10.MouseDown, ex_Metal_Power_CW3.MouseDown, ex_Metal_Power_CW1.MouseDown, ex_Metal_Power_CW8.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_PowerComm_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
#End Region

#Region "Metal Floor Flush Corridor"

    ''' <summary>
    ''' Of the five controls wired here, ex_Metal_FC14 does not follow the FSC naming of the others;
    ''' renaming any of them in the designer means updating this clause, or clicks on that control
    ''' stop reaching the handler.
    ''' </summary>
    Private Sub ex_Metal_FSc4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Metal_FSC7.MouseDown, ex_Metal_FC14.MouseDown, ex_Metal_FSC4.MouseDown, ex_Metal_FSC9.MouseDown, ex_Metal_FSC11.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Metal_FloorFlush_Corridor, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub


#End Region

#Region "Architectural Floor Corridor"
    ''' <summary>
    ''' Floor-flush corridor architectural controls with the same four suffixes as the floor-flush
    ''' group; keeps TilePatterns.LargeDot like every architectural handler.
    ''' </summary>
    Private Sub Ex_ArchitecturalFloorCorridor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Arch_Floor_Corridor20.MouseDown, Ex_Arch_Floor_Corridor29.MouseDown, Ex_Arch_Floor_Corridor35.MouseDown, Ex_Arch_Floor_Corridor41.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Architectural_FloorFlush_Corridor, TilePatterns.LargeDot, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub


#End Region

#Region "Laminate"

    ''' <summary>
    ''' Ten laminate controls, including a size 15 that the metal group lacks; a no-power call with
    ''' TileTypes.Laminate.
    ''' </summary>
    Private Sub Ex_Laminate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_laminate0.MouseDown, Ex_laminate1.MouseDown, Ex_laminate2.MouseDown, Ex_laminate3.MouseDown, Ex_laminate5.MouseDown, Ex_laminate6.MouseDown, Ex_laminate8.MouseDown, Ex_laminate10.MouseDown, Ex_laminate12.MouseDown, Ex_laminate15.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

    ''' <summary>
    ''' CW laminate controls, with one control for each suffix of the plain laminate group; only
    ''' TileTypes.Laminate_CW differs in the call.
    ''' </summary>
    Private Sub Ex_Laminate_CW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_laminate_CW0.MouseDown, Ex_laminate_CW1.MouseDown, Ex_laminate_CW2.MouseDown, Ex_laminate_CW3.MouseDown, Ex_laminate_CW5.MouseDown, Ex_laminate_CW6.MouseDown, Ex_laminate_CW8.MouseDown, Ex_laminate_CW10.MouseDown, Ex_laminate_CW12.MouseDown, Ex_laminate_CW15.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Wood Floor Flush"
    ''' <summary>
    ''' Five wood floor-flush controls; a no-power call with PowerLocations.N, unlike the wood power
    ''' handlers, which pass T.
    ''' </summary>
    Private Sub Ex_Wood_FloorFlush14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Wood_FloorFlush4.MouseDown, Ex_Wood_FloorFlush7.MouseDown, Ex_Wood_FloorFlush9.MouseDown, Ex_Wood_FloorFlush11.MouseDown, Ex_Wood_FloorFlush14.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Wood_FloorFlush, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Wood Power Floor FLush"
    ''' <summary>
    ''' Wood power floor-flush controls; Power_Comm with PowerLocations.T and
    ''' TileTypes.Wood_PowerComm_FloorFlush.
    ''' </summary>
    Private Sub Ex_Wood_Power_FloorFlush4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Wood_Power_FloorFlush4.MouseDown, Ex_Wood_Power_FloorFlush7.MouseDown, Ex_Wood_Power_FloorFlush9.MouseDown, Ex_Wood_Power_FloorFlush11.MouseDown, Ex_Wood_Power_FloorFlush14.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Wood_PowerComm_FloorFlush, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
    ''' <summary>
    ''' CW partner of the wood power floor-flush handler; same suffixes and the same Power_Comm and
    ''' T arguments, with TileTypes.Wood_PowerComm_FloorFlush_CW.
    ''' </summary>
    Private Sub Ex_Wood_Power_FloorFlush_CW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Wood_Power_FloorFlush_CW4.MouseDown, Ex_Wood_Power_FloorFlush_CW7.MouseDown, Ex_Wood_Power_FloorFlush_CW14.MouseDown, Ex_Wood_Power_FloorFlush_CW9.MouseDown, Ex_Wood_Power_FloorFlush_CW11.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Wood_PowerComm_FloorFlush_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region
#Region "Louanate Power Floor Flush"
    ''' <summary>
    ''' Unlike its CW partner below, this call passes PowerConfigurations.Power rather than
    ''' Power_Comm, even though the tile type is Laminate_PowerComm_FloorFlush; code that branches
    ''' on the power configuration sees these two groups differently.
    ''' </summary>
    Private Sub Ex_LaminatePowerF4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_LaminatePowerF4.MouseDown, Ex_LaminatePowerF7.MouseDown, Ex_LaminatePowerF11.MouseDown, Ex_LaminatePowerF9.MouseDown, Ex_LaminatePowerF14.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_PowerComm_FloorFlush, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
    ''' <summary>
    ''' CW laminate power floor-flush controls with the FC prefix; passes Power_Comm with
    ''' TileTypes.Laminate_PowerComm_FloorFlush_CW.
    ''' </summary>
    Private Sub Ex_LaminatePowerFC4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_LaminatePowerFC4.MouseDown, Ex_LaminatePowerFC7.MouseDown, Ex_LaminatePowerFC11.MouseDown, Ex_LaminatePowerFC9.MouseDown, Ex_LaminatePowerFC14.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_PowerComm_FloorFlush_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
#End Region
#Region "Laminate Power"
    ''' <summary>
    ''' Seven laminate power controls; like the floor-flush handler above, it passes
    ''' PowerConfigurations.Power with TileTypes.Laminate_PowerComm, while the CW handler that
    ''' follows passes Power_Comm.
    ''' </summary>
    Private Sub Ex_LaminatePower10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_LaminatePower10.MouseDown, Ex_LaminatePower1.MouseDown, Ex_LaminatePower2.MouseDown, Ex_LaminatePower3.MouseDown, Ex_LaminatePower5.MouseDown, Ex_LaminatePower6.MouseDown, Ex_LaminatePower8.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_PowerComm, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
#End Region

#Region "Laminate Power CW"
    ''' <summary>
    ''' CW laminate power controls with the same seven suffixes; passes Power_Comm and
    ''' TileTypes.Laminate_PowerComm_CW, with PowerLocations.T.
    ''' </summary>
    Private Sub Ex_LaminatePowerCW10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_LaminatePowerCW1.MouseDown, Ex_LaminatePowerCW10.MouseDown, Ex_LaminatePowerCW2.MouseDown, Ex_LaminatePowerCW3.MouseDown, Ex_LaminatePowerCW5.MouseDown, Ex_LaminatePowerCW6.MouseDown, Ex_LaminatePowerCW8.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_PowerComm_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub
#End Region

#Region "Laminate FloorFlush"

    ''' <summary>
    ''' Five laminate floor-flush controls; a no-power call with PowerLocations.N and
    ''' TileTypes.Laminate_FloorFlush.
    ''' </summary>
    Private Sub Ex_Laminate_FloorFlush4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Laminate_FloorFlush14.MouseDown, Ex_Laminate_FloorFlush4.MouseDown, Ex_Laminate_FloorFlush7.MouseDown, Ex_Laminate_FloorFlush9.MouseDown, Ex_Laminate_FloorFlush11.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_FloorFlush, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

    ''' <summary>
    ''' CW laminate floor-flush controls; same arguments as the handler above apart from
    ''' TileTypes.Laminate_FloorFlush_CW.
    ''' </summary>
    Private Sub Ex_Laminate_FloorFlushCW4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ex_Laminate_FloorFlush_CW7.MouseDown, Ex_Laminate_FloorFlush_CW4.MouseDown, Ex_Laminate_FloorFlush_CW14.MouseDown, Ex_Laminate_FloorFlush_CW11.MouseDown, Ex_Laminate_FloorFlush_CW9.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Laminate_FloorFlush_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.None, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.N)
        End If
    End Sub

#End Region

#Region "Monolithic Power"

    ''' <summary>
    ''' Two monolithic controls, suffixes 10 and 12; TileTypes.Monolithic_Laminate_Power with
    ''' Power_Comm, whereas the CW laminate monolithic handler below passes Power.
    ''' </summary>
    Private Sub ex_Monolithic_A10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Monolithic_A12.MouseDown, ex_Monolithic_A10.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Laminate_Power, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Monolithic Laminate Power CW"

    ''' <summary>
    ''' CW monolithic laminate controls; passes PowerConfigurations.Power with
    ''' TileTypes.Monolithic_Laminate_Power_CW, differing in power configuration from its non-CW
    ''' partner.
    ''' </summary>
    Private Sub ex_Monolithic_ACW10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Monolithic_ACW10.MouseDown, ex_Monolithic_ACW12.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Laminate_Power_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Monolithic Power Metal"

    ''' <summary>
    ''' Monolithic metal power controls D10 and D12; Power_Comm with PowerLocations.T and
    ''' TileTypes.Monolithic_Metal_Power.
    ''' </summary>
    Private Sub ex_Monolithic_D10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Monolithic_D10.MouseDown, ex_Monolithic_D12.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Metal_Power, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Monolithic Power Metal CW"

    ''' <summary>
    ''' CW monolithic metal controls; unlike the laminate and wood monolithic pairs, both metal
    ''' handlers pass Power_Comm, here with TileTypes.Monolithic_Metal_Power_CW.
    ''' </summary>
    Private Sub ex_Monolithic_DCW10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Monolithic_D_CW12.MouseDown, ex_Monolithic_D_CW10.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Metal_Power_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Monolithic Power SoundWave"

    ''' <summary>
    ''' Monolithic controls S10 and S12 map to TileTypes.Monolithic_Acoustic_Power with Power_Comm
    ''' and PowerLocations.T; this is the only acoustic tile type in this file, and it has no CW
    ''' handler here.
    ''' </summary>
    Private Sub ex_Monolithic_S10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ex_Monolithic_S12.MouseDown, ex_Monolithic_S10.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Acoustic_Power, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Monolithic Power Wood CW"

    ''' <summary>
    ''' CW monolithic wood controls; passes PowerConfigurations.Power with
    ''' TileTypes.Monolithic_Wood_Power_CW, while the non-CW wood handler below passes Power_Comm.
    ''' </summary>
    Private Sub EX_Monolithic_WCW10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EX_Monolithic_W_CW10.MouseDown, EX_Monolithic_W_CW12.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Wood_Power_CW, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

#Region "Monolithic Power Wood"

    ''' <summary>
    ''' Monolithic wood controls W10 and W12; TileTypes.Monolithic_Wood_Power with Power_Comm and
    ''' PowerLocations.T, completing the monolithic handlers with the same 10 and 12 suffixes.
    ''' </summary>
    Private Sub EX_Monolithic_W10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EX_Monolithic_W10.MouseDown, EX_Monolithic_W12.MouseDown
        If e.Button = MouseButtons.Left And Not mPanelBuilder.RunCatalog Then
            newTile_MouseDown(cmm.ConvertStrToInt((CType(sender, PictureBox).Tag.ToString)), e, TileTypes.Monolithic_Wood_Power, TilePatterns.None, TileFrameStyles.N, GlazingFinishStyles.None, PowerConfigurations.Power_Comm, InternationalPowerConfigurations.None, TileFinishStyles.None, WhiteBoardOptions.None, PowerLocations.T)
        End If
    End Sub

#End Region

End Class
