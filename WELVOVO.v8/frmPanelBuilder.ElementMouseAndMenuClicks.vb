Imports JalmeVo.v8
Imports SelreBex.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Mouse"
    ''' <summary>
    ''' Handles MouseDown for both ex_Monolithic_SCW12 and ex_Monolithic_SCW10, so the two boxes
    ''' start the same kind of tile. The tile attributes come from the fixed arguments below, and
    ''' only the integer in each box's Tag differs between them.
    ''' </summary>
    Private Sub ex_Monolithic_SCW12_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ex_Monolithic_SCW12.MouseDown, ex_Monolithic_SCW10.MouseDown
        ' Only a left click starts a new tile, and only when not running in catalog mode. The
        ' picture box Tag must parse as an integer, which is passed on as the first argument.
        If e.Button = MouseButtons.Left And mPanelBuilder.RunCatalog = False Then
            ' The remaining arguments are fixed: tile type Monolithic_Acoustic_Power_CW, frame
            ' style N, power configuration Power_Comm and power location T. Pattern, glazing
            ' finish, international power, finish style and whiteboard options are all None.
            newTile_MouseDown(cmm.ConvertStrToInt(CType(sender, System.Windows.Forms.PictureBox).Tag.ToString), e, TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW, TLEPAD.TilePatterns.None, TLEPAD.TileFrameStyles.N, TLEPAD.GlazingFinishStyles.None, TLEPAD.PowerConfigurations.Power_Comm, TLEPAD.InternationalPowerConfigurations.None, TLEPAD.TileFinishStyles.None, TLEPAD.WhiteBoardOptions.None, TLEPAD.PowerLocations.T)
        End If
    End Sub

    ''' <summary>
    ''' One MouseLeave handler serves every element picture box in this Handles list, and the same
    ''' boxes appear in the MouseMove and MouseUp lists below. A box added to the form must go into
    ''' all three lists. A box left out of this list does not reset the cursor or status text when
    ''' the mouse leaves it.
    ''' </summary>
    Private Sub Ex_Elements_MouseLeave(sender As Object, e As EventArgs) _
    Handles Ex_Acoustic0.MouseLeave, Ex_Acoustic1.MouseLeave, Ex_Acoustic2.MouseLeave, Ex_Acoustic3.MouseLeave, Ex_Acoustic4.MouseLeave, Ex_Acoustic6.MouseLeave, _
    Ex_Acoustic8.MouseLeave, Ex_Acoustic10.MouseLeave, Ex_Acoustic12.MouseLeave, Ex_Acoustic_FloorFlushCW20.MouseLeave, Ex_Acoustic_FloorFlushCW29.MouseLeave, Ex_Acoustic_FloorFlushCW35.MouseLeave, _
    Ex_Acoustic_FloorFlushCW41.MouseLeave, Ex_Acoustic_Corridor0.MouseLeave, Ex_Acoustic_Corridor1.MouseLeave, Ex_Acoustic_Corridor2.MouseLeave, Ex_Acoustic_Corridor3.MouseLeave, Ex_Acoustic_Corridor5.MouseLeave, _
    Ex_Acoustic_Corridor6.MouseLeave, Ex_Acoustic_Corridor8.MouseLeave, Ex_Acoustic_Corridor10.MouseLeave, Ex_Acoustic_Corridor12.MouseLeave, Ex_Acoustic_FloorFlush20.MouseLeave, Ex_Acoustic_FloorFlush29.MouseLeave, _
    Ex_Acoustic_FloorFlush35.MouseLeave, Ex_Acoustic_FloorFlush41.MouseLeave, Ex_DoubleGlazed12.MouseLeave, Ex_DoubleGlazed15.MouseLeave, Ex_DoubleGlazed21.MouseLeave, Ex_DoubleGlazed24.MouseLeave, _
    Ex_DoubleGlazed30.MouseLeave, Ex_DoubleGlazedSym12.MouseLeave, Ex_DoubleGlazedSym15.MouseLeave, Ex_DoubleGlazedSym21.MouseLeave, Ex_DoubleGlazedSym24.MouseLeave, Ex_DoubleGlazedSym30.MouseLeave, _
    Ex_DoubleGlazedCorridor12.MouseLeave, Ex_DoubleGlazedCorridor15.MouseLeave, Ex_DoubleGlazedCorridor21.MouseLeave, Ex_DoubleGlazedCorridor24.MouseLeave, Ex_DoubleGlazedCorridor30.MouseLeave, Ex_Glazed12.MouseLeave, _
    Ex_Glazed15.MouseLeave, Ex_Glazed21.MouseLeave, Ex_Glazed24.MouseLeave, Ex_Glazed30.MouseLeave, Ex_GlazedSymmetric12.MouseLeave, Ex_GlazedSymmetric15.MouseLeave, _
    Ex_GlazedSymmetric21.MouseLeave, Ex_GlazedSymmetric24.MouseLeave, Ex_GlazedSymmetric30.MouseLeave, Ex_GlazedCorridor12.MouseLeave, Ex_GlazedCorridor15.MouseLeave, Ex_GlazedCorridor21.MouseLeave, _
    Ex_GlazedCorridor24.MouseLeave, Ex_GlazedCorridor30.MouseLeave, Ex_ArchGlazed15.MouseLeave, Ex_ArchGlazed24.MouseLeave, Ex_ArchGlazed30.MouseLeave, Ex_ArchGlazedSymmetric15.MouseLeave, _
    Ex_ArchGlazedSymmetric24.MouseLeave, Ex_ArchGlazedSymmetric30.MouseLeave, Ex_ArchGlazedCorridor15.MouseLeave, Ex_ArchGlazedCorridor24.MouseLeave, Ex_ArchGlazedCorridor30.MouseLeave, Ex_DoubleArchGlazed15.MouseLeave, _
    Ex_DoubleArchGlazed24.MouseLeave, Ex_DoubleArchGlazed30.MouseLeave, Ex_DoubleArchGlazedSymmetric15.MouseLeave, Ex_DoubleArchGlazedSymmetric24.MouseLeave, Ex_DoubleArchGlazedSymmetric30.MouseLeave, Ex_ArchDoubleGlazedCorridor15.MouseLeave, _
    Ex_ArchDoubleGlazedCorridor24.MouseLeave, Ex_ArchDoubleGlazedCorridor30.MouseLeave, Ex_Baseboard1.MouseLeave, Ex_Baseboard2.MouseLeave, Ex_Baseboard3.MouseLeave, Ex_Baseboard4.MouseLeave, _
    Ex_Baseboard5.MouseLeave, Ex_Baseboard6.MouseLeave, Ex_Baseboard7.MouseLeave, Ex_Baseboard8.MouseLeave, Ex_Wood0.MouseLeave, Ex_Wood2.MouseLeave, _
    Ex_Wood3.MouseLeave, Ex_Wood5.MouseLeave, Ex_Wood6.MouseLeave, Ex_Wood8.MouseLeave, Ex_Wood9.MouseLeave, Ex_Wood10.MouseLeave, _
    Ex_Wood12.MouseLeave, Ex_Wood15.MouseLeave, Ex_WoodCorridor0.MouseLeave, Ex_WoodCorridor1.MouseLeave, Ex_WoodCorridor2.MouseLeave, Ex_WoodCorridor3.MouseLeave, _
    Ex_WoodCorridor5.MouseLeave, Ex_WoodCorridor6.MouseLeave, Ex_WoodCorridor8.MouseLeave, Ex_WoodCorridor10.MouseLeave, Ex_WoodCorridor12.MouseLeave, Ex_WoodCorridor15.MouseLeave, _
    Ex_Acoustic_Power9.MouseLeave, Ex_Acoustic_Power12.MouseLeave, Ex_Acoustic_Power15.MouseLeave, Ex_Acoustic_Power21.MouseLeave, Ex_Acoustic_Power24.MouseLeave, Ex_Acoustic_Power30.MouseLeave, _
    Ex_Acoustic_Power36.MouseLeave, Ex_Wood_FloorFlush_C7.MouseLeave, Ex_Wood_FloorFlush_C14.MouseLeave, Ex_Wood_FloorFlush_C11.MouseLeave, Ex_Wood_FloorFlush_C4.MouseLeave, Ex_Wood_FloorFlush_C9.MouseLeave, _
    Ex_Acoustic_PowerCW1.MouseLeave, Ex_Acoustic_PowerCW2.MouseLeave, Ex_Acoustic_PowerCW3.MouseLeave, Ex_Acoustic_PowerCW5.MouseLeave, Ex_Acoustic_PowerCW6.MouseLeave, Ex_Acoustic_PowerCW8.MouseLeave, _
    Ex_Acoustic_PowerCW10.MouseLeave, Ex_Wood_Power1.MouseLeave, Ex_Wood_Power2.MouseLeave, Ex_Wood_Power3.MouseLeave, Ex_Wood_Power5.MouseLeave, Ex_Wood_Power6.MouseLeave, _
    Ex_Wood_Power8.MouseLeave, Ex_Wood_Power10.MouseLeave, Ex_Internationai_Power15.MouseLeave, Ex_Internationai_Power21.MouseLeave, Ex_Internationai_Power9.MouseLeave, Ex_Internationai_Power24.MouseLeave, _
    Ex_Internationai_Power30.MouseLeave, Ex_Accessory0.MouseLeave, Ex_Accessory2.MouseLeave, Ex_Accessory3.MouseLeave, Ex_Accessory_CW0.MouseLeave, Ex_Accessory_CW2.MouseLeave, _
    Ex_Accessory_CW3.MouseLeave, Ex_Whiteboard21.MouseLeave, Ex_Whiteboard12.MouseLeave, Ex_Whiteboard30.MouseLeave, Ex_Whiteboard24.MouseLeave, Ex_Whiteboard36.MouseLeave, _
    Ex_Whiteboard15.MouseLeave, Ex_Whiteboard_c2.MouseLeave, Ex_Whiteboard_c3.MouseLeave, Ex_Whiteboard_c5.MouseLeave, Ex_Whiteboard_c6.MouseLeave, Ex_Whiteboard_c8.MouseLeave, _
    Ex_Whiteboard_c10.MouseLeave, Ex_WhiteboardNO12.MouseLeave, Ex_WhiteboardNO36.MouseLeave, Ex_WhiteboardNO24.MouseLeave, Ex_WhiteboardNO30.MouseLeave, Ex_WhiteboardNO21.MouseLeave, _
    Ex_WhiteboardNO15.MouseLeave, Ex_WhiteboardNO_C2.MouseLeave, Ex_WhiteboardNO_C3.MouseLeave, Ex_WhiteboardNO_C5.MouseLeave, Ex_WhiteboardNO_C6.MouseLeave, Ex_WhiteboardNO_C8.MouseLeave, _
    Ex_WhiteboardNO_C10.MouseLeave, Ex_Architectural0.MouseLeave, Ex_Architectural1.MouseLeave, Ex_Architectural2.MouseLeave, Ex_Architectural6.MouseLeave, Ex_Architectural5.MouseLeave, _
    Ex_Architectural3.MouseLeave, Ex_Architectural8.MouseLeave, Ex_Architectural11.MouseLeave, Ex_Architectural10.MouseLeave, Ex_Architectural_corridor6.MouseLeave, Ex_Architectural_corridor9.MouseLeave, _
    Ex_Architectural_corridor12.MouseLeave, Ex_Architectural_corridor15.MouseLeave, Ex_Architectural_corridor21.MouseLeave, Ex_Architectural_corridor24.MouseLeave, Ex_Architectural_corridor30.MouseLeave, Ex_Architectural_corridor36.MouseLeave, _
    Ex_Architectural_corridor45.MouseLeave, Ex_Architectural_Floor20.MouseLeave, Ex_Architectural_Floor29.MouseLeave, Ex_Architectural_Floor35.MouseLeave, Ex_Architectural_Floor41.MouseLeave, ex_Metal0.MouseLeave, _
    ex_Metal1.MouseLeave, ex_Metal2.MouseLeave, ex_Metal3.MouseLeave, ex_Metal5.MouseLeave, ex_Metal6.MouseLeave, ex_Metal8.MouseLeave, _
    ex_Metal10.MouseLeave, ex_Metal12.MouseLeave, Ex_Metal_Power_Floorflush7.MouseLeave, Ex_Metal_Power_Floorflush4.MouseLeave, Ex_Metal_Power_Floorflush9.MouseLeave, Ex_Metal_Power_Floorflush11.MouseLeave, _
    Ex_Metal_Power_Floorflush14.MouseLeave, Ex_Metal_Power_Floorflush_CW7.MouseLeave, Ex_Metal_Power_Floorflush_CW4.MouseLeave, Ex_Metal_Power_Floorflush_CW9.MouseLeave, Ex_Metal_Power_Floorflush_CW11.MouseLeave, Ex_Metal_Power_Floorflush_CW14.MouseLeave, _
    ex_Metal_CW0.MouseLeave, ex_Metal_CW1.MouseLeave, ex_Metal_CW2.MouseLeave, ex_Metal_CW3.MouseLeave, ex_Metal_CW5.MouseLeave, ex_Metal_CW6.MouseLeave, _
    ex_Metal_CW8.MouseLeave, ex_Metal_CW10.MouseLeave, ex_Metal_CW12.MouseLeave, ex_Metal_FS7.MouseLeave, ex_Metal_FS11.MouseLeave, ex_Metal_FS14.MouseLeave, _
    ex_Metal_FS4.MouseLeave, ex_Metal_FS9.MouseLeave, ex_Metal_Power1.MouseLeave, ex_Metal_Power10.MouseLeave, ex_Metal_Power2.MouseLeave, ex_Metal_Power3.MouseLeave, _
    ex_Metal_Power5.MouseLeave, ex_Metal_Power6.MouseLeave, ex_Metal_Power8.MouseLeave, ex_Metal_Power_CW6.MouseLeave, ex_Metal_Power_CW2.MouseLeave, ex_Metal_Power_CW5.MouseLeave, _
    ex_Metal_Power_CW10.MouseLeave, ex_Metal_Power_CW3.MouseLeave, ex_Metal_Power_CW1.MouseLeave, ex_Metal_Power_CW8.MouseLeave, ex_Metal_FSC7.MouseLeave, ex_Metal_FC14.MouseLeave, _
    ex_Metal_FSC4.MouseLeave, ex_Metal_FSC9.MouseLeave, ex_Metal_FSC11.MouseLeave, Ex_Arch_Floor_Corridor20.MouseLeave, Ex_Arch_Floor_Corridor29.MouseLeave, Ex_Arch_Floor_Corridor35.MouseLeave, _
    Ex_Arch_Floor_Corridor41.MouseLeave, Ex_laminate0.MouseLeave, Ex_laminate1.MouseLeave, Ex_laminate2.MouseLeave, Ex_laminate3.MouseLeave, Ex_laminate5.MouseLeave, _
    Ex_laminate6.MouseLeave, Ex_laminate8.MouseLeave, Ex_laminate10.MouseLeave, Ex_laminate12.MouseLeave, Ex_laminate15.MouseLeave, Ex_laminate_CW0.MouseLeave, _
    Ex_laminate_CW1.MouseLeave, Ex_laminate_CW2.MouseLeave, Ex_laminate_CW3.MouseLeave, Ex_laminate_CW5.MouseLeave, Ex_laminate_CW6.MouseLeave, Ex_laminate_CW8.MouseLeave, _
    Ex_laminate_CW10.MouseLeave, Ex_laminate_CW12.MouseLeave, Ex_laminate_CW15.MouseLeave, Ex_Wood_FloorFlush4.MouseLeave, Ex_Wood_FloorFlush7.MouseLeave, Ex_Wood_FloorFlush9.MouseLeave, _
    Ex_Wood_FloorFlush11.MouseLeave, Ex_Wood_FloorFlush14.MouseLeave, Ex_Wood_Power_FloorFlush4.MouseLeave, Ex_Wood_Power_FloorFlush7.MouseLeave, Ex_Wood_Power_FloorFlush9.MouseLeave, Ex_Wood_Power_FloorFlush11.MouseLeave, _
    Ex_Wood_Power_FloorFlush14.MouseLeave, Ex_Wood_Power_FloorFlush_CW4.MouseLeave, Ex_Wood_Power_FloorFlush_CW7.MouseLeave, Ex_Wood_Power_FloorFlush_CW14.MouseLeave, Ex_Wood_Power_FloorFlush_CW9.MouseLeave, Ex_Wood_Power_FloorFlush_CW11.MouseLeave, _
    Ex_LaminatePowerF4.MouseLeave, Ex_LaminatePowerF7.MouseLeave, Ex_LaminatePowerF11.MouseLeave, Ex_LaminatePowerF9.MouseLeave, Ex_LaminatePowerF14.MouseLeave, Ex_LaminatePowerFC4.MouseLeave, _
    Ex_LaminatePowerFC7.MouseLeave, Ex_LaminatePowerFC11.MouseLeave, Ex_LaminatePowerFC9.MouseLeave, Ex_LaminatePowerFC14.MouseLeave, Ex_LaminatePower10.MouseLeave, Ex_LaminatePower1.MouseLeave, _
    Ex_LaminatePower2.MouseLeave, Ex_LaminatePower3.MouseLeave, Ex_LaminatePower5.MouseLeave, Ex_LaminatePower6.MouseLeave, Ex_LaminatePower8.MouseLeave, Ex_LaminatePowerCW1.MouseLeave, _
    Ex_LaminatePowerCW10.MouseLeave, Ex_LaminatePowerCW2.MouseLeave, Ex_LaminatePowerCW3.MouseLeave, Ex_LaminatePowerCW5.MouseLeave, Ex_LaminatePowerCW6.MouseLeave, Ex_LaminatePowerCW8.MouseLeave, _
    Ex_Laminate_FloorFlush14.MouseLeave, Ex_Laminate_FloorFlush4.MouseLeave, Ex_Laminate_FloorFlush7.MouseLeave, Ex_Laminate_FloorFlush9.MouseLeave, Ex_Laminate_FloorFlush11.MouseLeave, Ex_Laminate_FloorFlush_CW7.MouseLeave, _
    Ex_Laminate_FloorFlush_CW4.MouseLeave, Ex_Laminate_FloorFlush_CW14.MouseLeave, Ex_Laminate_FloorFlush_CW11.MouseLeave, Ex_Laminate_FloorFlush_CW9.MouseLeave, ex_Monolithic_A12.MouseLeave, ex_Monolithic_A10.MouseLeave, _
    ex_Monolithic_ACW10.MouseLeave, ex_Monolithic_ACW12.MouseLeave, ex_Monolithic_D10.MouseLeave, ex_Monolithic_D12.MouseLeave, ex_Monolithic_D_CW12.MouseLeave, ex_Monolithic_D_CW10.MouseLeave, _
    ex_Monolithic_S12.MouseLeave, ex_Monolithic_S10.MouseLeave, EX_Monolithic_W_CW10.MouseLeave, EX_Monolithic_W_CW12.MouseLeave, EX_Monolithic_W10.MouseLeave, EX_Monolithic_W12.MouseLeave, _
    ex_Monolithic_SCW12.MouseLeave, ex_Monolithic_SCW10.MouseLeave
        ' The form cursor goes back to the default on every leave, whether or not a drag is active
        ' or catalog mode is on. The next MouseMove over an element box chooses the cursor again.
        Me.Cursor = Cursors.Default
        ' Clears both the status text and the icon when the mouse leaves a tile element.
        mPanelBuilder.Status_Text_Icon(StatusBar, "", Nothing, 0)
    End Sub


    ''' <summary>
    ''' Runs on every mouse move over an element box and either moves the dragged tile or chooses
    ''' the cursor. Neither sender nor the event arguments are read, so every listed box behaves the
    ''' same way.
    ''' </summary>
    Private Sub Ex_elements_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles Ex_Acoustic0.MouseMove, Ex_Acoustic1.MouseMove, Ex_Acoustic2.MouseMove, Ex_Acoustic3.MouseMove, Ex_Acoustic4.MouseMove, Ex_Acoustic6.MouseMove, _
    Ex_Acoustic8.MouseMove, Ex_Acoustic10.MouseMove, Ex_Acoustic12.MouseMove, Ex_Acoustic_FloorFlushCW20.MouseMove, Ex_Acoustic_FloorFlushCW29.MouseMove, Ex_Acoustic_FloorFlushCW35.MouseMove, _
    Ex_Acoustic_FloorFlushCW41.MouseMove, Ex_Acoustic_Corridor0.MouseMove, Ex_Acoustic_Corridor1.MouseMove, Ex_Acoustic_Corridor2.MouseMove, Ex_Acoustic_Corridor3.MouseMove, Ex_Acoustic_Corridor5.MouseMove, _
    Ex_Acoustic_Corridor6.MouseMove, Ex_Acoustic_Corridor8.MouseMove, Ex_Acoustic_Corridor10.MouseMove, Ex_Acoustic_Corridor12.MouseMove, Ex_Acoustic_FloorFlush20.MouseMove, Ex_Acoustic_FloorFlush29.MouseMove, _
    Ex_Acoustic_FloorFlush35.MouseMove, Ex_Acoustic_FloorFlush41.MouseMove, Ex_DoubleGlazed12.MouseMove, Ex_DoubleGlazed15.MouseMove, Ex_DoubleGlazed21.MouseMove, Ex_DoubleGlazed24.MouseMove, _
    Ex_DoubleGlazed30.MouseMove, Ex_DoubleGlazedSym12.MouseMove, Ex_DoubleGlazedSym15.MouseMove, Ex_DoubleGlazedSym21.MouseMove, Ex_DoubleGlazedSym24.MouseMove, Ex_DoubleGlazedSym30.MouseMove, _
    Ex_DoubleGlazedCorridor12.MouseMove, Ex_DoubleGlazedCorridor15.MouseMove, Ex_DoubleGlazedCorridor21.MouseMove, Ex_DoubleGlazedCorridor24.MouseMove, Ex_DoubleGlazedCorridor30.MouseMove, Ex_Glazed12.MouseMove, _
    Ex_Glazed15.MouseMove, Ex_Glazed21.MouseMove, Ex_Glazed24.MouseMove, Ex_Glazed30.MouseMove, Ex_GlazedSymmetric12.MouseMove, Ex_GlazedSymmetric15.MouseMove, _
    Ex_GlazedSymmetric21.MouseMove, Ex_GlazedSymmetric24.MouseMove, Ex_GlazedSymmetric30.MouseMove, Ex_GlazedCorridor12.MouseMove, Ex_GlazedCorridor15.MouseMove, Ex_GlazedCorridor21.MouseMove, _
    Ex_GlazedCorridor24.MouseMove, Ex_GlazedCorridor30.MouseMove, Ex_ArchGlazed15.MouseMove, Ex_ArchGlazed24.MouseMove, Ex_ArchGlazed30.MouseMove, Ex_ArchGlazedSymmetric15.MouseMove, _
    Ex_ArchGlazedSymmetric24.MouseMove, Ex_ArchGlazedSymmetric30.MouseMove, Ex_ArchGlazedCorridor15.MouseMove, Ex_ArchGlazedCorridor24.MouseMove, Ex_ArchGlazedCorridor30.MouseMove, Ex_DoubleArchGlazed15.MouseMove, _
    Ex_DoubleArchGlazed24.MouseMove, Ex_DoubleArchGlazed30.MouseMove, Ex_DoubleArchGlazedSymmetric15.MouseMove, Ex_DoubleArchGlazedSymmetric24.MouseMove, Ex_DoubleArchGlazedSymmetric30.MouseMove, Ex_ArchDoubleGlazedCorridor15.MouseMove, _
    Ex_ArchDoubleGlazedCorridor24.MouseMove, Ex_ArchDoubleGlazedCorridor30.MouseMove, Ex_Baseboard1.MouseMove, Ex_Baseboard2.MouseMove, Ex_Baseboard3.MouseMove, Ex_Baseboard4.MouseMove, _
    Ex_Baseboard5.MouseMove, Ex_Baseboard6.MouseMove, Ex_Baseboard7.MouseMove, Ex_Baseboard8.MouseMove, Ex_Wood0.MouseMove, Ex_Wood2.MouseMove, _
    Ex_Wood3.MouseMove, Ex_Wood5.MouseMove, Ex_Wood6.MouseMove, Ex_Wood8.MouseMove, Ex_Wood9.MouseMove, Ex_Wood10.MouseMove, _
    Ex_Wood12.MouseMove, Ex_Wood15.MouseMove, Ex_WoodCorridor0.MouseMove, Ex_WoodCorridor1.MouseMove, Ex_WoodCorridor2.MouseMove, Ex_WoodCorridor3.MouseMove, _
    Ex_WoodCorridor5.MouseMove, Ex_WoodCorridor6.MouseMove, Ex_WoodCorridor8.MouseMove, Ex_WoodCorridor10.MouseMove, Ex_WoodCorridor12.MouseMove, Ex_WoodCorridor15.MouseMove, _
    Ex_Acoustic_Power9.MouseMove, Ex_Acoustic_Power12.MouseMove, Ex_Acoustic_Power15.MouseMove, Ex_Acoustic_Power21.MouseMove, Ex_Acoustic_Power24.MouseMove, Ex_Acoustic_Power30.MouseMove, _
    Ex_Acoustic_Power36.MouseMove, Ex_Wood_FloorFlush_C7.MouseMove, Ex_Wood_FloorFlush_C14.MouseMove, Ex_Wood_FloorFlush_C11.MouseMove, Ex_Wood_FloorFlush_C4.MouseMove, Ex_Wood_FloorFlush_C9.MouseMove, _
    Ex_Acoustic_PowerCW1.MouseMove, Ex_Acoustic_PowerCW2.MouseMove, Ex_Acoustic_PowerCW3.MouseMove, Ex_Acoustic_PowerCW5.MouseMove, Ex_Acoustic_PowerCW6.MouseMove, Ex_Acoustic_PowerCW8.MouseMove, _
    Ex_Acoustic_PowerCW10.MouseMove, Ex_Wood_Power1.MouseMove, Ex_Wood_Power2.MouseMove, Ex_Wood_Power3.MouseMove, Ex_Wood_Power5.MouseMove, Ex_Wood_Power6.MouseMove, _
    Ex_Wood_Power8.MouseMove, Ex_Wood_Power10.MouseMove, Ex_Internationai_Power15.MouseMove, Ex_Internationai_Power21.MouseMove, Ex_Internationai_Power9.MouseMove, Ex_Internationai_Power24.MouseMove, _
    Ex_Internationai_Power30.MouseMove, Ex_Accessory0.MouseMove, Ex_Accessory2.MouseMove, Ex_Accessory3.MouseMove, Ex_Accessory_CW0.MouseMove, Ex_Accessory_CW2.MouseMove, _
    Ex_Accessory_CW3.MouseMove, Ex_Whiteboard21.MouseMove, Ex_Whiteboard12.MouseMove, Ex_Whiteboard30.MouseMove, Ex_Whiteboard24.MouseMove, Ex_Whiteboard36.MouseMove, _
    Ex_Whiteboard15.MouseMove, Ex_Whiteboard_c2.MouseMove, Ex_Whiteboard_c3.MouseMove, Ex_Whiteboard_c5.MouseMove, Ex_Whiteboard_c6.MouseMove, Ex_Whiteboard_c8.MouseMove, _
    Ex_Whiteboard_c10.MouseMove, Ex_WhiteboardNO12.MouseMove, Ex_WhiteboardNO36.MouseMove, Ex_WhiteboardNO24.MouseMove, Ex_WhiteboardNO30.MouseMove, Ex_WhiteboardNO21.MouseMove, _
    Ex_WhiteboardNO15.MouseMove, Ex_WhiteboardNO_C2.MouseMove, Ex_WhiteboardNO_C3.MouseMove, Ex_WhiteboardNO_C5.MouseMove, Ex_WhiteboardNO_C6.MouseMove, Ex_WhiteboardNO_C8.MouseMove, _
    Ex_WhiteboardNO_C10.MouseMove, Ex_Architectural0.MouseMove, Ex_Architectural1.MouseMove, Ex_Architectural2.MouseMove, Ex_Architectural6.MouseMove, Ex_Architectural5.MouseMove, _
    Ex_Architectural3.MouseMove, Ex_Architectural8.MouseMove, Ex_Architectural11.MouseMove, Ex_Architectural10.MouseMove, Ex_Architectural_corridor6.MouseMove, Ex_Architectural_corridor9.MouseMove, _
    Ex_Architectural_corridor12.MouseMove, Ex_Architectural_corridor15.MouseMove, Ex_Architectural_corridor21.MouseMove, Ex_Architectural_corridor24.MouseMove, Ex_Architectural_corridor30.MouseMove, Ex_Architectural_corridor36.MouseMove, _
    Ex_Architectural_corridor45.MouseMove, Ex_Architectural_Floor20.MouseMove, Ex_Architectural_Floor29.MouseMove, Ex_Architectural_Floor35.MouseMove, Ex_Architectural_Floor41.MouseMove, ex_Metal0.MouseMove, _
    ex_Metal1.MouseMove, ex_Metal2.MouseMove, ex_Metal3.MouseMove, ex_Metal5.MouseMove, ex_Metal6.MouseMove, ex_Metal8.MouseMove, _
    ex_Metal10.MouseMove, ex_Metal12.MouseMove, Ex_Metal_Power_Floorflush7.MouseMove, Ex_Metal_Power_Floorflush4.MouseMove, Ex_Metal_Power_Floorflush9.MouseMove, Ex_Metal_Power_Floorflush11.MouseMove, _
    Ex_Metal_Power_Floorflush14.MouseMove, Ex_Metal_Power_Floorflush_CW7.MouseMove, Ex_Metal_Power_Floorflush_CW4.MouseMove, Ex_Metal_Power_Floorflush_CW9.MouseMove, Ex_Metal_Power_Floorflush_CW11.MouseMove, Ex_Metal_Power_Floorflush_CW14.MouseMove, _
    ex_Metal_CW0.MouseMove, ex_Metal_CW1.MouseMove, ex_Metal_CW2.MouseMove, ex_Metal_CW3.MouseMove, ex_Metal_CW5.MouseMove, ex_Metal_CW6.MouseMove, _
    ex_Metal_CW8.MouseMove, ex_Metal_CW10.MouseMove, ex_Metal_CW12.MouseMove, ex_Metal_FS7.MouseMove, ex_Metal_FS11.MouseMove, ex_Metal_FS14.MouseMove, _
    ex_Metal_FS4.MouseMove, ex_Metal_FS9.MouseMove, ex_Metal_Power1.MouseMove, ex_Metal_Power10.MouseMove, ex_Metal_Power2.MouseMove, ex_Metal_Power3.MouseMove, _
    ex_Metal_Power5.MouseMove, ex_Metal_Power6.MouseMove, ex_Metal_Power8.MouseMove, ex_Metal_Power_CW6.MouseMove, ex_Metal_Power_CW2.MouseMove, ex_Metal_Power_CW5.MouseMove, _
    ex_Metal_Power_CW10.MouseMove, ex_Metal_Power_CW3.MouseMove, ex_Metal_Power_CW1.MouseMove, ex_Metal_Power_CW8.MouseMove, ex_Metal_FSC7.MouseMove, ex_Metal_FC14.MouseMove, _
    ex_Metal_FSC4.MouseMove, ex_Metal_FSC9.MouseMove, ex_Metal_FSC11.MouseMove, Ex_Arch_Floor_Corridor20.MouseMove, Ex_Arch_Floor_Corridor29.MouseMove, Ex_Arch_Floor_Corridor35.MouseMove, _
    Ex_Arch_Floor_Corridor41.MouseMove, Ex_laminate0.MouseMove, Ex_laminate1.MouseMove, Ex_laminate2.MouseMove, Ex_laminate3.MouseMove, Ex_laminate5.MouseMove, _
    Ex_laminate6.MouseMove, Ex_laminate8.MouseMove, Ex_laminate10.MouseMove, Ex_laminate12.MouseMove, Ex_laminate15.MouseMove, Ex_laminate_CW0.MouseMove, _
    Ex_laminate_CW1.MouseMove, Ex_laminate_CW2.MouseMove, Ex_laminate_CW3.MouseMove, Ex_laminate_CW5.MouseMove, Ex_laminate_CW6.MouseMove, Ex_laminate_CW8.MouseMove, _
    Ex_laminate_CW10.MouseMove, Ex_laminate_CW12.MouseMove, Ex_laminate_CW15.MouseMove, Ex_Wood_FloorFlush4.MouseMove, Ex_Wood_FloorFlush7.MouseMove, Ex_Wood_FloorFlush9.MouseMove, _
    Ex_Wood_FloorFlush11.MouseMove, Ex_Wood_FloorFlush14.MouseMove, Ex_Wood_Power_FloorFlush4.MouseMove, Ex_Wood_Power_FloorFlush7.MouseMove, Ex_Wood_Power_FloorFlush9.MouseMove, Ex_Wood_Power_FloorFlush11.MouseMove, _
    Ex_Wood_Power_FloorFlush14.MouseMove, Ex_Wood_Power_FloorFlush_CW4.MouseMove, Ex_Wood_Power_FloorFlush_CW7.MouseMove, Ex_Wood_Power_FloorFlush_CW14.MouseMove, Ex_Wood_Power_FloorFlush_CW9.MouseMove, Ex_Wood_Power_FloorFlush_CW11.MouseMove, _
    Ex_LaminatePowerF4.MouseMove, Ex_LaminatePowerF7.MouseMove, Ex_LaminatePowerF11.MouseMove, Ex_LaminatePowerF9.MouseMove, Ex_LaminatePowerF14.MouseMove, Ex_LaminatePowerFC4.MouseMove, _
    Ex_LaminatePowerFC7.MouseMove, Ex_LaminatePowerFC11.MouseMove, Ex_LaminatePowerFC9.MouseMove, Ex_LaminatePowerFC14.MouseMove, Ex_LaminatePower10.MouseMove, Ex_LaminatePower1.MouseMove, _
    Ex_LaminatePower2.MouseMove, Ex_LaminatePower3.MouseMove, Ex_LaminatePower5.MouseMove, Ex_LaminatePower6.MouseMove, Ex_LaminatePower8.MouseMove, Ex_LaminatePowerCW1.MouseMove, _
    Ex_LaminatePowerCW10.MouseMove, Ex_LaminatePowerCW2.MouseMove, Ex_LaminatePowerCW3.MouseMove, Ex_LaminatePowerCW5.MouseMove, Ex_LaminatePowerCW6.MouseMove, Ex_LaminatePowerCW8.MouseMove, _
    Ex_Laminate_FloorFlush14.MouseMove, Ex_Laminate_FloorFlush4.MouseMove, Ex_Laminate_FloorFlush7.MouseMove, Ex_Laminate_FloorFlush9.MouseMove, Ex_Laminate_FloorFlush11.MouseMove, Ex_Laminate_FloorFlush_CW7.MouseMove, _
    Ex_Laminate_FloorFlush_CW4.MouseMove, Ex_Laminate_FloorFlush_CW14.MouseMove, Ex_Laminate_FloorFlush_CW11.MouseMove, Ex_Laminate_FloorFlush_CW9.MouseMove, ex_Monolithic_A12.MouseMove, ex_Monolithic_A10.MouseMove, _
    ex_Monolithic_ACW10.MouseMove, ex_Monolithic_ACW12.MouseMove, ex_Monolithic_D10.MouseMove, ex_Monolithic_D12.MouseMove, ex_Monolithic_D_CW12.MouseMove, ex_Monolithic_D_CW10.MouseMove, _
    ex_Monolithic_S12.MouseMove, ex_Monolithic_S10.MouseMove, EX_Monolithic_W_CW10.MouseMove, EX_Monolithic_W_CW12.MouseMove, EX_Monolithic_W10.MouseMove, EX_Monolithic_W12.MouseMove, _
    ex_Monolithic_SCW12.MouseMove, ex_Monolithic_SCW10.MouseMove
        ' An active drag takes precedence over the cursor choice. Catalog mode shows the default
        ' cursor instead of the placement cursor.
        If Dragging Then
            ' The tile being moved is identified by mTileInfo.IntcurrentTile rather than by
            ' sender, so moving across any element box keeps driving the tile held in that index.
            TileMouseMove(mTileInfo.IntcurrentTile)
        ElseIf mPanelBuilder.RunCatalog Then
            ' RunCatalog is the same flag that stops ex_Monolithic_SCW12_MouseDown from starting a
            ' tile. The default cursor therefore goes with a click that starts nothing there.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            ' Index 1 of customCursors is the placement cursor used here and in
            ' Ex_TQLUnavailableTile_MouseMove, which uses index 4 for a tile that is unavailable.
            Me.Cursor = cCursors.customCursors(1)
        End If
    End Sub

    ''' <summary>
    ''' Finishes a drag when the button is released over any listed element box. With no drag in
    ''' progress the release is ignored, so a plain click on an element box does nothing on mouse
    ''' up.
    ''' </summary>
    Private Sub Ex_Elements_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles Ex_Acoustic0.MouseUp, Ex_Acoustic1.MouseUp, Ex_Acoustic2.MouseUp, Ex_Acoustic3.MouseUp, Ex_Acoustic4.MouseUp, Ex_Acoustic6.MouseUp, _
    Ex_Acoustic8.MouseUp, Ex_Acoustic10.MouseUp, Ex_Acoustic12.MouseUp, Ex_Acoustic_FloorFlushCW20.MouseUp, Ex_Acoustic_FloorFlushCW29.MouseUp, Ex_Acoustic_FloorFlushCW35.MouseUp, _
    Ex_Acoustic_FloorFlushCW41.MouseUp, Ex_Acoustic_Corridor0.MouseUp, Ex_Acoustic_Corridor1.MouseUp, Ex_Acoustic_Corridor2.MouseUp, Ex_Acoustic_Corridor3.MouseUp, Ex_Acoustic_Corridor5.MouseUp, _
    Ex_Acoustic_Corridor6.MouseUp, Ex_Acoustic_Corridor8.MouseUp, Ex_Acoustic_Corridor10.MouseUp, Ex_Acoustic_Corridor12.MouseUp, Ex_Acoustic_FloorFlush20.MouseUp, Ex_Acoustic_FloorFlush29.MouseUp, _
    Ex_Acoustic_FloorFlush35.MouseUp, Ex_Acoustic_FloorFlush41.MouseUp, Ex_DoubleGlazed12.MouseUp, Ex_DoubleGlazed15.MouseUp, Ex_DoubleGlazed21.MouseUp, Ex_DoubleGlazed24.MouseUp, _
    Ex_DoubleGlazed30.MouseUp, Ex_DoubleGlazedSym12.MouseUp, Ex_DoubleGlazedSym15.MouseUp, Ex_DoubleGlazedSym21.MouseUp, Ex_DoubleGlazedSym24.MouseUp, Ex_DoubleGlazedSym30.MouseUp, _
    Ex_DoubleGlazedCorridor12.MouseUp, Ex_DoubleGlazedCorridor15.MouseUp, Ex_DoubleGlazedCorridor21.MouseUp, Ex_DoubleGlazedCorridor24.MouseUp, Ex_DoubleGlazedCorridor30.MouseUp, Ex_Glazed12.MouseUp, _
    Ex_Glazed15.MouseUp, Ex_Glazed21.MouseUp, Ex_Glazed24.MouseUp, Ex_Glazed30.MouseUp, Ex_GlazedSymmetric12.MouseUp, Ex_GlazedSymmetric15.MouseUp, _
    Ex_GlazedSymmetric21.MouseUp, Ex_GlazedSymmetric24.MouseUp, Ex_GlazedSymmetric30.MouseUp, Ex_GlazedCorridor12.MouseUp, Ex_GlazedCorridor15.MouseUp, Ex_GlazedCorridor21.MouseUp, _
    Ex_GlazedCorridor24.MouseUp, Ex_GlazedCorridor30.MouseUp, Ex_ArchGlazed15.MouseUp, Ex_ArchGlazed24.MouseUp, Ex_ArchGlazed30.MouseUp, Ex_ArchGlazedSymmetric15.MouseUp, _
    Ex_ArchGlazedSymmetric24.MouseUp, Ex_ArchGlazedSymmetric30.MouseUp, Ex_ArchGlazedCorridor15.MouseUp, Ex_ArchGlazedCorridor24.MouseUp, Ex_ArchGlazedCorridor30.MouseUp, Ex_DoubleArchGlazed15.MouseUp, _
    Ex_DoubleArchGlazed24.MouseUp, Ex_DoubleArchGlazed30.MouseUp, Ex_DoubleArchGlazedSymmetric15.MouseUp, Ex_DoubleArchGlazedSymmetric24.MouseUp, Ex_DoubleArchGlazedSymmetric30.MouseUp, Ex_ArchDoubleGlazedCorridor15.MouseUp, _
    Ex_ArchDoubleGlazedCorridor24.MouseUp, Ex_ArchDoubleGlazedCorridor30.MouseUp, Ex_Baseboard1.MouseUp, Ex_Baseboard2.MouseUp, Ex_Baseboard3.MouseUp, Ex_Baseboard4.MouseUp, _
    Ex_Baseboard5.MouseUp, Ex_Baseboard6.MouseUp, Ex_Baseboard7.MouseUp, Ex_Baseboard8.MouseUp, Ex_Wood0.MouseUp, Ex_Wood2.MouseUp, _
    Ex_Wood3.MouseUp, Ex_Wood5.MouseUp, Ex_Wood6.MouseUp, Ex_Wood8.MouseUp, Ex_Wood9.MouseUp, Ex_Wood10.MouseUp, _
    Ex_Wood12.MouseUp, Ex_Wood15.MouseUp, Ex_WoodCorridor0.MouseUp, Ex_WoodCorridor1.MouseUp, Ex_WoodCorridor2.MouseUp, Ex_WoodCorridor3.MouseUp, _
    Ex_WoodCorridor5.MouseUp, Ex_WoodCorridor6.MouseUp, Ex_WoodCorridor8.MouseUp, Ex_WoodCorridor10.MouseUp, Ex_WoodCorridor12.MouseUp, Ex_WoodCorridor15.MouseUp, _
    Ex_Acoustic_Power9.MouseUp, Ex_Acoustic_Power12.MouseUp, Ex_Acoustic_Power15.MouseUp, Ex_Acoustic_Power21.MouseUp, Ex_Acoustic_Power24.MouseUp, Ex_Acoustic_Power30.MouseUp, _
    Ex_Acoustic_Power36.MouseUp, Ex_Wood_FloorFlush_C7.MouseUp, Ex_Wood_FloorFlush_C14.MouseUp, Ex_Wood_FloorFlush_C11.MouseUp, Ex_Wood_FloorFlush_C4.MouseUp, Ex_Wood_FloorFlush_C9.MouseUp, _
    Ex_Acoustic_PowerCW1.MouseUp, Ex_Acoustic_PowerCW2.MouseUp, Ex_Acoustic_PowerCW3.MouseUp, Ex_Acoustic_PowerCW5.MouseUp, Ex_Acoustic_PowerCW6.MouseUp, Ex_Acoustic_PowerCW8.MouseUp, _
    Ex_Acoustic_PowerCW10.MouseUp, Ex_Wood_Power1.MouseUp, Ex_Wood_Power2.MouseUp, Ex_Wood_Power3.MouseUp, Ex_Wood_Power5.MouseUp, Ex_Wood_Power6.MouseUp, _
    Ex_Wood_Power8.MouseUp, Ex_Wood_Power10.MouseUp, Ex_Internationai_Power15.MouseUp, Ex_Internationai_Power21.MouseUp, Ex_Internationai_Power9.MouseUp, Ex_Internationai_Power24.MouseUp, _
    Ex_Internationai_Power30.MouseUp, Ex_Accessory0.MouseUp, Ex_Accessory2.MouseUp, Ex_Accessory3.MouseUp, Ex_Accessory_CW0.MouseUp, Ex_Accessory_CW2.MouseUp, _
    Ex_Accessory_CW3.MouseUp, Ex_Whiteboard21.MouseUp, Ex_Whiteboard12.MouseUp, Ex_Whiteboard30.MouseUp, Ex_Whiteboard24.MouseUp, Ex_Whiteboard36.MouseUp, _
    Ex_Whiteboard15.MouseUp, Ex_Whiteboard_c2.MouseUp, Ex_Whiteboard_c3.MouseUp, Ex_Whiteboard_c5.MouseUp, Ex_Whiteboard_c6.MouseUp, Ex_Whiteboard_c8.MouseUp, _
    Ex_Whiteboard_c10.MouseUp, Ex_WhiteboardNO12.MouseUp, Ex_WhiteboardNO36.MouseUp, Ex_WhiteboardNO24.MouseUp, Ex_WhiteboardNO30.MouseUp, Ex_WhiteboardNO21.MouseUp, _
    Ex_WhiteboardNO15.MouseUp, Ex_WhiteboardNO_C2.MouseUp, Ex_WhiteboardNO_C3.MouseUp, Ex_WhiteboardNO_C5.MouseUp, Ex_WhiteboardNO_C6.MouseUp, Ex_WhiteboardNO_C8.MouseUp, _
    Ex_WhiteboardNO_C10.MouseUp, Ex_Architectural0.MouseUp, Ex_Architectural1.MouseUp, Ex_Architectural2.MouseUp, Ex_Architectural6.MouseUp, Ex_Architectural5.MouseUp, _
    Ex_Architectural3.MouseUp, Ex_Architectural8.MouseUp, Ex_Architectural11.MouseUp, Ex_Architectural10.MouseUp, Ex_Architectural_corridor6.MouseUp, Ex_Architectural_corridor9.MouseUp, _
    Ex_Architectural_corridor12.MouseUp, Ex_Architectural_corridor15.MouseUp, Ex_Architectural_corridor21.MouseUp, Ex_Architectural_corridor24.MouseUp, Ex_Architectural_corridor30.MouseUp, Ex_Architectural_corridor36.MouseUp, _
    Ex_Architectural_corridor45.MouseUp, Ex_Architectural_Floor20.MouseUp, Ex_Architectural_Floor29.MouseUp, Ex_Architectural_Floor35.MouseUp, Ex_Architectural_Floor41.MouseUp, ex_Metal0.MouseUp, _
    ex_Metal1.MouseUp, ex_Metal2.MouseUp, ex_Metal3.MouseUp, ex_Metal5.MouseUp, ex_Metal6.MouseUp, ex_Metal8.MouseUp, _
    ex_Metal10.MouseUp, ex_Metal12.MouseUp, Ex_Metal_Power_Floorflush7.MouseUp, Ex_Metal_Power_Floorflush4.MouseUp, Ex_Metal_Power_Floorflush9.MouseUp, Ex_Metal_Power_Floorflush11.MouseUp, _
    Ex_Metal_Power_Floorflush14.MouseUp, Ex_Metal_Power_Floorflush_CW7.MouseUp, Ex_Metal_Power_Floorflush_CW4.MouseUp, Ex_Metal_Power_Floorflush_CW9.MouseUp, Ex_Metal_Power_Floorflush_CW11.MouseUp, Ex_Metal_Power_Floorflush_CW14.MouseUp, _
    ex_Metal_CW0.MouseUp, ex_Metal_CW1.MouseUp, ex_Metal_CW2.MouseUp, ex_Metal_CW3.MouseUp, ex_Metal_CW5.MouseUp, ex_Metal_CW6.MouseUp, _
    ex_Metal_CW8.MouseUp, ex_Metal_CW10.MouseUp, ex_Metal_CW12.MouseUp, ex_Metal_FS7.MouseUp, ex_Metal_FS11.MouseUp, ex_Metal_FS14.MouseUp, _
    ex_Metal_FS4.MouseUp, ex_Metal_FS9.MouseUp, ex_Metal_Power1.MouseUp, ex_Metal_Power10.MouseUp, ex_Metal_Power2.MouseUp, ex_Metal_Power3.MouseUp, _
    ex_Metal_Power5.MouseUp, ex_Metal_Power6.MouseUp, ex_Metal_Power8.MouseUp, ex_Metal_Power_CW6.MouseUp, ex_Metal_Power_CW2.MouseUp, ex_Metal_Power_CW5.MouseUp, _
    ex_Metal_Power_CW10.MouseUp, ex_Metal_Power_CW3.MouseUp, ex_Metal_Power_CW1.MouseUp, ex_Metal_Power_CW8.MouseUp, ex_Metal_FSC7.MouseUp, ex_Metal_FC14.MouseUp, _
    ex_Metal_FSC4.MouseUp, ex_Metal_FSC9.MouseUp, ex_Metal_FSC11.MouseUp, Ex_Arch_Floor_Corridor20.MouseUp, Ex_Arch_Floor_Corridor29.MouseUp, Ex_Arch_Floor_Corridor35.MouseUp, _
    Ex_Arch_Floor_Corridor41.MouseUp, Ex_laminate0.MouseUp, Ex_laminate1.MouseUp, Ex_laminate2.MouseUp, Ex_laminate3.MouseUp, Ex_laminate5.MouseUp, _
    Ex_laminate6.MouseUp, Ex_laminate8.MouseUp, Ex_laminate10.MouseUp, Ex_laminate12.MouseUp, Ex_laminate15.MouseUp, Ex_laminate_CW0.MouseUp, _
    Ex_laminate_CW1.MouseUp, Ex_laminate_CW2.MouseUp, Ex_laminate_CW3.MouseUp, Ex_laminate_CW5.MouseUp, Ex_laminate_CW6.MouseUp, Ex_laminate_CW8.MouseUp, _
    Ex_laminate_CW10.MouseUp, Ex_laminate_CW12.MouseUp, Ex_laminate_CW15.MouseUp, Ex_Wood_FloorFlush4.MouseUp, Ex_Wood_FloorFlush7.MouseUp, Ex_Wood_FloorFlush9.MouseUp, _
    Ex_Wood_FloorFlush11.MouseUp, Ex_Wood_FloorFlush14.MouseUp, Ex_Wood_Power_FloorFlush4.MouseUp, Ex_Wood_Power_FloorFlush7.MouseUp, Ex_Wood_Power_FloorFlush9.MouseUp, Ex_Wood_Power_FloorFlush11.MouseUp, _
    Ex_Wood_Power_FloorFlush14.MouseUp, Ex_Wood_Power_FloorFlush_CW4.MouseUp, Ex_Wood_Power_FloorFlush_CW7.MouseUp, Ex_Wood_Power_FloorFlush_CW14.MouseUp, Ex_Wood_Power_FloorFlush_CW9.MouseUp, Ex_Wood_Power_FloorFlush_CW11.MouseUp, _
    Ex_LaminatePowerF4.MouseUp, Ex_LaminatePowerF7.MouseUp, Ex_LaminatePowerF11.MouseUp, Ex_LaminatePowerF9.MouseUp, Ex_LaminatePowerF14.MouseUp, Ex_LaminatePowerFC4.MouseUp, _
    Ex_LaminatePowerFC7.MouseUp, Ex_LaminatePowerFC11.MouseUp, Ex_LaminatePowerFC9.MouseUp, Ex_LaminatePowerFC14.MouseUp, Ex_LaminatePower10.MouseUp, Ex_LaminatePower1.MouseUp, _
    Ex_LaminatePower2.MouseUp, Ex_LaminatePower3.MouseUp, Ex_LaminatePower5.MouseUp, Ex_LaminatePower6.MouseUp, Ex_LaminatePower8.MouseUp, Ex_LaminatePowerCW1.MouseUp, _
    Ex_LaminatePowerCW10.MouseUp, Ex_LaminatePowerCW2.MouseUp, Ex_LaminatePowerCW3.MouseUp, Ex_LaminatePowerCW5.MouseUp, Ex_LaminatePowerCW6.MouseUp, Ex_LaminatePowerCW8.MouseUp, _
    Ex_Laminate_FloorFlush14.MouseUp, Ex_Laminate_FloorFlush4.MouseUp, Ex_Laminate_FloorFlush7.MouseUp, Ex_Laminate_FloorFlush9.MouseUp, Ex_Laminate_FloorFlush11.MouseUp, Ex_Laminate_FloorFlush_CW7.MouseUp, _
    Ex_Laminate_FloorFlush_CW4.MouseUp, Ex_Laminate_FloorFlush_CW14.MouseUp, Ex_Laminate_FloorFlush_CW11.MouseUp, Ex_Laminate_FloorFlush_CW9.MouseUp, ex_Monolithic_A12.MouseUp, ex_Monolithic_A10.MouseUp, _
    ex_Monolithic_ACW10.MouseUp, ex_Monolithic_ACW12.MouseUp, ex_Monolithic_D10.MouseUp, ex_Monolithic_D12.MouseUp, ex_Monolithic_D_CW12.MouseUp, ex_Monolithic_D_CW10.MouseUp, _
    ex_Monolithic_S12.MouseUp, ex_Monolithic_S10.MouseUp, EX_Monolithic_W_CW10.MouseUp, EX_Monolithic_W_CW12.MouseUp, EX_Monolithic_W10.MouseUp, EX_Monolithic_W12.MouseUp, _
    ex_Monolithic_SCW12.MouseUp, ex_Monolithic_SCW10.MouseUp
        ' The drop applies to the tile in mTileInfo.IntcurrentTile, the same index TileMouseMove
        ' was driving, not to the box under the pointer. The second argument to TileMouseUp is
        ' False from here.
        If Dragging Then TileMouseUp(mTileInfo.IntcurrentTile, False)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for controls it has been attached to with AddHandler.
    ''' Apart from the TQL check it follows the same order as Ex_elements_MouseMove: drag first,
    ''' then catalog mode, then the placement cursor.
    ''' </summary>
    Private Sub Ex_TQLUnavailableTile_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' The TQL check comes first, so on the TQL catalog this tile shows the unavailable cursor
        ' and tooltip even during a drag. The drag does not follow the mouse over it.
        If CatalogCode = "TQL" Then
            ' The other branches set Me.Cursor, but this one sets the cursor on the sender control
            ' itself. The unavailable cursor is therefore tied to that control rather than to the
            ' whole form.
            CType(sender, System.Windows.Forms.Control).Cursor = cCursors.customCursors(4)
            ' The tooltip has the fixed text "Unavailable for TQL Express", an empty title and no
            ' icon. It is set again on each mouse move while CatalogCode is "TQL".
            SetToolTips(sender, "Unavailable for TQL Express", "", ToolTipIcon.None)

        ElseIf Dragging Then
            ' Outside the TQL catalog, a drag continues over this control just as it does over the
            ' element boxes.
            TileMouseMove(mTileInfo.IntcurrentTile)
        ElseIf mPanelBuilder.RunCatalog Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            Me.Cursor = cCursors.customCursors(1)
        End If
    End Sub
#End Region
#Region "Context Menu"
    ''' <summary>
    ''' Opens the panel property view. Its False, False arguments differ from the False, True that
    ''' mnuCatalogView_Tile_Click passes for the tile view.
    ''' </summary>
    Private Sub mnuCatalogView_Panel_Click(sender As Object, e As EventArgs) Handles mnuCatalogView_Panel.Click
        ' Only panel slots 0 and 1 are checked, and Or tests both of them. With both hidden, no
        ' property window is shown.
        If cPanel(0).Visible Or cPanel(1).Visible Then
            ' When panel 0 has no type, a selection of 0 is moved to panel 1, so the property
            ' window shows a panel that exists.
            If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
                ' Example: with panel 0 of type PT_None and selectedPanelIndex 0, the index
                ' becomes 1. An index of 2 or 3 is left as it is, and so is 0 when panel 0 has a
                ' type.
                If selectedPanelIndex = 0 Then selectedPanelIndex = 1
            End If
            ' newProperty is true only while the property window is shown and updated, then reset.
            newProperty = True
            ' ShowPropertyWindow runs first and PropertyWindowUpdtated second. Both get the same
            ' pair of flags while newProperty is still True.
            ShowPropertyWindow(False, False)
            PropertyWindowUpdtated(False, False)
            newProperty = False
        End If
        ' topTrimOption is cleared on every click, even when no panel is visible.
        topTrimOption = False
    End Sub

    ''' <summary>
    ''' The main-menu item passes False for all three flags. mnuCPanelOptions_Click passes True in
    ''' the second or the third position instead.
    ''' </summary>
    Private Sub mnuPanelOptions_Click(sender As Object, e As EventArgs) Handles mnuPanelOptions.Click
        ShowPanelOption(False, False, False)
    End Sub

    ''' <summary>
    ''' Wired to mnuCPanel.Click, the context-menu counterpart of mnuPanelOptions.
    ''' mnuCatalogView_Panel_Click also clears topTrimOption, so after that item has run, this one
    ''' takes the Else branch.
    ''' </summary>
    Private Sub mnuCPanelOptions_Click(sender As Object, e As EventArgs) Handles mnuCPanel.Click
        ' topTrimOption is used once. After one top-trim options call it falls back to the other
        ' options call.
        If topTrimOption Then
            ' The flag is cleared only after the call returns, so it is still True while
            ' ShowPanelOption runs with True in the second position.
            ShowPanelOption(False, True, False)
            topTrimOption = False
        Else
            ' Without the flag, the third argument carries True and the second stays False.
            ShowPanelOption(False, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same newProperty bracket as mnuCatalogView_Panel_Click, but with True as the second
    ''' flag for the tile view. There is no panel visibility check and no index adjustment.
    ''' </summary>
    Private Sub mnuCatalogView_Tile_Click(sender As Object, e As EventArgs) Handles mnuCatalogView_Tile.Click
        newProperty = True
        ShowPropertyWindow(False, True)
        PropertyWindowUpdtated(False, True)
        newProperty = False
    End Sub

    ''' <summary>
    ''' Opens the tile options dialog, then recomputes the current tile's part number and image and
    ''' copies its glazing finish to the opposite-side tile.
    ''' </summary>
    Private Sub mnuGlazingFinish_Click(sender As Object, e As EventArgs) Handles mnuGlazingFinish.Click
        ' A new frmTileOptions is created for each click and shown modally. The code after it runs
        ' only once the dialog has closed, and the dialog result is not checked.
        Call New frmTileOptions().ShowDialog()
        ' The part number is recalculated after the dialog closes, whether or not anything was
        ' changed there. It must be set before AssignTilePartnumber and AssignTileImage use it.
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(mTileInfo.IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        ' The same three steps follow the dialog in mnuPattern_Click and mnupowertype_Click: part
        ' number, then AssignTilePartnumber, then AssignTileImage. A change to this sequence
        ' belongs in all three handlers.
        AssignTileImage(IntcurrentTile)

        ' Glazing finish is always copied to the tile on the opposite side, and that tile's image
        ' is redrawn to match.
        cTile(FindTile_OppositeSide_Index(IntcurrentTile)).GlazingFinish = cTile(IntcurrentTile).GlazingFinish
        ' FindTile_OppositeSide_Index is called once to copy the finish and again for the redraw.
        ' Both calls take IntcurrentTile, which nothing between them changes, so they refer to the
        ' same opposite tile.
        AssignTileImage(FindTile_OppositeSide_Index(IntcurrentTile))
    End Sub

    ''' <summary>
    ''' Uses the same dialog and part-number sequence as mnuGlazingFinish_Click; only the mirroring
    ''' step below differs.
    ''' </summary>
    Private Sub mnuPattern_Click(sender As Object, e As EventArgs) Handles mnuPattern.Click
        Call New frmTileOptions().ShowDialog()
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(mTileInfo.IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        AssignTileImage(IntcurrentTile)
        ' Patterns are mirrored to the opposite side only for the glazed tile types listed. Other
        ' tile types keep their own pattern on each side.
        Select Case cTile(IntcurrentTile).Type
            ' Example: a Double_Glazed tile copies its Patterns to the opposite tile, and that
            ' tile is redrawn. A tile whose type is not in this Case list, such as
            ' Glazed_Corridor, leaves the opposite side unchanged.
            Case TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed_Corridor
                cTile(FindTile_OppositeSide_Index(IntcurrentTile)).Patterns = cTile(IntcurrentTile).Patterns
                AssignTileImage(FindTile_OppositeSide_Index(IntcurrentTile))
        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the part number and image of the current tile only. Unlike the glazing and
    ''' pattern handlers, nothing is copied to the opposite side.
    ''' </summary>
    Private Sub mnupowertype_Click(sender As Object, e As EventArgs) Handles mnuPowerType.Click
        Call New frmTileOptions().ShowDialog()
        cTile(IntcurrentTile).PartNumber = FindPartNumber_Tile(IntcurrentTile, ConvertTileHeight_TH_STR(cTile(IntcurrentTile).TileHeight), cTile(mTileInfo.IntcurrentTile).Specials.sWidth)
        AssignTilePartnumber(IntcurrentTile)
        AssignTileImage(IntcurrentTile)
    End Sub

    ''' <summary>
    ''' Has the same effect as the toolbar item tagged "Exit", which also calls Me.Close.
    ''' </summary>
    Private Sub mnuClose_Click(sender As Object, e As EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub mnuSIFTag4_Click(sender As Object, e As EventArgs) Handles mnuSIFTag4.Click
        ' The toggle is saved to settings immediately, so it carries over to later sessions.
        mnuSIFTag4.Checked = Not mnuSIFTag4.Checked
        ' bool_TAG4 carries the new check state for code in the form that reads the flag, and
        ' My.Settings.Tag4 carries it into later sessions.
        bool_TAG4 = mnuSIFTag4.Checked
        My.Settings.Tag4 = bool_TAG4
        ' Save persists the user settings immediately after the toggle.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Menu items hand off to Menu_Click with a string key. MnuToolBar_ItemClicked sends the same
    ''' keys "New", "PN", "Graph", "OnTop", "StatusBar" and "Help", so renaming a key means changing
    ''' it in both places.
    ''' </summary>
    Private Sub mnuNew_Click(sender As Object, e As EventArgs) Handles mnuNew.Click
        Menu_Click("New")
    End Sub

    Private Sub mnuDevdDeptPanel_Click(sender As Object, e As EventArgs) Handles mnuDevdDeptPanel.Click
        ' "PanelView" is sent only from this menu item; no toolbar case uses it.
        Menu_Click("PanelView")
    End Sub

    Private Sub mnuGraphic_Click(sender As Object, e As EventArgs) Handles mnuGraphic.Click
        Menu_Click("Graph")
    End Sub

    Private Sub mnuPN_Click(sender As Object, e As EventArgs) Handles mnuPN.Click
        Menu_Click("PN")
    End Sub

    ''' <summary>
    ''' Resets the whole design: frame and frame options first, then all four panel slots, the
    ''' height and add-on labels, the raceways and door-swing label, the type selection and the
    ''' special-item state. It ends by repainting pnlDesign.
    ''' </summary>
    Private Sub ClearAll()
        ' ClearFrame and ClearFrameOptions run before the panel slots are reset, and
        ' ClearFrameOptions is given True for both of its flags.
        ClearFrame()
        ClearFrameOptions(True, True)
        ' All four panel slots and their labels are hidden.
        For lCount As Integer = 0 To 3
            Outsidepanel(lCount).Visible = False
            Insidepanel(lCount).Visible = False
            pnlLabel(lCount).Visible = False
            ' PT_None is the type that mnuCatalogView_Panel_Click tests on panel 0 when choosing
            ' which panel to show.
            cPanel(lCount).Type = cTLEPanel.PanelTypes.PT_None
            ' Together with the "000" total label below, height PH_0 shows a design with no
            ' panels.
            cPanel(lCount).pHeightTotal = cTLEPanel.PanelHeights.PH_0
        Next lCount
        ' The labels are set straight to zero placeholders: three digits for the total, two each
        ' for base and add-on heights, and the add-on count in parentheses.
        lblTotalHeight.Text = "000"
        lblBaseHeight.Text = "00"
        lblAddOnHeight.Text = "00"
        lblNumberOfAddOn.Text = "(0)"
        OutsidePanel_raceway.Visible = False
        InsidePanel_raceway.Visible = False
        lblDoorSwing.Visible = False

        ' typeChanged is cleared here, whereas mnuTileToDefault_Click and EditTileColor set it
        ' after a change.
        typeChanged = False
        cboTypes.Text = ""
        pnlType.Visible = False
        ' Both context menus are detached, so right-clicking the type panel or the design panel
        ' shows no menu until one is assigned again.
        pnlType.ContextMenuStrip = Nothing
        pnlDesign.ContextMenuStrip = Nothing
        ' Special width and the make-special flag are reset, so a new design does not start with
        ' an earlier special.
        mSelriliaSpecials._specialWidth = ""
        mSelriliaSpecials.MakeSpecialItem = 0
        ' Refresh repaints pnlDesign at once, so the hidden panels and labels disappear without
        ' waiting for the next paint.
        pnlDesign.Refresh()
    End Sub

    Private Sub mnuPath_Click(sender As Object, e As EventArgs) Handles mnuPath.Click
        cmm.ShowProjectPath(strTheProjectPath)
        ' After the path dialog the form's topmost state follows boolAlwaysOnTop again.
        Me.TopMost = boolAlwaysOnTop
    End Sub

    Private Sub mnuOnTop_Click(sender As Object, e As EventArgs) Handles mnuOnTop.Click
        Menu_Click("OnTop")
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        Menu_Click("Help")
    End Sub

    Private Sub mnuStatusbar_Click(sender As Object, e As EventArgs) Handles mnuStatusbar.Click
        Menu_Click("StatusBar")
    End Sub

    Private Sub mnuShowTip_Click(sender As Object, e As EventArgs) Handles mnuShowTip.Click
        ' This is the same toggle as the toolbar item tagged "Tip". boolViewTips is flipped first,
        ' so ShowTips sees the new value.
        boolViewTips = Not boolViewTips
        ShowTips()
    End Sub

    Private Sub mnuSIFTag5SideLevel_Click(sender As Object, e As EventArgs) Handles mnuSIFTag5SideLevel.Click
        ' The side-level item and the colour item share sifOption_Color, which takes False here
        ' and True for the colour item.
        sifOption_Color(False)
    End Sub

    Private Sub mnuSIFTag5Color_Click(sender As Object, e As EventArgs) Handles mnuSIFTag5Color.Click
        sifOption_Color(True)
    End Sub

    Private Sub mnuFlattened_Click(sender As Object, e As EventArgs) Handles mnuFlattened.Click
        ' Switching to Flattened calls SetFormatSwitch(True) at once with no prompt, unlike the
        ' switch to Panel Matrix below.
        SetFormatSwitch(True)
    End Sub

    Private Sub mnuPanelMatrix_Click(sender As Object, e As EventArgs) Handles mnuPanelMatrix.Click
        ' The prompt appears only when switching to Panel Matrix from the unchecked state. Only
        ' Yes changes the format; No and Cancel leave it as it is.
        If Not mnuPanelMatrix.Checked Then
            ' Chr(13) breaks the message into lines, and two in a row leave a blank line before
            ' the question.
            If MsgBox("Attention:" & Chr(13) & "Effective Sept. 1, 2012, you must use the new Selrilia Flattened SIF for all orders transmitted to Selrilia." & Chr(13) &
                      "Please contact LanleVel help desk or your Selrilia Order Entry Representative for assistance." & Chr(13) & Chr(13) &
                      "Are you sure you want to switch panel format from 'Flattened' to 'Panel Matrix'?",
                      MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel, "Panel Design") = MsgBoxResult.Yes Then

                ' False selects Panel Matrix, the counterpart of True in mnuFlattened_Click.
                ' Neither handler changes the checked state of the menu items itself.
                SetFormatSwitch(False)

            End If
        End If
    End Sub

    ''' <summary>
    ''' The main-menu and context-menu remove-top items both call AddOn_Remove, and
    ''' UpdatePanelOptionMenu enables them under the same condition.
    ''' </summary>
    Private Sub mnuRemoveTop_Click(sender As Object, e As EventArgs) Handles mnuRemoveTop.Click
        AddOn_Remove()
    End Sub

    Private Sub mnuCRemoveTop_Click(sender As Object, e As EventArgs) Handles mnuCRemoveTop.Click
        AddOn_Remove()
    End Sub

    ''' <summary>
    ''' The context-menu clear-all runs ClearAll, which resets panels and frame. mnuClearAll_Click
    ''' below only clears tiles through ClearAllTiles, so the two similarly named items do different
    ''' things.
    ''' </summary>
    Private Sub mnuCClearAll_Click(sender As Object, e As EventArgs) Handles mnuCClearAll.Click
        ClearAll()
    End Sub

    ''' <summary>
    ''' The main-menu and context-menu remove-all items share RemoveAllAddOns and the same enable
    ''' rule.
    ''' </summary>
    Private Sub mnuRemoveAll_Click(sender As Object, e As EventArgs) Handles mnuRemoveAll.Click
        RemoveAllAddOns()
    End Sub

    Private Sub mnuCRemoveAll_Click(sender As Object, e As EventArgs) Handles mnuCRemoveAll.Click
        RemoveAllAddOns()
    End Sub

    Private Sub mnuClearAll_Click(sender As Object, e As EventArgs) Handles mnuClearAll.Click
        ' ClearAllTiles runs only when CheckIfTilesPlaced returns True. The same check decides
        ' whether this item is enabled in UpdatePanelOptionMenu.
        If CheckIfTilesPlaced() Then ClearAllTiles()
    End Sub

    Private Sub mnuCClearAllElements_Click(sender As Object, e As EventArgs) Handles mnuCClearAllElements.Click
        If CheckIfTilesPlaced() Then ClearAllTiles()
    End Sub

    Private Sub mnuProperties_Click(sender As Object, e As EventArgs) Handles mnuProperties.Click
        ' The main-menu item always edits the frame properties of panel slot 0. The context-menu
        ' version uses selectedPanelIndex instead.
        UpdateFrameProperty(0)
    End Sub

    Private Sub mnuCProperties_Click(sender As Object, e As EventArgs) Handles mnuCProperties.Click
        UpdateFrameProperty(selectedPanelIndex)
    End Sub

    Private Sub mnuDeleteTile_Click(sender As Object, e As EventArgs) Handles mnuDeleteTile.Click
        ' ClearTile removes the current tile first, so CheckForStrays then runs on the layout
        ' without it.
        ClearTile(IntcurrentTile)
        CheckForStrays()
    End Sub

    Private Sub mnuTileProperties_Click(sender As Object, e As EventArgs) Handles mnuTileProperties.Click
        ' Opens the element property editor for the tile in IntcurrentTile.
        UpdateElementProperty(IntcurrentTile)
    End Sub

    ''' <summary>
    ''' Fills the special-item dialog from the current tile's stored special data and writes the
    ''' results back to the tile.
    ''' </summary>
    Private Sub mnuMakeSpecials_Click(sender As Object, e As EventArgs) Handles mnuMakeSpecials.Click
        ' MakeSpecialItem is set before the dialog opens. ClearAll resets it to 0.
        MakeSpecialItem = 1
        With cTile(IntcurrentTile)
            ' makeSpecialWidth supplies the starting width. It is stored in
            ' mSelriliaSpecials._specialWidth before ShowSpecialDialog receives _specialWidth.
            mSelriliaSpecials._specialWidth = makeSpecialWidth()
            ' The current tile's special fields are passed in as the dialog's starting values, and
            ' the last argument is an empty string.
            cSelriliaSpecials.ShowSpecialDialog(.Specials.special, _specialWidth, .Specials.sListPrice, .Specials.sPartDescription, .Specials.sSIFNote, .Specials.sReportNote, .Specials.sPartnumber, "")
            ' The tile's special fields change only when the dialog was not cancelled. On cancel
            ' the tile keeps its previous special data and part number.
            If Not cSelriliaSpecials.Cancel Then
                ' Results are read back field by field from the cSelriliaSpecials properties after
                ' the dialog returns.
                .Specials.special = cSelriliaSpecials.specialSpecial
                .Specials.sWidth = cSelriliaSpecials.specialWidth
                .Specials.sListPrice = cSelriliaSpecials.specialListPrice
                .Specials.sPartDescription = cSelriliaSpecials.specialPartDescription
                .Specials.sSIFNote = cSelriliaSpecials.specialSIFNote
                .Specials.sReportNote = cSelriliaSpecials.specialReportNote
                .Specials.sPartnumber = cSelriliaSpecials.specialPartnumber
                ' The module-level width is set to the tile's newly accepted sWidth, so the two
                ' hold the same value afterwards.
                mSelriliaSpecials._specialWidth = .Specials.sWidth
                ' A red fore colour marks the tile as a special.
                .ForeColor = Color.Red
                ' The part number is looked up again with the new special width, so a changed
                ' width gives a different part number.
                .PartNumber = FindPartNumber_Tile(mTileInfo.IntcurrentTile, mTileInfo.ConvertTileHeight_TH_STR(.TileHeight), .Specials.sWidth)
                ' AssignTilePartnumber runs only after the recomputed part number has been stored
                ' on the tile.
                AssignTilePartnumber(mTileInfo.IntcurrentTile)
            End If
        End With
    End Sub

    Private Sub mnuMatch_Click(sender As Object, e As EventArgs) Handles mnuMatch.Click
        ' mnuMatch and mnuCMatch both call MatchInside2Outside, and the same CheckIfTilesPlaced
        ' result enables both.
        MatchInside2Outside()
    End Sub

    Private Sub mnuPopupPanel_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuPopupPanel.Opening
        ' The enabled states are recalculated each time the popup opens, so they reflect the tiles
        ' and panels at that moment.
        UpdatePanelOptionMenu()
    End Sub

    Private Sub mnuOptions_DropDownOpening(sender As Object, e As EventArgs) Handles mnuOptions.DropDownOpening
        ' The main Options menu runs the same routine when its drop-down opens, so both menus
        ' share one set of enable rules.
        UpdatePanelOptionMenu()
    End Sub

    ''' <summary>
    ''' Sets the Enabled state of main-menu and context-menu items from three things: whether tiles
    ''' are placed, whether panel slot 0 is visible, and whether the top stacked panel is visible.
    ''' </summary>
    Private Sub UpdatePanelOptionMenu()
        ' The tile check runs once here and its result drives every menu item that needs placed
        ' tiles.
        Dim bTilesPlaced As Boolean = CheckIfTilesPlaced()

        ' Clearing and both match directions, on both menus, are enabled only when
        ' CheckIfTilesPlaced returned True.
        mnuClearAll.Enabled = bTilesPlaced
        mnuMatch.Enabled = bTilesPlaced
        mnuCMatch.Enabled = bTilesPlaced
        mnuMatchOutToIn.Enabled = bTilesPlaced
        mnuCMatchOutToIn.Enabled = bTilesPlaced

        ' Panel options on both menus follow cPanel(0).Visible alone.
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
            ' Example: with StackOnCount 2, cPanel(2).Visible alone decides all four remove items.
            ' If panel 2 is hidden, they are all disabled.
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

    ''' <summary>
    ''' Works in two passes over the 15 tile slots. The first clears outside tiles, and the second
    ''' copies qualifying inside tiles to the outside.
    ''' </summary>
    Private Sub mnuMatchOutToIn_Click(sender As Object, e As EventArgs) Handles mnuMatchOutToIn.Click
        ' The first pass clears every placed outside tile except the glazed types listed, so the
        ' outside side ends up holding the kept glazed tiles plus the copies made below. It must
        ' finish before the copy pass starts.
        For lCount = 0 To 14
            If cTile(lCount).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                If cTile(lCount).Placed Then
                    ' The kept types are the eight glazed kinds named here. Each Not test applies
                    ' to the same tile, so a tile is cleared only when its type matches none of
                    ' them.
                    If Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed_Corridor And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glazed_Corridor And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor Then
                        ' Enabled is set to False before ClearTile runs on the slot.
                        cTile(lCount).Enabled = False
                        ClearTile(lCount)
                    End If
                End If
            End If
        Next lCount

        For lCount = 0 To 14
            ' Copies made in this loop are marked PanelOutside. When the loop later reaches a
            ' copy's index, this test skips it, so nothing is copied twice.
            If cTile(lCount).Placed And cTile(lCount).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
                ' Only inside tiles whose type is not in this list are copied. Each copy takes a
                ' free slot among the 15 tiles, indexes 0 to 14.
                If Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Glazed_Corridor_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Double_Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed_Back And Not cTile(lCount).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back Then
                    ' A free slot is requested separately for each qualifying inside tile, so the
                    ' number of copies is limited by the slots FindAvailableTileIndex can still
                    ' find.
                    Dim cNewTile As Short = FindAvailableTileIndex()
                    ' A return of 100 is treated as meaning no free tile slot is left.
                    If cNewTile <> 100 Then
                        With cTile(cNewTile)
                            ' The slot's Index is set to its own position, and Placeable is set to
                            ' 0 for the copy.
                            .Index = cNewTile
                            .Enabled = True
                            .Placed = True
                            .Placeable = 0
                            ' Type, heights, caption, colours and level values are taken from the
                            ' inside tile.
                            .Type = cTile(lCount).Type
                            .Height = cTile(lCount).Height
                            .TileHeight = cTile(lCount).TileHeight
                            .Caption = cTile(lCount).Caption
                            .ButtonColor = cTile(lCount).ButtonColor
                            .ACADColor = cTile(lCount).ACADColor
                            .StackOnLevel = cTile(lCount).StackOnLevel
                            .Level = cTile(lCount).Level
                            ' Only the side changes: PanelLocation becomes PanelOutside while Top
                            ' stays at the inside tile's value.
                            .PanelLocation = TLEPAD.PanelLocations.PanelOutside
                            .Top = cTile(lCount).Top
                            ' The copy keeps the inside tile's Top and level but is moved to the
                            ' outside panel's left edge. Its Placed fields are set to match, so
                            ' the tile is treated as placed there.
                            .Left = outsidePanelLeft
                            ' The Placed fields record the new position. PlacedTop and PlacedLevel
                            ' repeat the source tile's Top and Level, and PlacedLocation takes the
                            ' outside location just set.
                            .PlacedLeft = .Left
                            .PlacedLevel = cTile(lCount).Level
                            .PlacedLocation = .PanelLocation
                            .PlacedTop = cTile(lCount).Top
                            ' Place_Type, part number, picture, patterns, power and finish
                            ' settings, counters, options, glazing finish, fore colour and special
                            ' data all follow the source tile.
                            .Place_Type = cTile(lCount).Type
                            .PartNumber = cTile(lCount).PartNumber
                            .Caption = cTile(lCount).Caption
                            .Picture = cTile(lCount).Picture
                            .Patterns = cTile(lCount).Patterns
                            .PowerConfiguration = cTile(lCount).PowerConfiguration
                            .InterationalPowerConfiguration = cTile(lCount).InterationalPowerConfiguration
                            .TileFrameStyle = cTile(lCount).TileFrameStyle
                            .FinishStyle = cTile(lCount).FinishStyle
                            .PowerLocation = cTile(lCount).PowerLocation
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
                            ' The copy is raised in z-order and then made visible.
                            .BringToFront()
                            .Visible = True
                        End With
                    Else
                        ' The message appears for the first qualifying inside tile that finds no
                        ' free slot.
                        MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles Available")
                        ' Exiting here keeps the copies already made and the outside tiles already
                        ' cleared. The two sides are left only partly matched.
                        Exit Sub
                    End If
                End If
            End If
        Next lCount
    End Sub

    Private Sub mnuCMatchOutToIn_Click(sender As Object, e As EventArgs) Handles mnuCMatchOutToIn.Click
        ' The context-menu item runs the main handler, passing on its own sender and arguments.
        mnuMatchOutToIn_Click(sender, e)
    End Sub

    Private Sub mnuCMatch_Click(sender As Object, e As EventArgs) Handles mnuCMatch.Click
        MatchInside2Outside()
    End Sub

    ''' <summary>
    ''' Works in the opposite direction to mnuDefaultToTile_Click. Here the default colour flows to
    ''' the current tile; there the tile's colour flows to the default.
    ''' </summary>
    Private Sub mnuTileToDefault_Click(sender As Object, e As EventArgs) Handles mnuTileToDefault.Click
        ' The tile takes the status-bar default colour and its matching ACAD colour. typeChanged
        ' records that the design was modified.
        cTile(IntcurrentTile).ButtonColor = picStatusBarColor.BackColor
        ' FindACAD_Color maps the new colour to its ACAD value, so ButtonColor and ACADColor
        ' change together.
        cTile(IntcurrentTile).ACADColor = ccolor.FindACAD_Color(picStatusBarColor.BackColor)
        typeChanged = True
    End Sub

    Private Sub mnuDefaultToTile_Click(sender As Object, e As EventArgs) Handles mnuDefaultToTile.Click
        ' The status-bar swatch takes the current tile's ButtonColor. No tile is changed, and
        ' typeChanged is left as it is.
        picStatusBarColor.BackColor = cTile(IntcurrentTile).ButtonColor
        ' The tile colour becomes the default and is saved to settings at once.
        My.Settings.FabricColor = picStatusBarColor.BackColor
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks on the clicked item's Tag text. Every item needs a Tag, because
    ''' ToString on a Nothing Tag throws a NullReferenceException. A Tag with no matching Case is
    ''' ignored.
    ''' </summary>
    Private Sub MnuToolBar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MnuToolBar.ItemClicked
        Select Case e.ClickedItem.Tag.ToString
            Case "New" : Menu_Click("New")
            Case "Open" : Menu_Click("Open")
            ' Save calls SaveFiles with False. SaveAs, Print and Preview call their own routines
            ' rather than Menu_Click.
            Case "Save" : SaveFiles(False)
            Case "SaveAs" : SaveAs()
            Case "Print" : DoPrint()
            Case "Preview" : DoPrintPreview()
            Case "PN" : Menu_Click("PN")
            Case "Graph" : Menu_Click("Graph")
            Case "OnTop" : Menu_Click("OnTop")
            Case "Status" : Menu_Click("StatusBar")
            Case "Help" : Menu_Click("Help")
            ' The Tip and Catalog cases run several statements on one line, joined with colons.
            Case "Tip" : boolViewTips = Not boolViewTips : ShowTips()
            Case "Exit" : Me.Close()
            ' Catalog view is toggled, and the new state is saved to settings at once.
            Case "Catalog" : btCatalogView.Checked = Not btCatalogView.Checked : boolCatalogView = btCatalogView.Checked : My.Settings.CatalogView = boolCatalogView : My.Settings.Save()
            ' "Elevations" is the Tag given to the button that EnsureElevationActions adds.
            Case "Elevations" : Menu_Click("Elevations")
        End Select
    End Sub

    ''' <summary>
    ''' Adds an Elevations item to the View menu and an "Elev" button to the toolbar, each only when
    ''' no item with its Name is already there.
    ''' </summary>
    Private Sub EnsureElevationActions()
        ' The key checks make this safe to call more than once without adding a second menu item
        ' or button.
        If Not mnuView.DropDownItems.ContainsKey("mnuElevations") Then
            Dim MnuElevations As New ToolStripMenuItem("Elevations")
            ' This Name must equal the key tested by ContainsKey above, or every call would add
            ' another item.
            MnuElevations.Name = "mnuElevations"
            ' The lambda ignores its sender and arguments and sends the same "Elevations" key the
            ' toolbar uses.
            AddHandler MnuElevations.Click, Sub(sender, e) Menu_Click("Elevations")
            mnuView.DropDownItems.Add(MnuElevations)
        End If

        If Not MnuToolBar.Items.ContainsKey("btElevations") Then
            Dim btElevations As New ToolStripButton("Elev")
            ' ContainsKey matches the Name "btElevations", not the Tag.
            btElevations.Name = "btElevations"
            btElevations.Tag = "Elevations"
            ' The button is text only, so the short caption "Elev" is shown with no image.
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
    ''' <summary>
    ''' Shows the colour picker with the ten-entry palette. EditTile then decides whether the chosen
    ''' colour goes to tiles or to the status-bar default colour. TopMost is restored at the end.
    ''' </summary>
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
            ' The colour loop detects its first entry by ColorList being empty, while the label
            ' loop uses sColor = 1. Both produce lists with no leading space. Example: red, pure
            ' green and blue give "255 65280 16711680".
            If ColorList = "" Then
                ColorList = CStr(ColorTranslator.ToOle(ColorColor(sColor)))
            Else
                ColorList = ColorList & " " & CStr(ColorTranslator.ToOle(ColorColor(sColor)))
            End If
        Next sColor

        For sColor = 1 To 10
            If sColor = 1 Then
                ' Example: labels "red" and "blue" become "RED BLUE".
                LabelList = UCase(ColorText(sColor))
            Else
                LabelList = LabelList & " " & UCase(ColorText(sColor))
            End If
        Next sColor

        ' LoadColor is the colour the picker starts from, and the two lists supply its palette
        ' values and labels.
        ccolor.LoadColorPicker(LoadColor, ColorList, LabelList)

        ' Nothing is applied, to tiles or to the palette, unless OkToChangeColor is True after the
        ' picker returns.
        If ccolor.OkToChangeColor Then
            If EditTile Then
                ' Every placed tile that had the previous colour is recoloured, not only the
                ' current tile. Its ACAD colour is updated along with it.
                For sColor = 0 To 14
                    If cTile(sColor).Placed Then
                        ' A tile is recoloured when its ButtonColor equals PreviouseColor. Color
                        ' equality compares the whole Color structure, so a named colour and an
                        ' ARGB colour with the same value do not match.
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
                ' Without EditTile only the status-bar default colour changes. Unlike
                ' mnuDefaultToTile_Click, nothing is written to My.Settings here.
                picStatusBarColor.BackColor = ccolor.ColorToChangeTo
            End If

            ' The picker's palette is copied back only when the change was accepted, so palette
            ' edits are dropped on cancel.
            For sColor = 1 To 10
                ' ColorPal_Color and ColorPal_Label are read for entries 1 to 10, the same range
                ' that was passed to the picker.
                ColorColor(sColor) = ccolor.ColorPal_Color(sColor)
                ColorText(sColor) = ccolor.ColorPal_Label(sColor)
            Next sColor
        End If

        If boolAlwaysOnTop Then Me.TopMost = True Else Me.TopMost = False
    End Sub
#End Region
End Class
