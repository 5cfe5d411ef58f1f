''' <summary>
''' Holds one panel's state on top of cPanelInfo: height, type, frame style, top trim, door handle,
''' price lines and specials. Defaults come from the field initialisers and the constructor. Setting
''' Type also resets the base panel color and the ACAD color code, but only for the standard family
''' and Door. Heights move between enum and text through ConvertPanelHeight_PH_STR and
''' ConvertPanelHeight_STR_PH, and the text form also depends on Type. The stack-on methods work on
''' the shared cPanel array. AddOn_Add keeps its count on entry 0 and fills entries 1 and 2 in turn,
''' while the total methods sum the heights of those entries.
''' </summary>
Public Class cTLEPanel
    Inherits SelreBex.v8.cPanelInfo
    Private Panel_Color As System.Drawing.Color
    Private Panel_ColorACAD As String
    Private Panel_Height As PanelHeights
    Private Panel_PartNumber As String
    Private Panel_Type As PanelTypes
    Public Enum PanelFrameStyles
        W = 1
        U = 2
        E = 3
        X = 5
        ''' <summary>
        ''' The declaration order differs from the numeric order: D is 4 and X is 5.
        ''' </summary>
        D = 4
        None = 0
    End Enum
    Public Enum PanelHeights
        PH_0
        PHA_6 = 18
        PHA_9 = 28
        PHA_12 = 36
        PHA_21 = 63
        PHA_15 = 45
        PHA_24 = 72
        PHA_30 = 90
        ''' <summary>
        ''' PH_30 (73) and PHA_30 (90) are distinct values, which is why KP_30 tests only PH_30.
        ''' </summary>
        PH_30 = 73
        PH_36 = 91
        PH_42 = 108
        PH_51 = 135
        PH_57 = 153
        PH_60 = 162
        PH_66 = 180
        PH_72 = 198
        PH_75 = 207
        PH_81 = 225
        PH_90 = 252
        PH_96 = 270
        ''' <summary>
        ''' PHA_60 and PH_66 share the value 180, so that number cannot tell them apart, and
        ''' ToString may return either name.
        ''' </summary>
        PHA_60 = 180
    End Enum

    Public Enum PanelTypes
        PT_None
        Standard = 2
        Semi_Segmented = 3
        Segmented = 9
        SegmentedRail = 30
        Door = 4
        Non_Symmetric = 5
        Symmetric = 6
        ''' <summary>
        ''' None is an alias of PT_None, and both are 0.
        ''' </summary>
        None = PT_None
        Raceway = 7
        AddOn = 8
        SymmetricRail = 31
        NON_SymmetricRail = 32
    End Enum
    Public Enum DoorHandles
        Ball = 1
        Lever_Deadbolt = 2
        Lever_NoLock = 3
        None = 9
    End Enum
    Public Enum PanelTopTrim
        ''' <summary>
        ''' The values run from N = 0 to T = 3. New panels start at P by default.
        ''' </summary>
        N
        W
        P
        T
    End Enum
    Public Enum PanelWidths
        PW_0
        PW_18 = 18
        PW_24 = 24
        PW_30 = 30
        PW_36 = 36
        PW_42 = 42
        PW_48 = 48
        PW_54 = 54
        PW_60 = 60
    End Enum
    Public panelPriceLine As SelreBex.v8.cPriceLineInfoStructure.PriceLine
    Public ToptrimPriceLine As SelreBex.v8.cPriceLineInfoStructure.PriceLine
    Public Special As JalmeVo.v8.cSelriliaSpecials.BeltaraSpecials
    Public SpecialTopTrim As JalmeVo.v8.cSelriliaSpecials.BeltaraSpecials
    ''' <summary>
    ''' This field starts as True for every new panel.
    ''' </summary>
    Public Flattened As Boolean = True

    ''' <summary>
    ''' A new panel starts as Lever_NoLock, frame style W and top trim P, as set by these field
    ''' initialisers.
    ''' </summary>
    Private Door_Handle As DoorHandles = DoorHandles.Lever_NoLock
    Private Panel_FrameStyle As PanelFrameStyles = PanelFrameStyles.W
    Private Panel_TopTrim As PanelTopTrim = PanelTopTrim.P
    Private Panel_TFR As String
    Private Panel_TopTrim_Option As Boolean

    Public Sub New()
        Panel_Color = ccolor.panelColordefault
        Panel_ColorACAD = "008"
        ' Both list prices start as the text "0.00" rather than empty.
        Special.sListPrice = "0.00"
        SpecialTopTrim.sListPrice = "0.00"
    End Sub

    Public ReadOnly Property KP_30 As Boolean
        Get
            ' This is true only for PH_30. PHA_30 and every other height give False.
            If pHeight = PanelHeights.PH_30 Then Return True Else Return False
        End Get
    End Property
    Public Property TopTrimOptionComplete As Boolean
        Get
            Return Panel_TopTrim_Option
        End Get
        Set(value As Boolean)
            Panel_TopTrim_Option = value
        End Set
    End Property
    Public Property TFR As String
        Get
            Return Panel_TFR
        End Get
        Set(ByVal value As String)
            Panel_TFR = value
        End Set
    End Property
    Public Property TopTrim As PanelTopTrim
        Get
            Return Panel_TopTrim
        End Get
        Set(ByVal value As PanelTopTrim)
            Panel_TopTrim = value
        End Set
    End Property
    Public Property panelFrameStyle As PanelFrameStyles
        Get
            Return Panel_FrameStyle
        End Get
        Set(ByVal value As PanelFrameStyles)
            Panel_FrameStyle = value
        End Set
    End Property
    Public Property DoorHandle As DoorHandles
        Get
            Return Door_Handle
        End Get
        Set(ByVal value As DoorHandles)
            Door_Handle = value
        End Set
    End Property
    Public Property pHeight As PanelHeights
        Get
            Dim ph As PanelHeights = Panel_Height
            Return ph
        End Get
        Set(ByVal value As PanelHeights)
            Panel_Height = value
        End Set
    End Property
    Public ReadOnly Property pHeightSTR As String
        Get
            ' The same stored height can produce different text for different Types because Type
            ' is passed to the converter.
            Dim pS As String = ConvertPanelHeight_PH_STR(Panel_Height, Type)
            Return pS
        End Get
    End Property
    Public Property pHeightTotal As PanelHeights
        Get
            ' The total is stored in the base mPanelInfo, not in Panel_Height. The setter writes
            ' the text first and then the enum, so the two stay in step.
            Dim ptot As PanelHeights = mPanelInfo.TotalHeight
            Return ptot
        End Get
        Set(value As PanelHeights)
            mPanelInfo.TotalHeightSTR = ConvertPanelHeight_PH_STR(value, Type)
            mPanelInfo.TotalHeight = value

        End Set
    End Property
    Public Property pHeightTotalSTR As String
        Get
            Dim pS As String = mPanelInfo.TotalHeightSTR
            Return pS
        End Get
        Set(value As String)
            ' An assignment only shows this message and changes nothing. TotalHeightSTR changes
            ' only through the pHeightTotal setter.
            MsgBox("The property 'pHeightTotalSTR' is Read-Only." & vbCr &
                   "Use the 'pHeightTotalSTR' property instead.", vbExclamation, "  Can't Modify Property")
        End Set
    End Property
    Public Property Type As PanelTypes
        ' the panel type is associated with the 3dsym file.
        Get
            Dim T As PanelTypes = Panel_Type
            Return T
        End Get
        Set(ByVal value As PanelTypes)
            Panel_Type = value
            ' Types not listed, such as Raceway, AddOn, the rail types and None, keep whatever
            ' color they had before.
            Select Case Panel_Type
                'case others as align to toekick and bufferType
                Case PanelTypes.Standard, PanelTypes.Semi_Segmented, PanelTypes.Non_Symmetric, PanelTypes.Symmetric, PanelTypes.Segmented
                    MyBase.PanelColor = ccolor.panelColordefault    'align to toekick
                    Panel_ColorACAD = "008"                         'align to toekick
                Case PanelTypes.Door
                    MyBase.PanelColor = ccolor.tileColorWood
                    Panel_ColorACAD = "044"
            End Select
        End Set
    End Property
    Public Sub AddOn_Add(StackOnHeight As PanelHeights, PanelType As PanelTypes)
        ' At most two stack-ons are allowed. With a count of 0 the new panel goes to cPanel(1),
        ' with 1 it goes to cPanel(2), and with 2 the call returns unchanged. The count always
        ' lives on cPanel(0), whichever panel this method is called on.
        If cPanel(0).StackOnCount >= 2 Then Exit Sub 'exit if 2 already added
        Dim sNewHeight As PanelHeights = StackOnHeight
        cPanel(0).StackOnCount += 1
        Dim i = cPanel(0).StackOnCount
        ' Type is set before the part number is computed so that the height text is converted for
        ' the new type.
        cPanel(i).Type = PanelType
        cPanel(i).Visible = True
        cPanel(i).pHeight = sNewHeight
        cPanel(i).PartNumber = FindPartNumber_Panel(PanelType, ConvertPanelHeight_PH_STR(sNewHeight, cPanel(i).Type), "xx")
        ' This raises the shared typeChanged flag for code that watches for type changes.
        typeChanged = True
    End Sub
    Public Function Find_TotalHeight_StackOns() As PanelHeights
        ' Entries 1 and 2 are summed whatever StackOnCount is, and non-numeric height text throws
        ' here. For example, "30" and "42" give 72, which is converted back with type 0.
        Dim total As Short = CType(cPanel(1).pHeightSTR, Short) +
                             CType(cPanel(2).pHeightSTR, Short)
        Return ConvertPanelHeight_STR_PH(CStr(total), 0)
    End Function
    Public Function Find_TotalHeight_StackOnsSTR() As String
        Dim total As Int16
        ' Unlike the method above, this loop stops at StackOnCount as seen from this object. A
        ' count of 0 returns "0".
        For i = 1 To StackOnCount
            Dim pbc As New SelreBex.v8.cComm
            total += pbc.ConvertStrToShort(cPanel(i).pHeightSTR)
            pbc = Nothing
        Next
        Return CStr(total)
    End Function
End Class
