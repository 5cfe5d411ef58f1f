' Backs one draggable tile button on a panel layout: it stores the tile's height, type, placement
' and power options, and turns them into the button's size, colour, caption and a few on-screen
' markers. Setting Type picks the colour and caption and calls Refresh, which runs the Paint
' handler; that handler draws small dark-grey rectangles marking power positions when
' mDeclare.boolViewImgOnTile is set. For the six "PowerInt" types that carry a CALA cut-out, no
' rectangles are drawn; two picture boxes show the cut-out image instead. SetUpCALA places those
' boxes horizontally, the VertPowerCommOrientation setter places them vertically, and Timer1 keeps
' showing or hiding them as the properties change. SetUpCALA reads Type and both orientation
' fields, so set those before calling it.
Imports TALVELIO.v8.mTileInfo
Imports TALVELIO.v8.mDeclare
Imports JalmeVo.v8
Imports SelreBex.v8
Imports DragButtonLib.v8

<ToolboxBitmap(GetType(PBDragButton))>
Public Class TDIPAD
    Inherits PBDragButton
    ''' <summary>
    ''' Shows or hides both CALA picture boxes together; the other methods call it with False to
    ''' clear the markers.
    ''' </summary>
    Public Sub ShowCALAPower(ByVal _visible As Boolean)
        picCALAPower.Visible = _visible
        picCALAPower2.Visible = _visible
    End Sub
    ''' <summary>
    ''' Chooses the cut-out image and each box's Left from the stored type and horizontal
    ''' orientation; Top is left alone and comes from the VertPowerCommOrientation setter. Both
    ''' boxes are hidden unless the cut-out is one of the two CALA values.
    ''' </summary>
    Public Sub SetUpCALA()
        If Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_4Outlet Or Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_2Outlet Then
            ' CALA_4Outlet gets the four-outlet image and CALA_2Outlet the two-outlet one, and the
            ' second box takes the same image. Only the second box starts hidden; the orientation
            ' cases below make it visible again when two outlets are needed.
            If Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_4Outlet Then
                picCALAPower.Image = My.Resources.CALA4CutOut
            Else
                picCALAPower.Image = My.Resources.CALA2CutOut
            End If
            picCALAPower.Visible = True
            picCALAPower2.Visible = False
            picCALAPower2.Image = picCALAPower.Image
            ' Tiles with the UNE/UNEL suffixes use the PowerCommOrientations field, and those with
            ' UAE suffixes use PowerCommOrientationsFD. Every other type hides both boxes.
            Select Case Me.Type
                Case TileTypes.SolidPowerInt_UNEIL, TileTypes.MetalPowerInt_UNELIM, TileTypes.TackablePowerInt_UNELIF
                    If Me.Tile_PowerCommOrientation = PowerCommOrientations.C Then
                        ' Centres the box. With Width 200 and a 30-pixel picture, Left = 100 - 15
                        ' = 85. R gives 200 - 5 - 30 = 165.
                        picCALAPower.Left = (Me.Width / 2) - (picCALAPower.Width / 2)
                    ElseIf Me.Tile_PowerCommOrientation = PowerCommOrientations.L Then
                        picCALAPower.Left = 5
                    ElseIf Me.Tile_PowerCommOrientation = PowerCommOrientations.R Then
                        picCALAPower.Left = Me.Width - 5 - picCALAPower.Width
                    ElseIf Me.Tile_PowerCommOrientation = PowerCommOrientations.B Then
                        picCALAPower.Left = 5
                        picCALAPower2.Left = Me.Width - 5 - picCALAPower2.Width
                        picCALAPower2.Visible = True
                    Else
                    End If
                ' The FD values work with two margins from the edges, 5 and 20 pixels. With Width
                ' 200 and picture width 30, LC gives 20, RR gives 165 and RC gives 150.
                Case TileTypes.TackablePowerInt_UAELIF, TileTypes.SolidPowerInt_UAEIL, TileTypes.MetalPowerInt_UAELIM
                    If Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.LC Then
                        picCALAPower.Left = 20
                    ElseIf Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.LL Then
                        picCALAPower.Left = 5
                    ElseIf Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.RR Then
                        picCALAPower.Left = Me.Width - 5 - picCALAPower.Width
                    ElseIf Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.RC Then
                        picCALAPower.Left = Me.Width - 20 - picCALAPower.Width
                    ElseIf Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.LR Then
                        picCALAPower.Left = 5
                        picCALAPower2.Left = Me.Width - 5 - picCALAPower.Width
                        picCALAPower2.Visible = True
                    ElseIf Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.CL Then
                        picCALAPower.Left = 5
                        picCALAPower2.Left = Me.Width - 20 - picCALAPower.Width
                        picCALAPower2.Visible = True
                    ElseIf Me.Tile_PowerCommOrientationFD = PowerCommOrientationsFD.CR Then
                        picCALAPower.Left = 20
                        picCALAPower2.Left = Me.Width - 5 - picCALAPower.Width
                        picCALAPower2.Visible = True
                    Else
                    End If
                ' Types that are not PowerInt have no CALA markers, even when a CALA cut-out is
                ' stored.
                Case Else
                    Call ShowCALAPower(False)
            End Select
        Else
            Call ShowCALAPower(False)
        End If
    End Sub
    ''' <summary>
    ''' Numbered so that PanelOutside is 0, the value fields of this type start with.
    ''' </summary>
    Public Enum PanelLocations
        PanelInside = 1
        PanelOutside = 0
        Panel2sides = 2
    End Enum
    ''' <summary>
    ''' TileHeight's setter copies the value straight into the control's Height, so these values are
    ''' pixel heights. Apart from TH_0, each one is three times the number in its name; for example,
    ''' TH_6 = 18 makes the button 18 pixels tall.
    ''' </summary>
    Public Enum TileHeights
        TH_0 = 1
        TH_6 = 18
        TH_7 = 21
        TH_9 = 27
        TH_13 = 39
        TH_15 = 45
        TH_22 = 66
        TH_23 = 69
        TH_24 = 72
        TH_28 = 84
        TH_29 = 87
        TH_30 = 90
        TH_35 = 105
        TH_37 = 111
        TH_41 = 123
        TH_42 = 126
        TH_21 = 63
        TH_27 = 81
    End Enum
    ''' <summary>
    ''' The Type setter groups these values into colour families. The six PowerInt members (UNEIL,
    ''' UNELIM, UNELIF, UAELIF, UAEIL, UAELIM) are the only ones that can show CALA pictures.
    ''' </summary>
    Public Enum TileTypes
        None_PT = 0
        Solid_UNESD = 1
        SolidPower_UNECL = 2
        SolidPowerInt_UNEIL = 3
        Tackable_UNEUTR = 4
        Accessory_UNEUAR = 5
        WindowSingleD_UNEWSR = 6
        WindowDoubleD_UNEWDR = 7
        WhiteboardD_UNEUWR = 8
        Metal_UNELM = 9
        MetalPower_UNELCM = 10
        MetalPowerInt_UNELIM = 11
        Tackable_UNELF = 12
        TackablePower_UNELCF = 13
        TackablePowerInt_UNELIF = 14
        WhiteboardL_UNEMB = 15
        AccessoryL_UNELA = 16
        MetalBaseFeed_UNELMB = 17
        FabricBaseFeed_UNELFB = 18
        WindowSingleL_UNELWS = 19
        WindowDoubleL_UNELWD = 20
        SingleGlazed_BK = 21
        DoubleGlazed_BK = 22
        FullHeightSolidD_UNESF = 23
        Special = 24
        Tackable_UAELF = 25
        TackablePower_UAELCF = 26
        TackablePowerInt_UAELIF = 27
        FabricBaseFeed_UAELFB = 28
        SolidPower_UAECL = 29
        SolidPowerInt_UAEIL = 30
        Solid_UAESD = 31
        MetalPower_UAELCM = 32
        MetalPowerInt_UAELIM = 33
        Metal_UAELM = 34
        MetalBaseFeed_UAELMB = 35
        StretchSolid_UAYSD = 36
        StretchSolid_UNYSD = 37
    End Enum
    ''' <summary>
    ''' Horizontal power positions for the UNE-family tiles, read by Paint and SetUpCALA. N = 0 is
    ''' the default, and Paint treats it as "no orientation".
    ''' </summary>
    Public Enum PowerCommOrientations
        C = 1
        L = 2
        R = 3
        B = 4
        D = 5
        E = 6
        F = 7
        N = 0
    End Enum
    ''' <summary>
    ''' Horizontal power positions for the UAE-family power tiles. LR, CL and CR each produce two
    ''' markers; the others produce one.
    ''' </summary>
    Public Enum PowerCommOrientationsFD
        LC = 1
        LL = 2
        RR = 3
        LR = 4
        RC = 5
        CL = 6
        CR = 7
        N = 0
    End Enum
    Public Enum VertPowerCommOrientations
        T = 1
        B = 2
        F = 3
        N = 0
    End Enum
    Public Enum WhiteboardTrayOptions
        T = 1
        N = 0
    End Enum
    ''' <summary>
    ''' Only CALA_2Outlet and CALA_4Outlet change anything in this class: they switch PowerInt tiles
    ''' from painted rectangles to the picture-box markers.
    ''' </summary>
    Public Enum InternationalPowerCutOuts
        None = 0
        Two_Cut_Out = 2
        Two_Cut_Out_One_Data = 3
        Four_Cut_Out = 4
        CALA_2Outlet = 5
        CALA_4Outlet = 6
    End Enum
    Public Enum PowerOutletConfigurations
        One_DulplexOutletPlusVDM = 2
        Two_DulplexOutletPlusVDM = 4
        None = 0
    End Enum
    Public Enum StrecthSides
        L = 1
        R = 2
        B = 3
        N = 0
    End Enum

#Region "Variables"
    ''' <summary>
    ''' Paint and the tooltip read these structures; nothing in this class assigns them.
    ''' </summary>
    Public Specials As cSelriliaSpecials.BeltaraSpecials
    Public PriceLine As cPriceLineInfoStructure.PriceLine
    Private Tile_Height As TileHeights
    Private Tile_Type As TileTypes
    ''' <summary>
    ''' Place_Type is kept apart from Type. Setting it doesn't change colour, caption or painting.
    ''' </summary>
    Private Tile_PlaceType As TileTypes
    Private Tile_VerticalPosition As Integer
    Private Tile_Imported As Boolean
    ''' <summary>
    ''' PlacedLocation and PanelLocation are backed by separate fields, so setting one does not
    ''' change the other.
    ''' </summary>
    Private Tile_pLocaction As PanelLocations
    Private Tile_Locaction As PanelLocations
    Private Tile_PowerCommOrientation As PowerCommOrientations
    ''' <summary>
    ''' Starts at None, so until a CALA value is assigned, SetUpCALA and Timer1 hide the CALA
    ''' pictures.
    ''' </summary>
    Private Tile_InternationalPowerCutOut As InternationalPowerCutOuts = InternationalPowerCutOuts.None
    Private Tile_PowerOutletConfiguration As PowerOutletConfigurations
    Private Tile_VertPowerCommOrientation As VertPowerCommOrientations
    Private Tile_WhiteboardTray As WhiteboardTrayOptions
    Private Tile_PowerCommOrientationFD As PowerCommOrientationsFD
    Private Tile_StretchSide As StrecthSides = StrecthSides.N
    ''' <summary>
    ''' TileHeight comes first and makes the button 18 pixels tall. Setting Type to None_PT matches
    ''' no colour case, so ButtonColor keeps the base control's value while caption and ACADColor
    ''' are still refreshed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        TileHeight = TileHeights.TH_6
        Type = TileTypes.None_PT
    End Sub
    ''' <summary>
    ''' Browsable(False) keeps this property out of the designer's property grid. TileHeight,
    ''' Place_Type and Type leave it off and stay visible.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Property StretchSide() As StrecthSides
        Get
            Return Tile_StretchSide
        End Get
        Set(ByVal value As StrecthSides)
            Tile_StretchSide = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property PowerOutletConfiguration() As PowerOutletConfigurations
        Get
            Return Tile_PowerOutletConfiguration
        End Get
        Set(ByVal Value As PowerOutletConfigurations)
            Tile_PowerOutletConfiguration = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property InternationalPowerCutOut() As InternationalPowerCutOuts
        Get
            Return Tile_InternationalPowerCutOut
        End Get
        Set(ByVal Value As InternationalPowerCutOuts)
            Tile_InternationalPowerCutOut = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property PowerCommOrientationFD() As PowerCommOrientationsFD
        Get
            Return Tile_PowerCommOrientationFD
        End Get
        Set(ByVal Value As PowerCommOrientationsFD)
            Tile_PowerCommOrientationFD = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property PowerCommHrOrientation() As PowerCommOrientations
        Get
            Return Tile_PowerCommOrientation
        End Get
        Set(ByVal Value As PowerCommOrientations)
            Tile_PowerCommOrientation = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property WhiteboardTrayOption() As WhiteboardTrayOptions
        Get
            Return Tile_WhiteboardTray
        End Get
        Set(ByVal Value As WhiteboardTrayOptions)
            Tile_WhiteboardTray = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property VertPowerCommOrientation() As VertPowerCommOrientations
        Get
            Return Tile_VertPowerCommOrientation
        End Get
        Set(ByVal Value As VertPowerCommOrientations)
            Tile_VertPowerCommOrientation = Value
            ' The picture boxes change only while tile images are switched on. When they are off,
            ' both boxes are hidden whatever the value.
            If mDeclare.boolViewImgOnTile Then
                Select Case Me.Type
                    Case TileTypes.SolidPowerInt_UNEIL, TileTypes.MetalPowerInt_UNELIM, TileTypes.TackablePowerInt_UNELIF, TileTypes.TackablePowerInt_UAELIF, TileTypes.SolidPowerInt_UAEIL, TileTypes.MetalPowerInt_UAELIM
                        ' Takes effect for PowerInt tiles with a CALA cut-out. Any other type,
                        ' with images on, leaves the boxes as they are, because the Select has no
                        ' Case Else.
                        If Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_4Outlet Or Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_2Outlet Then
                            picCALAPower.Visible = True
                            ' T puts the boxes 5 pixels from the top and B puts them 5 pixels from
                            ' the bottom; F and N keep the previous Top. TileHeight serves as the
                            ' height in pixels: for TH_24 (72) with a 30-pixel picture, Top = 72 -
                            ' 5 - 30 = 37.
                            If Value = VertPowerCommOrientations.T Then
                                picCALAPower.Top = 5
                            ElseIf Value = VertPowerCommOrientations.B Then
                                picCALAPower.Top = Me.TileHeight - 5 - picCALAPower.Height
                            End If
                            ' Both boxes always sit in one row, so the second copies the first's
                            ' Top.
                            picCALAPower2.Top = picCALAPower.Top
                            ' Recomputes the second box's Left the way SetUpCALA does: 20 pixels
                            ' from the right edge for CL on UAE types, 5 pixels otherwise.
                            If Me.PowerCommOrientationFD = PowerCommOrientationsFD.CL And (Me.Type = TileTypes.TackablePowerInt_UAELIF Or Me.Type = TileTypes.SolidPowerInt_UAEIL Or Me.Type = TileTypes.MetalPowerInt_UAELIM) Then
                                picCALAPower2.Left = Me.Width - 20 - picCALAPower2.Width
                            Else
                                picCALAPower2.Left = Me.Width - 5 - picCALAPower2.Width
                            End If
                            ' The second box is shown here even for single-outlet orientations.
                            ' Timer1 hides it again unless the orientation is B, LR, CR or CL.
                            picCALAPower2.Visible = True
                        Else
                            Call ShowCALAPower(False)
                        End If
                End Select
            Else
                Call ShowCALAPower(False)
            End If
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property PlacedLocation() As PanelLocations
        Get
            Return Tile_pLocaction
        End Get
        Set(ByVal Value As PanelLocations)
            Tile_pLocaction = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property PanelLocation() As PanelLocations
        Get
            Return Tile_Locaction
        End Get
        Set(ByVal Value As PanelLocations)
            Tile_Locaction = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property Imported() As Boolean
        Get
            Return Tile_Imported
        End Get
        Set(ByVal Value As Boolean)
            Tile_Imported = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property VeritcalPosition() As Integer
        Get
            Return Tile_VerticalPosition
        End Get
        Set(ByVal Value As Integer)
            Tile_VerticalPosition = Value
        End Set
    End Property
    ''' <summary>
    ''' Height is tied to this value, so changing TileHeight resizes the control at once.
    ''' </summary>
    Public Property TileHeight() As TileHeights
        Get
            Return Tile_Height
        End Get
        Set(ByVal Value As TileHeights)
            Tile_Height = Value
            Me.Height = Tile_Height
        End Set
    End Property
    ''' <summary>
    ''' The text comes from ConvertTileHeight_TH_STR applied to the stored height enum.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property HeightSTR() As String
        Get
            Return ConvertTileHeight_TH_STR(Tile_Height)
        End Get
    End Property
    Public Property Place_Type() As TileTypes
        Get
            Return Tile_PlaceType
        End Get
        Set(ByVal Value As TileTypes)
            Tile_PlaceType = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting a type repaints the button. Its colour family decides ButtonColor and Tag, and only
    ''' fabric types get Tag "Fabric".
    ''' </summary>
    Public Property Type() As TileTypes
        Get
            Return Tile_Type
        End Get
        Set(ByVal Value As TileTypes)
            ' None_PT, Special, SingleGlazed_BK and DoubleGlazed_BK match no case, so they keep
            ' the previous ButtonColor and Tag.
            Select Case Value
                Case TileTypes.Tackable_UAELF, TileTypes.Tackable_UNEUTR, TileTypes.Tackable_UNELF, TileTypes.Tackable_UNEUTR, TileTypes.TackablePowerInt_UNELIF, TileTypes.TackablePowerInt_UAELIF, TileTypes.TackablePower_UNELCF, TileTypes.TackablePower_UAELCF, TileTypes.FabricBaseFeed_UNELFB, TileTypes.FabricBaseFeed_UAELFB
                    Me.ButtonColor = mDeclare.cColor.tileColorFabric
                    Me.Tag = "Fabric"
                Case TileTypes.WindowDoubleD_UNEWDR, TileTypes.WindowSingleD_UNEWSR, TileTypes.WindowSingleL_UNELWS, TileTypes.WindowDoubleL_UNELWD
                    Me.ButtonColor = mDeclare.cColor.tileColorGlazed
                    Me.Tag = ""
                Case TileTypes.Solid_UNESD, TileTypes.SolidPower_UNECL, TileTypes.SolidPowerInt_UNEIL, TileTypes.FullHeightSolidD_UNESF, TileTypes.SolidPower_UAECL, TileTypes.SolidPowerInt_UAEIL, TileTypes.Solid_UAESD, TileTypes.StretchSolid_UAYSD, TileTypes.StretchSolid_UNYSD
                    Me.ButtonColor = mDeclare.cColor.tileColorWood
                    Me.Tag = ""
                Case TileTypes.Metal_UNELM, TileTypes.MetalPower_UNELCM, TileTypes.MetalPowerInt_UNELIM, TileTypes.MetalBaseFeed_UNELMB, TileTypes.MetalPower_UAELCM, TileTypes.MetalPowerInt_UAELIM, TileTypes.Metal_UAELM, TileTypes.MetalBaseFeed_UAELMB
                    Me.ButtonColor = mDeclare.cColor.tileColorFundation
                    Me.Tag = ""
                Case TileTypes.WhiteboardD_UNEUWR, TileTypes.WhiteboardL_UNEMB
                    Me.ButtonColor = mDeclare.cColor.tileColorWhiteboard
                    Me.Tag = ""
                Case TileTypes.Accessory_UNEUAR, TileTypes.AccessoryL_UNELA
                    Me.ButtonColor = mDeclare.cColor.tileColorSteel
                    Me.Tag = ""
            End Select
            ' The field is stored only after the colour is chosen but before Caption is set,
            ' because TypeSTR reads Tile_Type; assigning it later would caption the button with
            ' the old type.
            Tile_Type = Value
            ' ACADColor is looked up from the ButtonColor just chosen, so the two colours stay
            ' paired.
            Me.ACADColor = mDeclare.cColor.FindACAD_Color(Me.ButtonColor)
            Me.Caption = TypeSTR
            ' Refresh triggers the Paint handler, which redraws the power rectangles for the new
            ' type.
            Me.Refresh()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property TypeSTR() As String
        Get
            Return ConvertTileType_TT_STR(Tile_Type, TileHeight)
        End Get
    End Property

    ''' <summary>
    ''' Builds the tooltip for the options picture. TileON_Counter must be above zero; otherwise the
    ''' tooltip is cleared.
    ''' </summary>
    Private Sub picOption_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOption.MouseHover
        Dim Comm As New cComm
        Dim Options, S As String
        If Me.TileON_Counter > 0 Then
            ToolTip.ToolTipTitle = Me.PartNumber
            ' The text starts with the header that cComm.OptionsOnToolTip builds from the "Option"
            ' and "Description" labels, followed by a dashed separator line.
            Options = Comm.OptionsOnToolTip(1, "Option", "Description")
            Options = Options & "-----------------------------------------------------"
            ' For special parts, the part number and description go first, separated by carriage
            ' returns. If the part is not special, S is still Nothing, and VB string concatenation
            ' treats it as empty.
            If Me.Specials.special = True Then
                S = Me.Specials.sPartnumber & vbCr & Me.Specials.sPartDescription & vbCr & vbCr
            End If
            S = S & Options & vbCr
            ToolTip.SetToolTip(sender, S)
        Else
            ToolTip.SetToolTip(sender, "")
        End If
        Comm = Nothing
    End Sub
    ''' <summary>
    ''' Draws the power markers as dark-grey rectangles with a black outline. Each rectangle is
    ''' PowerRectH wide (25, or 35 for PowerInt types) and 5 pixels tall, at a Y set by the vertical
    ''' orientation and X positions set by the horizontal one.
    ''' </summary>
    Public Sub TDIPAD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Select Case Me.Type
            ' A PowerInt tile with a CALA cut-out jumps to the end and draws nothing, because its
            ' markers are the picture boxes. Every other tile continues below.
            Case TileTypes.SolidPowerInt_UNEIL, TileTypes.MetalPowerInt_UNELIM, TileTypes.TackablePowerInt_UNELIF, TileTypes.TackablePowerInt_UAELIF, TileTypes.SolidPowerInt_UAEIL, TileTypes.MetalPowerInt_UAELIM
                If Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_2Outlet Or Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_4Outlet Then
                    GoTo next2
                End If
                Exit Select
        End Select
        If mDeclare.boolViewImgOnTile Then
            ' For an enum, Nothing is 0, which is N in both orientation enums. So drawing goes on
            ' only when at least one horizontal orientation has been set.
            If Me.PowerCommHrOrientation <> Nothing Or Me.PowerCommOrientationFD <> Nothing Then
                ' Only power and base-feed types get rectangles. Glazed, whiteboard, accessory and
                ' plain panels paint nothing extra.
                If Me.Type = TileTypes.TackablePower_UNELCF Or Me.Type = TileTypes.TackablePowerInt_UNELIF Or
               Me.Type = TileTypes.TackablePower_UAELCF Or Me.Type = TileTypes.TackablePowerInt_UAELIF Or
               Me.Type = TileTypes.SolidPower_UNECL Or Me.Type = TileTypes.SolidPowerInt_UNEIL Or
               Me.Type = TileTypes.SolidPower_UAECL Or Me.Type = TileTypes.SolidPowerInt_UAEIL Or
               Me.Type = TileTypes.MetalPower_UNELCM Or Me.Type = TileTypes.MetalPowerInt_UNELIM Or
               Me.Type = TileTypes.MetalPower_UAELCM Or Me.Type = TileTypes.MetalPowerInt_UAELIM Or
                Me.Type = TileTypes.FabricBaseFeed_UNELFB Or Me.Type = TileTypes.MetalBaseFeed_UNELMB Or
                Me.Type = TileTypes.MetalBaseFeed_UAELMB Or Me.Type = TileTypes.FabricBaseFeed_UAELFB Then
                    Dim PowerRectW As Integer = 5
                    Dim PowerRectH As Single = 25
                    If Me.Type = TileTypes.TackablePowerInt_UNELIF Or Me.Type = TileTypes.SolidPowerInt_UNEIL Or
                Me.Type = TileTypes.MetalPowerInt_UNELIM Or Me.Type = TileTypes.MetalPowerInt_UAELIM Or Me.Type = TileTypes.SolidPowerInt_UAEIL Or
                 Me.Type = TileTypes.TackablePowerInt_UAELIF Then
                        PowerRectH = 35
                    End If
                    Dim PowerRectX1 As Single = 5
                    Dim PowerRectX2 As Single = 0
                    Dim PowerRectY As Single = 0
                    Dim PowerRectX3 As Single = 0
                    Dim g As Graphics = e.Graphics
                    ' Y of the rectangle. B: Height - 10, e.g. 8 on an 18-pixel tile. T: 5. N: 0.
                    Select Case VertPowerCommOrientation
                        Case VertPowerCommOrientations.B
                            PowerRectY = Me.Height - PowerRectX1 - PowerRectW
                        Case VertPowerCommOrientations.F
                            Select Case TileHeight
                                ' F on TH_27, TH_28 or TH_41 puts the rectangle 23 pixels above
                                ' the bottom edge, e.g. 81 - 23 = 58 for TH_27. On other heights
                                ' it uses Height - 20, never less than 3, so an 18-pixel tile gets
                                ' 3 instead of -2.
                                Case TileHeights.TH_27, TileHeights.TH_28, TileHeights.TH_41
                                    PowerRectY = Me.Height - 18 - PowerRectX1
                                Case Else
                                    PowerRectY = Math.Max(3, Me.Height - PowerRectX1 - (3 * PowerRectW))
                            End Select
                        Case VertPowerCommOrientations.T
                            PowerRectY = PowerRectW
                    End Select
                    Dim blackPen As New Pen(Color.Black, 2)
                    ' UNE-family power tiles, plus both base-feed families from either range,
                    ' place the rectangle using PowerCommHrOrientation.
                    If Me.Type = TileTypes.TackablePower_UNELCF Or Me.Type = TileTypes.TackablePowerInt_UNELIF Or
                Me.Type = TileTypes.SolidPower_UNECL Or Me.Type = TileTypes.SolidPowerInt_UNEIL Or
                Me.Type = TileTypes.MetalPower_UNELCM Or Me.Type = TileTypes.MetalPowerInt_UNELIM Or
                Me.Type = TileTypes.MetalBaseFeed_UNELMB Or Me.Type = TileTypes.MetalBaseFeed_UAELMB Or
                Me.Type = TileTypes.FabricBaseFeed_UAELFB Or Me.Type = TileTypes.FabricBaseFeed_UNELFB Then
                        Select Case Me.PowerCommHrOrientation
                            Case PowerCommOrientations.B
                                PowerRectX2 = PowerRectW
                                ' B draws two rectangles 5 pixels from each side. With Width 200
                                ' and width 25: X2 = 5, X3 = 200 - 25 - 5 = 170.
                                PowerRectX3 = Me.Width - PowerRectH - PowerRectW
                            Case PowerCommOrientations.C
                                ' C centres the rectangle: 100 - 12.5 = 87.5 at Width 200. E sits
                                ' just left of centre and F starts at the centre.
                                PowerRectX2 = (Me.Width / 2) - (PowerRectH / 2)
                            Case PowerCommOrientations.L
                                PowerRectX2 = PowerRectW
                            Case PowerCommOrientations.R
                                PowerRectX2 = Me.Width - PowerRectH - PowerRectW
                            Case PowerCommOrientations.E
                                PowerRectX2 = (Me.Width / 2) - PowerRectH - PowerRectW
                            Case PowerCommOrientations.F
                                PowerRectX2 = (Me.Width / 2)
                            Case PowerCommOrientations.D
                                ' D draws both halves here, one ending 5 pixels left of centre and
                                ' one starting at the centre. The shared call after the Selects
                                ' then paints the centre one again at the same spot.
                                PowerRectX2 = (Me.Width / 2) - PowerRectH - PowerRectW
                                Call drawPowerRect(g, blackPen, PowerRectX2, PowerRectY, PowerRectH, PowerRectX1, PowerRectX3)
                                PowerRectX2 = (Me.Width / 2)
                                Call drawPowerRect(g, blackPen, PowerRectX2, PowerRectY, PowerRectH, PowerRectX1, PowerRectX3)
                            Case Else
                        End Select
                    Else
                    End If
                    ' UAE power tiles place the rectangle using PowerCommOrientationsFD instead.
                    ' The margins are 5 pixels, or 20 (5 + 15) for the C-letter cases.
                    If Me.Type = TileTypes.TackablePower_UAELCF Or Me.Type = TileTypes.TackablePowerInt_UAELIF Or
                Me.Type = TileTypes.SolidPower_UAECL Or Me.Type = TileTypes.SolidPowerInt_UAEIL Or
                Me.Type = TileTypes.MetalPower_UAELCM Or Me.Type = TileTypes.MetalPowerInt_UAELIM Then
                        Select Case Me.PowerCommOrientationFD
                            Case PowerCommOrientationsFD.LR
                                PowerRectX2 = PowerRectW
                                PowerRectX3 = Me.Width - PowerRectH - PowerRectW
                            Case PowerCommOrientationsFD.LL
                                PowerRectX2 = PowerRectW
                            Case PowerCommOrientationsFD.RR
                                PowerRectX2 = Me.Width - PowerRectH - PowerRectW
                            Case PowerCommOrientationsFD.LC
                                PowerRectX2 = PowerRectW + 15
                            Case PowerCommOrientationsFD.RC
                                PowerRectX2 = Me.Width - PowerRectH - PowerRectW - 15
                            ' CR and CL also fill X3, which gives drawPowerRect its second
                            ' rectangle: CR keeps the outer 5-pixel right margin and CL moves the
                            ' right one in to 20 pixels.
                            Case PowerCommOrientationsFD.CR
                                PowerRectX2 = PowerRectW + 15
                                PowerRectX3 = Me.Width - PowerRectH - PowerRectW
                            Case PowerCommOrientationsFD.CL
                                PowerRectX2 = PowerRectW
                                PowerRectX3 = Me.Width - PowerRectH - PowerRectW - 15
                            Case Else
                        End Select
                    End If
                    ' A single call draws the one or two rectangles. If no case set X2, it stays 0
                    ' and the rectangle is drawn at the left edge.
                    Call drawPowerRect(g, blackPen, PowerRectX2, PowerRectY, PowerRectH, PowerRectX1, PowerRectX3)
                    ' The pen is created and disposed inside this branch, so paths that draw
                    ' nothing never allocate one.
                    blackPen.Dispose()
                End If
            End If
        End If
next2:
    End Sub
    ''' <summary>
    ''' The parameter order differs from the names at the call site: rectW receives PowerRectH
    ''' (width along X) and rectH receives PowerRectX1 (5 pixels tall).
    ''' </summary>
    Private Sub drawPowerRect(ByVal g As Graphics, ByVal blackPen As Pen, ByVal X1 As Single, ByVal Y As Single, ByVal rectW As Single, ByVal rectH As Single, ByVal X2 As Single)
        g.FillRectangle(Brushes.DimGray, X1, Y, rectW, rectH)
        g.DrawRectangle(blackPen, X1, Y, rectW, rectH)
        ' The second rectangle at X2 depends only on the orientation properties, not on the type.
        ' It is drawn when the horizontal value is B or the FD value is LR, CR or CL.
        If Me.PowerCommHrOrientation = PowerCommOrientations.B Or Me.PowerCommOrientationFD = PowerCommOrientationsFD.LR Or Me.PowerCommOrientationFD = PowerCommOrientationsFD.CR Or Me.PowerCommOrientationFD = PowerCommOrientationsFD.CL Then
            g.FillRectangle(Brushes.DimGray, X2, Y, rectW, rectH)
            g.DrawRectangle(blackPen, X2, Y, rectW, rectH)
        End If
    End Sub
    ''' <summary>
    ''' Updates only the visibility of the CALA boxes, on each tick and while tile images are on;
    ''' positions are left to SetUpCALA and the VertPowerCommOrientation setter.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If mDeclare.boolViewImgOnTile Then
            Select Case Me.Type
                Case TileTypes.SolidPowerInt_UNEIL, TileTypes.MetalPowerInt_UNELIM, TileTypes.TackablePowerInt_UNELIF, TileTypes.TackablePowerInt_UAELIF, TileTypes.SolidPowerInt_UAEIL, TileTypes.MetalPowerInt_UAELIM
                    If Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_4Outlet Or Me.InternationalPowerCutOut = InternationalPowerCutOuts.CALA_2Outlet Then
                        picCALAPower.Visible = True
                        ' The second box is shown only for the orientations that have two outlets,
                        ' the same condition drawPowerRect uses. Non-PowerInt types and tiles
                        ' without a CALA cut-out hide both boxes.
                        If Me.PowerCommHrOrientation = PowerCommOrientations.B Or Me.PowerCommOrientationFD = PowerCommOrientationsFD.LR Or Me.PowerCommOrientationFD = PowerCommOrientationsFD.CR Or Me.PowerCommOrientationFD = PowerCommOrientationsFD.CL Then
                            picCALAPower2.Visible = True
                        Else
                            picCALAPower2.Visible = False
                        End If
                    Else
                        picCALAPower2.Visible = False
                        picCALAPower.Visible = False
                    End If
                Case Else
                    picCALAPower2.Visible = False
                    picCALAPower.Visible = False
            End Select
        End If
    End Sub
#End Region
End Class
