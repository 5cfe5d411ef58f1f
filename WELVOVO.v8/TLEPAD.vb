' Implements a draggable button control that stands for a tile, whose size, colour, tag, caption
' and power or communication cut-out pictures follow from enum-typed properties. Setting Type
' picks ButtonColor and Tag from groups of tile types, then derives ACADColor and sets Caption
' through TypeSTR. Setting TileHeight resizes the base control, PowerConfiguration and
' InterationalPowerConfiguration choose which pictures show, their images and horizontal offsets,
' and PowerLocation sets their vertical offsets from TileHeight, Tile_Type and the first cPanel
' entry's frame style. Setters read each other's fields but never re-run each other, so set
' TileHeight, Type, FinishStyle and the configurations before PowerLocation, and FinishStyle
' before Type.
Imports System.ComponentModel
Imports WELVOVO.v8.mDeclare

<System.Drawing.ToolboxBitmap(GetType(TLEPAD), "dragbutton.bmp")> _
Partial Public Class TLEPAD
    Inherits DragButtonLib.v8.PBDragButton

    ''' <summary>
    ''' Builds the designer controls first, because the next line reads picIntComm's image and the
    ''' property setters below touch the picture boxes.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Keeps the designer image of picIntComm before any CALA configuration replaces it, so the
        ' PowerCutOut_4_1Comm and Comm_1_CutOut cases can put it back.
        Tile_IntCommImage = picIntComm.Image

        ' Add any initialization after the InitializeComponent() call.
        Me.Tile_Height = TileHeights.TH_15
        ' Goes through the Type setter, so the new control starts with the fabric colour, Tag
        ' "Fabric", the matching ACADColor and the acoustic caption.
        Me.Type = TileTypes.Acoustic
        ' Placeholder width and list price strings for the Specials record until real values are
        ' assigned.
        Me.Specials.sWidth = "xx"
        Me.Specials.sListPrice = "0.00"
    End Sub

    ''' <summary>
    ''' Shows the option list as a tooltip on picOption once TileON_Counter is above zero or
    ''' Complete is set; otherwise the tooltip is cleared so hovering shows nothing.
    ''' </summary>
    Private Sub picOption_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOption.MouseHover
        Dim sTemp As String

        Try
            ' Or does not short-circuit, so both TileON_Counter and Complete are read on every
            ' hover.
            If TileON_Counter > 0 Or Complete Then
                Dim optiontip As String = New SelreBex.v8.cComm().OptionsOnToolTip(1, "Option", "Description")
                optiontip = optiontip + "-----------------------------------------------------"

                ' The tooltip title is the tile's PartNumber, with the body built below.
                ToolTip.ToolTipTitle = PartNumber
                ' For a special, its part number and description come first, followed by a blank
                ' line before the option list.
                If Specials.special Then
                    sTemp = Specials.sPartnumber & vbCr & Specials.sPartDescription & vbCr & vbCr
                End If
                ' When the tile is not special sTemp is still Nothing, and VB's & treats Nothing
                ' as an empty string, so the text is just the option list plus a carriage return.
                sTemp = sTemp & optiontip & vbCr
                ToolTip.SetToolTip(sender, sTemp)
            Else
                ' An empty string removes any tooltip left on the sender from an earlier hover.
                ToolTip.SetToolTip(sender, "")
            End If

        Catch ex As Exception
            ' Any failure while building the tooltip is reported in a message box and not
            ' rethrown, so hovering cannot end the event handler with an exception.
            MsgBox(ex.Message + vbCr + ex.ToString(), vbInformation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Read by the InterationalPowerConfiguration setter to choose picIntComm and picIntPower
    ''' images and visibility; None hides both pictures.
    ''' </summary>
    Public Enum InternationalPowerConfigurations
        PowerCutOut_4_NoComm = 1
        PowerCutOut_4_1Comm = 2
        Comm_1_CutOut = 3
        Power_2_CutOut = 4
        CALA_2Outlet = 5
        CALA_4Outlet = 6
        None = 0
    End Enum
    ''' <summary>
    ''' Read by the PowerConfiguration setter to choose picPowerComm's image and Left offset; None
    ''' hides it.
    ''' </summary>
    Public Enum PowerConfigurations
        Power = 1
        Power_Comm = 2
        Comm = 3
        CALA_2Outlet = 4
        CALA_4Outlet = 5
        None = 0
    End Enum
    ''' <summary>
    ''' Only stored and returned through GlazingFinish; no logic here branches on these values.
    ''' </summary>
    Public Enum GlazingFinishStyles
        Clear = 5
        Frost = 6
        None = 0
    End Enum

    ''' <summary>
    ''' PowerLocation setter moves pictures only for T, B, U and A; N is the default and leaves
    ''' every picture where it was.
    ''' </summary>
    Public Enum PowerLocations
        A = 1
        B = 2
        T = 3
        U = 4
        N = 0
    End Enum

    ''' <summary>
    ''' The numeric value is used directly as the control height by the TileHeight setter, so TH_15
    ''' = 45 makes the control 45 pixels high and TH_30 makes it 90.
    ''' </summary>
    Public Enum TileHeights
        TH_0 = 1
        TH_5 = 15
        TH_6 = 18
        TH_9 = 28
        TH_12 = 36
        TH_15 = 45
        TH_20 = 60
        TH_21 = 63
        TH_24 = 72
        TH_26 = 78
        TH_29 = 88
        TH_30 = 90
        TH_32 = 96
        TH_35 = 106
        TH_36 = 108
        TH_41 = 123
        TH_45 = 135
        TH_50 = 150
        TH_60 = 180
    End Enum

    ''' <summary>
    ''' The Type setter groups these values into colour families; values it does not list, such as
    ''' None_PT, NA, ImageOnly, Acoustic_GeneralNote, Acoustic_KeyNote, ClothHanger_SG and
    ''' StickyNote_CW, leave ButtonColor and Tag as they were.
    ''' </summary>
    Public Enum TileTypes
        [Fabric] = 4
        [Fabric_Corridor] = 5
        [Fabric_FloorFlush] = 6
        [Fabric_FloorFlush_Corridor] = 37
        [Fabric_PowerComm] = 11
        [Wood_PowerComm] = 12
        [Wood_PowerComm_CW] = 47
        [Monolithic_Laminate_Power] = 69
        [Monolithic_Laminate_Power_CW] = 70
        [Monolithic_Metal_Power] = 65
        [Monolithic_Metal_Power_CW] = 66
        [Monolithic_Wood_Power] = 67
        [Monolithic_Wood_Power_CW] = 68
        [Wood_PowerComm_FloorFlush] = 50
        [Wood_PowerComm_FloorFlush_CW] = 51
        [Laminate_PowerComm_FloorFlush] = 55
        [Laminate_PowerComm_FloorFlush_CW] = 59
        [Architectural_FloorFlush] = 26
        [Architectural_FloorFlush_Corridor] = 36
        [None_PT] = 0
        [Acoustic] = 1
        [Acoustic_Corridor] = 2
        [Acoustic_FloorFlush] = 3
        [Wood] = 7
        [Wood_Corridor] = 8
        [BaseBoard] = 9
        [Acoustic_PowerComm] = 10
        [International_PowerComm] = 13
        [Accessory] = 14
        [Whiteboard] = 15
        [Glazed] = 16
        [Glazed_Corridor] = 17
        [Double_Glazed] = 18
        [Double_Glazed_Corridor] = 19
        [Architectural_Glazed] = 20
        [Architectural_Glazed_Corridor] = 21
        [Double_Architectural_Glazed] = 22
        [Double_Architectural_Glazed_Corridor] = 23
        [Architectural] = 24
        [Architectural_Corridor] = 25
        [Glazed_Back] = 27
        [Glazed_Corridor_Back] = 28
        [Double_Glazed_Back] = 29
        [Double_Glaze_Corridor_Back] = 30
        [Architectural_Glazed_Back] = 31
        [Architectural_Glazed_Corridor_Back] = 32
        [Double_Architectural_Glazed_Back] = 33
        [Double_Architectural_Glazed_Corridor_Back] = 34
        [Acoustic_FloorFlush_Corridor] = 38
        [BaseBoard_Corridor] = 39
        [Metal] = 40
        [Metal_Corridor] = 41
        [Metal_FloorFlush] = 42
        [Metal_FloorFlush_Corridor] = 43
        [Metal_PowerComm] = 44
        [Acoustic_PowerComm_CW] = 45
        [Accessory_CW] = 46
        [Wood_FloorFlush] = 48
        [Wood_FloorFlush_CW] = 49
        [Laminate] = 52
        [Laminate_FloorFlush] = 53
        [Laminate_PowerComm] = 54
        [Laminate_CW] = 56
        [Laminate_FloorFlush_CW] = 57
        [Laminate_PowerComm_CW] = 58
        [Metal_PowerComm_FloorFlush] = 60
        [Metal_PowerComm_CW] = 61
        [Metal_PowerComm_FloorFlush_CW] = 62
        [Monolithic_Acoustic_Power] = 63
        [Monolithic_Acoustic_Power_CW] = 64
        [Whiteboard_CW] = 71
        [NA] = 72
        [ImageOnly] = 73
        [Acoustic_GeneralNote] = 74
        [Acoustic_KeyNote] = 75
        [ClothHanger_SG] = 76
        [StickyNote_CW] = 77
    End Enum
    ''' <summary>
    ''' Holds only Acoustic, with the same underlying value 1 as TileTypes.Acoustic, so the two
    ''' convert to each other without loss.
    ''' </summary>
    Public Enum TileOutsideTypes
        Acoustic = TileTypes.Acoustic
    End Enum
    ''' <summary>
    ''' Only stored and returned through Patterns.
    ''' </summary>
    Public Enum TilePatterns
        SquareSolo = 201 '1 Element  '1 pattern: 1 element
        Louvered = 304  '1 Element  '1 pattern: 2 elements (visible space, louvers)
        LouverSolo = 305    '1 Element  '1 pattern: 1 element
        DotSolo = 401    '1 Element  '1 pattern: 1 element
        LargeDot = 402   '1 Element  '1 pattern: 1 element
        None = 0
    End Enum
    ''' <summary>
    ''' The Type setter reads this to colour BaseBoard and BaseBoard_Corridor tiles, and the
    ''' FinishStyle setter tags F as "Fabric".
    ''' </summary>
    Public Enum TileFinishStyles
        F = 1
        W = 2
        M = 3
        A = 4
        None = 0
    End Enum

    ''' <summary>
    ''' Only stored and returned through TileFrameStyle.
    ''' </summary>
    Public Enum TileFrameStyles
        S = 1
        W = 2
        N = 0
    End Enum

    ''' <summary>
    ''' The Type setter reads this for Whiteboard tiles; any value other than NT counts as no tray.
    ''' </summary>
    Public Enum WhiteBoardOptions
        None = 0
        NN = 1 'No tray
        NT = 2 'tray
    End Enum
    ''' <summary>
    ''' Used by both PlacedLocation and PanelLocation, which keep separate fields.
    ''' </summary>
    Public Enum PanelLocations
        PanelInside = 1 'El tile is on the inside of the panel
        PanelOutside = 0 'El tile is on the outside of the panel
        Panel2sides = 2
    End Enum

    ''' <summary>
    ''' Pixel height as an enum; the constructor sets it to TH_15 without resizing the control.
    ''' </summary>
    Private Tile_Height As TileHeights
    Private Tile_Type As TileTypes
    ''' <summary>
    ''' Kept apart from Tile_Type and not read by any logic here.
    ''' </summary>
    Private Tile_PlaceType As TileTypes
    Private Tile_Patterns As TilePatterns = TilePatterns.None
    Private Tile_FinishStyle As TileFinishStyles = TileFinishStyles.None
    ''' <summary>
    ''' Defaults to Power, not None, so PowerLocation positions picPowerComm even when
    ''' PowerConfiguration was never assigned.
    ''' </summary>
    Private Tile_PowerConfiguration As PowerConfigurations = PowerConfigurations.Power
    Private Tile_PowerLocation As PowerLocations = PowerLocations.N
    Private Tile_InternationalPowerConfigurations As InternationalPowerConfigurations = InternationalPowerConfigurations.None
    Private Tile_TileFrameStyle As TileFrameStyles = TileFrameStyles.N
    Private Tile_GlazingFinishStyle As GlazingFinishStyles = GlazingFinishStyles.None
    ''' <summary>
    ''' Only stored and returned through VeritcalPosition.
    ''' </summary>
    Private Tile_VerticalPosition As Integer
    Private Tile_Imported As Boolean
    Private Tile_pLocaction As PanelLocations
    Private Tile_Locaction As PanelLocations
    Private Tile_WhiteBoardOption As WhiteBoardOptions
    Private Tile_IntCommImage As System.Drawing.Image

    ''' <summary>
    ''' Public field with no logic here that reads or writes it.
    ''' </summary>
    Public PriceLine As SelreBex.v8.cPriceLineInfoStructure.PriceLine
    Public Specials As JalmeVo.v8.cSelriliaSpecials.BeltaraSpecials

    ''' <summary>
    ''' Setting a location recomputes only the Top of the cut-out pictures from the current height,
    ''' type and configurations; later changes to those do not move the pictures again, so this
    ''' should be set last.
    ''' </summary>
    Public Property PowerLocation() As PowerLocations
        Get
            Return Tile_PowerLocation
        End Get
        Set(ByVal value As PowerLocations)
            Tile_PowerLocation = value
            ' Only the picPowerComm layout depends on the standard configuration; the
            ' international pictures are handled in the next block.
            If Tile_PowerConfiguration <> PowerConfigurations.None Then
                If Tile_PowerLocation = PowerLocations.T Then
                    picPowerComm.Top = 6
                ElseIf Tile_PowerLocation = PowerLocations.B Then
                    If cPanel(0).panelFrameStyle = WELVOVO.v8.cTLEPanel.PanelFrameStyles.X Then
                        ' TileHeight is converted to its numeric value for the subtraction; with
                        ' TH_30 (90) a frame style of X puts the picture at 70, any other style at
                        ' 77.
                        picPowerComm.Top = TileHeight - 20
                    Else
                        picPowerComm.Top = TileHeight - 13
                    End If
                ElseIf Tile_PowerLocation = PowerLocations.U Then
                    ' Floor-flush power/comm types sit 18 pixels higher; with TH_30, those types
                    ' give 90 - 45 - 18 + 1 = 28 and the rest give 46.
                    Select Case Tile_Type
                        Case TileTypes.Laminate_PowerComm_FloorFlush, TileTypes.Laminate_PowerComm_FloorFlush_CW, _
                             TileTypes.Wood_PowerComm_FloorFlush, TileTypes.Wood_PowerComm_FloorFlush_CW, _
                             TileTypes.Metal_PowerComm_FloorFlush, TileTypes.Metal_PowerComm_FloorFlush_CW
                            picPowerComm.Top = TileHeight - 45 - 18 + 1
                        Case Else
                            picPowerComm.Top = TileHeight - 45 + 1
                    End Select
                ElseIf Tile_PowerLocation = PowerLocations.A Then
                    ' Same 18-pixel lift for floor-flush types, 13 pixels above the U position;
                    ' with TH_30 the result is 14 for floor-flush types and 32 otherwise.
                    Select Case Tile_Type
                        Case TileTypes.Laminate_PowerComm_FloorFlush, TileTypes.Laminate_PowerComm_FloorFlush_CW, _
                            TileTypes.Wood_PowerComm_FloorFlush, TileTypes.Wood_PowerComm_FloorFlush_CW, _
                            TileTypes.Metal_PowerComm_FloorFlush, TileTypes.Metal_PowerComm_FloorFlush_CW

                            picPowerComm.Top = TileHeight - 45 - 18 - 13
                        Case Else
                            picPowerComm.Top = TileHeight - 45 - 13
                    End Select
                End If
            End If
            ' International pictures move only for T and B; U and A leave their Top unchanged.
            If Tile_InternationalPowerConfigurations <> InternationalPowerConfigurations.None Then
                If Tile_PowerLocation = PowerLocations.T Then
                    picIntComm.Top = 6
                    ' The power picture shares the comm picture's Top so the two cut-outs line up
                    ' side by side.
                    picIntPower.Top = picIntComm.Top
                ElseIf Tile_PowerLocation = PowerLocations.B Then
                    If cPanel(0).panelFrameStyle = WELVOVO.v8.cTLEPanel.PanelFrameStyles.X Then
                        ' Two pixels lower than the matching picPowerComm offsets: 22 and 15 here
                        ' against 20 and 13 above.
                        picIntComm.Top = TileHeight - 22
                        picIntPower.Top = picIntComm.Top
                    Else
                        picIntComm.Top = TileHeight - 15
                        picIntPower.Top = picIntComm.Top
                    End If
                End If
            End If

        End Set
    End Property


    ''' <summary>
    ''' Only stored here; the Type setter reads it for Whiteboard tiles, so it has to be set before
    ''' Type to affect that branch.
    ''' </summary>
    <Browsable(False)> _
    Public Property WhiteBoardOption() As WhiteBoardOptions
        Get
            Return Tile_WhiteBoardOption
        End Get
        Set(ByVal value As WhiteBoardOptions)
            Tile_WhiteBoardOption = value
        End Set
    End Property

    ''' <summary>
    ''' Stored separately from PanelLocation; nothing here keeps the two in step.
    ''' </summary>
    <Browsable(False)> _
    Public Property PlacedLocation() As PanelLocations
        Get
            Return Tile_pLocaction
        End Get
        Set(ByVal value As PanelLocations)
            Tile_pLocaction = value
        End Set
    End Property

    Public Property PanelLocation() As PanelLocations
        Get
            Return Tile_Locaction
        End Get
        Set(ByVal value As PanelLocations)
            Tile_Locaction = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property Imported() As Boolean
        Get
            Return Tile_Imported
        End Get
        Set(ByVal value As Boolean)
            Tile_Imported = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the value; no layout here uses it.
    ''' </summary>
    <Browsable(False)> _
    Public Property VeritcalPosition() As Integer
        Get
            Return Tile_VerticalPosition
        End Get
        Set(ByVal value As Integer)
            Tile_VerticalPosition = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property GlazingFinish() As GlazingFinishStyles
        Get
            Return Tile_GlazingFinishStyle
        End Get
        Set(ByVal value As GlazingFinishStyles)
            Tile_GlazingFinishStyle = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property TileFrameStyle() As TileFrameStyles
        Get
            Return Tile_TileFrameStyle
        End Get
        Set(ByVal value As TileFrameStyles)
            Tile_TileFrameStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses which international pictures show, their images and Left offsets; Top is left to the
    ''' PowerLocation setter, which reads this field.
    ''' </summary>
    <Browsable(False)> _
    Public Property InterationalPowerConfiguration() As InternationalPowerConfigurations
        Get
            Return Tile_InternationalPowerConfigurations
        End Get
        Set(ByVal value As InternationalPowerConfigurations)
            Tile_InternationalPowerConfigurations = value
            If Tile_InternationalPowerConfigurations <> InternationalPowerConfigurations.None Then
                Select Case Tile_InternationalPowerConfigurations
                    Case InternationalPowerConfigurations.PowerCutOut_4_1Comm
                        ' The comm picture sits at Left 25 and the power picture at Left 50 in the
                        ' non-CALA cases, side by side.
                        picIntComm.Visible = True
                        picIntComm.Image = Tile_IntCommImage
                        picIntPower.Visible = True
                        picIntComm.Left = 25
                        picIntPower.Left = 50
                        picIntPower.Image = My.Resources.int4power
                    Case InternationalPowerConfigurations.PowerCutOut_4_NoComm
                        ' The comm picture is hidden but its image is not reset, which does not
                        ' matter while it stays hidden.
                        picIntComm.Visible = False
                        picIntPower.Visible = True
                        picIntComm.Left = 25
                        picIntPower.Left = 50
                        picIntPower.Image = My.Resources.int4power
                    Case InternationalPowerConfigurations.Power_2_CutOut
                        picIntComm.Visible = False
                        picIntPower.Visible = True
                        picIntComm.Left = 25
                        picIntPower.Left = 50
                        picIntPower.Image = My.Resources.Int2Power
                    ' This case restores the designer image of picIntComm, replacing any CALA
                    ' image from an earlier setting.
                    Case InternationalPowerConfigurations.Comm_1_CutOut
                        picIntComm.Visible = True
                        picIntComm.Image = Tile_IntCommImage
                        picIntPower.Visible = False
                        picIntComm.Left = 25
                        picIntPower.Left = 50
                    ' CALA layouts reuse picIntComm for a centred cut-out at Left 41 and hide
                    ' picIntPower, so picIntPower's Left is left as it was.
                    Case InternationalPowerConfigurations.CALA_2Outlet
                        picIntComm.Visible = True
                        picIntPower.Visible = False
                        picIntComm.Left = 41
                        picIntComm.Image = My.Resources.CALA2CutOut
                    Case InternationalPowerConfigurations.CALA_4Outlet
                        picIntComm.Visible = True
                        picIntPower.Visible = False
                        picIntComm.Left = 41
                        picIntComm.Image = My.Resources.CALA4CutOut
                End Select
            Else
                picIntComm.Visible = False
                picIntPower.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shows picPowerComm with one of five images, or hides it for None; the picture's Top is set
    ''' separately by PowerLocation.
    ''' </summary>
    <Browsable(False)> _
    Public Property PowerConfiguration() As PowerConfigurations
        Get
            Return Tile_PowerConfiguration
        End Get
        Set(ByVal value As PowerConfigurations)
            Tile_PowerConfiguration = value
            If Tile_PowerConfiguration <> PowerConfigurations.None Then
                picPowerComm.Visible = True
                Select Case Tile_PowerConfiguration
                    Case PowerConfigurations.Power
                        picPowerComm.Image = My.Resources.Power
                        ' The three standard images share Left 36, while the CALA images use 49
                        ' and 41.
                        picPowerComm.Left = 36
                    Case PowerConfigurations.Power_Comm
                        picPowerComm.Image = My.Resources.PowerComm
                        picPowerComm.Left = 36
                    Case PowerConfigurations.Comm
                        picPowerComm.Image = My.Resources.Comm
                        picPowerComm.Left = 36
                    Case PowerConfigurations.CALA_2Outlet
                        picPowerComm.Image = My.Resources.CALA2CutOut
                        picPowerComm.Left = 49
                    Case PowerConfigurations.CALA_4Outlet
                        picPowerComm.Image = My.Resources.CALA4CutOut
                        picPowerComm.Left = 41
                End Select
            Else
                picPowerComm.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only F changes the Tag; other finishes leave the Tag from the last Type setting, and the
    ''' button colour is not recomputed until Type is set again.
    ''' </summary>
    <Browsable(False)> _
    Public Property FinishStyle() As TileFinishStyles
        Get
            Return Tile_FinishStyle
        End Get
        Set(ByVal value As TileFinishStyles)
            Tile_FinishStyle = value
            If value = TileFinishStyles.F Then
                Me.Tag = "Fabric"
            End If
        End Set
    End Property

    Public Property Patterns() As TilePatterns
        Get
            Return Tile_Patterns
        End Get
        Set(ByVal value As TilePatterns)
            Tile_Patterns = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this resizes the base control to the enum's value, for example TH_24 gives a height
    ''' of 72, but does not reposition the cut-out pictures.
    ''' </summary>
    Public Property TileHeight() As TileHeights
        Get
            Return Tile_Height
        End Get
        Set(ByVal value As TileHeights)
            Tile_Height = value
            MyBase.Height = Tile_Height
        End Set
    End Property

    Public ReadOnly Property HeightSTR() As String
        Get
            ' The text form of the height comes from mTileInfo.ConvertTileHeight_TH_STR, not from
            ' the enum name.
            Return mTileInfo.ConvertTileHeight_TH_STR(Tile_Height)
        End Get
    End Property

    <Browsable(False)> _
    Public Property Place_Type() As TileTypes
        Get
            Return Tile_PlaceType
        End Get
        Set(ByVal value As TileTypes)
            Tile_PlaceType = value
        End Set
    End Property

    ''' <summary>
    ''' The setter colours and tags the button by type family before storing the type, then
    ''' recomputes ACADColor and Caption from the result.
    ''' </summary>
    Public Property Type() As TileTypes
        Get
            Return Tile_Type
        End Get
        Set(ByVal value As TileTypes)
            Select Case value
                Case TileTypes.Fabric, TileTypes.Fabric_FloorFlush, TileTypes.Acoustic, TileTypes.Acoustic_FloorFlush, TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.International_PowerComm, TileTypes.Monolithic_Acoustic_Power
                    Me.ButtonColor = ccolor.tileColorFabric
                    Me.Tag = "Fabric"
                Case TileTypes.Acoustic_Corridor, TileTypes.Fabric_Corridor, TileTypes.Fabric_FloorFlush_Corridor, TileTypes.Acoustic_FloorFlush_Corridor, TileTypes.Acoustic_PowerComm_CW, TileTypes.Monolithic_Acoustic_Power_CW
                    Me.ButtonColor = ccolor.Color_10
                    Me.Tag = "Fabric"
                Case TileTypes.Architectural_Glazed, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed, TileTypes.Double_Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Back, TileTypes.Double_Architectural_Glazed_Corridor_Back
                    Me.ButtonColor = ccolor.tileColorGlazed
                    Me.Tag = "Architectural Glazed"
                Case TileTypes.Glazed, TileTypes.Glazed_Corridor, TileTypes.Double_Glazed, TileTypes.Double_Glazed_Corridor, TileTypes.Glazed_Back, TileTypes.Glazed_Corridor_Back, TileTypes.Double_Glazed_Back, TileTypes.Double_Glaze_Corridor_Back
                    Me.ButtonColor = ccolor.tileColorGlazed
                    Me.Tag = "Glazed"
                Case TileTypes.Accessory, TileTypes.Accessory_CW
                    Me.ButtonColor = ccolor.tileColorSteel
                    Me.Tag = ""
                Case TileTypes.Architectural, TileTypes.Architectural_Corridor, TileTypes.Architectural_FloorFlush, TileTypes.Architectural_FloorFlush_Corridor
                    Me.ButtonColor = ccolor.tileColorFundation
                    Me.Tag = "Architectural"
                ' BaseBoard_Corridor uses Color_2 for a fabric finish where BaseBoard uses
                ' tileColorFabric; a finish of None matches no branch and leaves colour and tag
                ' unchanged.
                Case TileTypes.BaseBoard_Corridor
                    If Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.F Then
                        Me.ButtonColor = ccolor.Color_2
                        Me.Tag = "Fabric"
                    ElseIf Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.M Then
                        Me.ButtonColor = ccolor.tileColorSteel
                        Me.Tag = ""
                    ElseIf Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.W Then
                        Me.ButtonColor = ccolor.tileColorWood
                        Me.Tag = ""
                    ElseIf Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.A Then
                        Me.ButtonColor = ccolor.tileColorLaminate
                        Me.Tag = ""
                    End If
                Case TileTypes.BaseBoard
                    If Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.F Then
                        Me.ButtonColor = ccolor.tileColorFabric
                        Me.Tag = "Fabric"
                    ElseIf Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.M Then
                        Me.ButtonColor = ccolor.tileColorSteel
                        Me.Tag = ""
                    ElseIf Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.W Then
                        Me.ButtonColor = ccolor.tileColorWood
                        Me.Tag = ""
                    ElseIf Tile_FinishStyle = WELVOVO.v8.TLEPAD.TileFinishStyles.A Then
                        Me.ButtonColor = ccolor.tileColorLaminate
                        Me.Tag = ""
                    End If
                Case TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                    Me.ButtonColor = ccolor.tileColorWhiteboard
                    Me.Tag = ""
                Case TileTypes.Wood, TileTypes.Wood_Corridor, TileTypes.Wood_PowerComm, TileTypes.Wood_FloorFlush, TileTypes.Wood_FloorFlush_CW, TileTypes.Wood_PowerComm_FloorFlush, TileTypes.Wood_PowerComm_FloorFlush_CW, TileTypes.Monolithic_Wood_Power, TileTypes.Monolithic_Wood_Power_CW
                    Me.ButtonColor = ccolor.tileColorWood
                    Me.Tag = ""
                Case TileTypes.Metal_FloorFlush_Corridor, TileTypes.Metal_Corridor, TileTypes.Metal_PowerComm_FloorFlush_CW, TileTypes.Metal_PowerComm_CW, TileTypes.Monolithic_Metal_Power_CW
                    Me.ButtonColor = ccolor.tileColorPerforated
                    Me.Tag = ""
                Case TileTypes.Metal, TileTypes.Metal_FloorFlush, TileTypes.Metal_PowerComm_FloorFlush, TileTypes.Metal_PowerComm, TileTypes.Monolithic_Metal_Power
                    Me.ButtonColor = ccolor.tileColorSteel
                    Me.Tag = ""
                Case TileTypes.Laminate, TileTypes.Laminate_FloorFlush, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_FloorFlush, TileTypes.Laminate_CW, TileTypes.Laminate_FloorFlush_CW, TileTypes.Laminate_PowerComm_CW, TileTypes.Laminate_PowerComm_FloorFlush_CW, TileTypes.Monolithic_Laminate_Power, TileTypes.Monolithic_Laminate_Power_CW
                    Me.ButtonColor = ccolor.tileColorLaminate
                    Me.Tag = ""
            End Select
            ' Stored after the Select so that the Caption, built from TypeSTR, reads the new type.
            Tile_Type = value
            ' Derived from whatever ButtonColor now holds, so an unmatched type still recomputes
            ' ACADColor from the previous colour.
            Me.ACADColor = ccolor.FindACAD_Color(Me.ButtonColor)
            Me.Caption = TypeSTR
            Dim whiteboardSTR As String = " Element"
            If Tile_Type = TileTypes.Whiteboard Then
                If Tile_WhiteBoardOption <> WhiteBoardOptions.NT Then
                    whiteboardSTR += ", No Tray."
                Else
                    whiteboardSTR += ", With Tray."
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' The caption text comes from mTileInfo.ConvertTileType_TT_STR for the stored type.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property TypeSTR() As String
        Get
            Return mTileInfo.ConvertTileType_TT_STR(Tile_Type)
        End Get
    End Property

End Class
