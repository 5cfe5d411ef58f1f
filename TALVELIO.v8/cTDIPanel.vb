''' <summary>
''' Panel record (the code also names it cBELROLIOPanel and TDIPanel). cPanel(0) is the base panel;
''' AddOn_Add fills cPanel(1) as the add-on.
''' </summary>
Public Class cTDIPanel
    Inherits SelreBex.v8.cPanelInfo
    ''' <summary>
    ''' Each value is the frame's pixel height, three pixels per inch (PH_29 = 87), as TileHeights.
    ''' </summary>
    Public Enum PanelHeights
        PH_0
        PH_6 = 18
        PH_9 = 27
        PH_13 = 39
        PH_15 = 45
        PH_22 = 66
        PH_23 = 69
        PH_24 = 72
        PH_29 = 87
        PH_37 = 111
        PH_42 = 126
        PH_51 = 153
        PH_66 = 198
    End Enum
    ''' <summary>
    ''' The number is what a .pty file stores under _pType.
    ''' </summary>
    Public Enum PanelTypes
        PT_None
        NULL_T
        Convertible_Panel_Wall
        Elevated_Panel_Wall
        Flush_Panel_Wall
        Convertible_Panel_GlassInset
        Elevated_Panel_GlassInset
        Flush_Panel_GlassInset
        Convertible_Panel_Tower
        Elevated_FH_Window_SG
        Elevated_FH_Window_DG
        Flush_FH_Window_SG
        Flush_FH_Window_DG
        AddOn_Window_SG
        AddOn_Window_DG
        Addon_Panel_Wall
        Addon_Panel_GlassInset
        Pass_through_Panel
        Pass_through_PanelWall
        Pass_through_PanelTower
    End Enum
    ''' <summary>
    ''' N and None are the same: no top trim.
    ''' </summary>
    Public Enum TopTrims
        N
        None = N
        UNTT
        UYTT
    End Enum
    Public Enum TopTrimWithInsertGlasses
        B
        E
        S
    End Enum
    Public Special As JalmeVo.v8.cSelriliaSpecials.BeltaraSpecials
    Public SpecialTopTrim As JalmeVo.v8.cSelriliaSpecials.BeltaraSpecials
    Public Flattened As Boolean = True
    Public TFR As String
    Public TopTrim As TopTrims = TopTrims.N
    Public TopTrimWithInsertGlass As TopTrimWithInsertGlasses = TopTrimWithInsertGlasses.S
    Public TopTrimOptionComplete As Boolean
    Public Type As PanelTypes
    Public pHeight As PanelHeights

    Public Sub New()
        PanelColor = cColor.panelColordefault
        PanelACADColor = "008"
        Special.sListPrice = "0.00"
        SpecialTopTrim.sListPrice = "0.00"
    End Sub
    Public ReadOnly Property pHeightSTR As String
        Get
            Return ConvertPanelHeight_PH_STR(pHeight)
        End Get
    End Property
    ''' <summary>
    ''' The total height of the stack is kept once, in mPanelInfo, for every panel.
    ''' </summary>
    Public Property pHeightTotal As PanelHeights
        Get
            Return mPanelInfo.TotalHeight
        End Get
        Set(value As PanelHeights)
            mPanelInfo.TotalHeightSTR = ConvertPanelHeight_PH_STR(value)
            mPanelInfo.TotalHeight = value
        End Set
    End Property
    Public ReadOnly Property pHeightTotalSTR As String
        Get
            Return mPanelInfo.TotalHeightSTR
        End Get
    End Property
    ''' <summary>
    ''' One add-on at most (cPanel holds 0 and 1); the count lives on cPanel(0).
    ''' </summary>
    Public Sub AddOn_Add(AddOnHeight As PanelHeights, PanelType As PanelTypes)
        If cPanel(0).StackOnCount >= 1 Then Exit Sub
        cPanel(0).StackOnCount += 1
        Dim i = cPanel(0).StackOnCount
        cPanel(i).Type = PanelType
        cPanel(i).Visible = True
        cPanel(i).pHeight = AddOnHeight
        cPanel(i).PartNumber = FindPartNumber_Panel(PanelType, ConvertPanelHeight_PH_STR(AddOnHeight), "xx")
        typeChanged = True
    End Sub
End Class
