' Translates panel settings between enum values, display text and part-number strings for the
' panel configuration held in the shared cPanel array. The height converters map enum to text and
' back. Most of the other functions read the panel's frame style, door handle, door swing or KP_30
' flag from cPanel(0), even when they are given an index. Those readings are combined with the
' caller's height and width strings to build tooltips, part numbers and LN codes. BaseFormIndex
' picks panel 0 or panel 1 by visibility.
Option Explicit On
Module mPanelInfo
    ''' <summary>
    ''' Module-wide height slot with a matching string field below; neither is read or written in
    ''' this module.
    ''' </summary>
    Public TotalHeight As cTLEPanel.PanelHeights
    Public TotalHeightSTR As String


    ''' <summary>
    ''' Maps each trim letter to a display word; any other value, including an unset trim, gives
    ''' "None".
    ''' </summary>
    Public Function ConvertPanelToptrim_Str(ByVal tp As cTLEPanel.PanelTopTrim) As String

        Select Case tp
            Case cTLEPanel.PanelTopTrim.P
                ConvertPanelToptrim_Str = "Metal"
            Case cTLEPanel.PanelTopTrim.W
                ConvertPanelToptrim_Str = "Wood"
            Case cTLEPanel.PanelTopTrim.T
                ConvertPanelToptrim_Str = "Thick"
            Case Else
                ConvertPanelToptrim_Str = "None"
        End Select
    End Function
    ''' <summary>
    ''' Frame-style letters map to display names; any unlisted style falls back to "Conventional",
    ''' the same text as W.
    ''' </summary>
    Public Function ConvertPanelFrameStyle_Str(ByVal panelframe As cTLEPanel.PanelFrameStyles) As String

        Select Case panelframe
            Case cTLEPanel.PanelFrameStyles.W
                ConvertPanelFrameStyle_Str = "Conventional"
            Case cTLEPanel.PanelFrameStyles.U
                ConvertPanelFrameStyle_Str = "Universal"
            Case cTLEPanel.PanelFrameStyles.E
                ConvertPanelFrameStyle_Str = "Elevated"
            Case cTLEPanel.PanelFrameStyles.X
                ConvertPanelFrameStyle_Str = "Floor-Flush"
            Case Else
                ConvertPanelFrameStyle_Str = "Conventional"
        End Select
    End Function

    'Convert PanelHeightEnum value to a string value
    Public Function ConvertPanelHeight_PH_STR(ByVal PanelHeight As cTLEPanel.PanelHeights, ByVal PT As cTLEPanel.PanelTypes) As String

        Select Case PanelHeight
            Case cTLEPanel.PanelHeights.PH_0


                Return "0"

            ' The 9 height comes out zero-padded as "09", while 6 comes out as "6".
            ' FindPartNumber_Panel matches "09" literally.
            Case cTLEPanel.PanelHeights.PHA_9
                Return "09"

            Case cTLEPanel.PanelHeights.PHA_6
                Return "6"
            Case cTLEPanel.PanelHeights.PHA_12
                Return "12"
            Case cTLEPanel.PanelHeights.PHA_21
                Return "21"
            Case cTLEPanel.PanelHeights.PHA_15
                Return "15"
            Case cTLEPanel.PanelHeights.PHA_24
                Return "24"
            Case cTLEPanel.PanelHeights.PHA_30
                Return "30"
            Case cTLEPanel.PanelHeights.PH_30
                Return "30"
            Case cTLEPanel.PanelHeights.PH_36
                Return "36"
            Case cTLEPanel.PanelHeights.PH_42
                Return "42"
            Case cTLEPanel.PanelHeights.PH_51
                Return "51"
            Case cTLEPanel.PanelHeights.PH_57
                Return "57"
            Case cTLEPanel.PanelHeights.PH_60
                Return "60"
            Case cTLEPanel.PanelHeights.PH_66
                Return "66"
            Case cTLEPanel.PanelHeights.PH_72
                Return "72"
            Case cTLEPanel.PanelHeights.PH_75
                Return "75"
            Case cTLEPanel.PanelHeights.PH_81
                Return "81"
            Case cTLEPanel.PanelHeights.PH_90
                Return "90"
            Case cTLEPanel.PanelHeights.PH_96
                Return "96"

        End Select
    End Function



    Public Function ConvertPanelHeight_STR_PH(ByVal PanelHeight As String, Optional ByVal I As Int32 = 0) As cTLEPanel.PanelHeights

        Select Case PanelHeight
            Case "0"

                Return cTLEPanel.PanelHeights.PH_0
            Case "09"
                Return cTLEPanel.PanelHeights.PHA_9
            ' Both "6" and "06" are accepted, but the forward conversion only produces "6".
            Case "6", "06"
                Return cTLEPanel.PanelHeights.PHA_6
            Case "15"
                Return cTLEPanel.PanelHeights.PHA_15
            Case "12"
                Return cTLEPanel.PanelHeights.PHA_12
            Case "21"
                Return cTLEPanel.PanelHeights.PHA_21
            Case "24"
                Return cTLEPanel.PanelHeights.PHA_24
            Case "30"
                ' "30" is ambiguous between two enum members. Symmetric and Non_Symmetric panels
                ' get PHA_30, and every other type gets PH_30.
                If cPanel(I).Type = cTLEPanel.PanelTypes.Non_Symmetric Or cPanel(I).Type = cTLEPanel.PanelTypes.Symmetric Then
                    Return cTLEPanel.PanelHeights.PHA_30
                Else
                    Return cTLEPanel.PanelHeights.PH_30
                End If
            Case "36"
                Return cTLEPanel.PanelHeights.PH_36
            Case "42"
                Return cTLEPanel.PanelHeights.PH_42
            Case "51"
                Return cTLEPanel.PanelHeights.PH_51
            Case "57"
                Return cTLEPanel.PanelHeights.PH_57
            Case "60"
                Return cTLEPanel.PanelHeights.PH_60
            Case "66"
                Return cTLEPanel.PanelHeights.PH_66
            Case "72"
                Return cTLEPanel.PanelHeights.PH_72
            Case "75"
                Return cTLEPanel.PanelHeights.PH_75
            Case "81"
                Return cTLEPanel.PanelHeights.PH_81
            Case "90"
                Return cTLEPanel.PanelHeights.PH_90
            Case "96"
                Return cTLEPanel.PanelHeights.PH_96
        End Select

        ' Returning Nothing from an enum-typed function yields the enum's zero value, not a null.
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes a raw integer despite the STR name. An undefined value shows a message box to the user
    ''' and then yields PT_None, so the caller always receives a valid member.
    ''' </summary>
    Public Function ConvertPanelType_STR_PT(ByVal PanelType As Integer) As cTLEPanel.PanelTypes

        If Not [Enum].IsDefined(GetType(cTLEPanel.PanelTypes), PanelType) Then 'test for validity

            MsgBox(CStr(PanelType) & " is not defined.")

            ConvertPanelType_STR_PT = cTLEPanel.PanelTypes.PT_None

        Else

            ConvertPanelType_STR_PT = CType(PanelType, cTLEPanel.PanelTypes)

        End If
    End Function

    ''' <summary>
    ''' Builds text such as: Conventional Panel - Standard, 42"h x 30"w, for a W-frame standard
    ''' panel with height "42" and width "30". The frame style always comes from cPanel(0), not from
    ''' the panel being described.
    ''' </summary>
    Public Function PanelDescriptionToolTip(ByVal TheFrameType As cTLEPanel.PanelTypes, ByVal TheHeight As String, ByVal TheWidth As String) As String

        ' Chr(34) is the double-quote character, used here as the inch mark.
        Dim s As String = TheHeight & Chr(34) & "h x " & TheWidth & Chr(34) & "w"

        PanelDescriptionToolTip = ConvertPanelFrameStyle_Str(cPanel(0).panelFrameStyle) & " Panel - "

        If TheFrameType = cTLEPanel.PanelTypes.Door Then

            ' For doors the handle phrase is inserted before the size. A handle value outside the
            ' three listed cases adds nothing after "Door, ", so the size is left out.
            PanelDescriptionToolTip = PanelDescriptionToolTip & ConvertPanelType_STR_PT(TheFrameType).ToString & ", "
            Select Case cPanel(0).DoorHandle
                Case cTLEPanel.DoorHandles.Lever_Deadbolt
                    PanelDescriptionToolTip = PanelDescriptionToolTip & "Lever Handle with Lock, " & s
                Case cTLEPanel.DoorHandles.Lever_NoLock
                    PanelDescriptionToolTip = PanelDescriptionToolTip & "Lever Handle no Lock, " & s
                Case cTLEPanel.DoorHandles.None
                    PanelDescriptionToolTip = PanelDescriptionToolTip & "No Handle, " & s

            End Select

        Else

            PanelDescriptionToolTip = PanelDescriptionToolTip & ConvertPanelType_STR_PT(TheFrameType).ToString & ", " & s


        End If

    End Function
    ''' <summary>
    ''' The part number is a trim-specific prefix plus the width string as given. For example, wood
    ''' trim with w "36" gives "KTRD36". The width is not validated or padded.
    ''' </summary>
    Public Function FindPartNumber_TopTrim(ByVal tr As cTLEPanel.PanelTopTrim, ByVal w As String) As String

        If tr = cTLEPanel.PanelTopTrim.W Then
            'top trim is wood
            FindPartNumber_TopTrim = "KTRD" & w

        ElseIf tr = cTLEPanel.PanelTopTrim.P Then
            'top trim is metal
            FindPartNumber_TopTrim = "KTR" & w

        ElseIf tr = cTLEPanel.PanelTopTrim.T Then
            'top trim is thick - KTKT8356  as of 11/15/2022
            FindPartNumber_TopTrim = "KTKT" & w


        Else
            ' no top trim type found
            FindPartNumber_TopTrim = "None"

        End If


    End Function
    ''' <summary>
    ''' Concatenates a prefix with the height and width strings. For example, a Standard panel with
    ''' frame style W, height "42" and width "30" gives "KPWT4230". For Standard and segmented
    ''' types, the frame style's member name is taken from cPanel(0). Unsupported types or heights
    ''' give an empty string.
    ''' </summary>
    Public Function FindPartNumber_Panel(ByVal TheFrameType As cTLEPanel.PanelTypes, ByVal TheHeight As String, ByVal TheWidth As String) As String

        Select Case TheFrameType
            Case cTLEPanel.PanelTypes.Standard
                FindPartNumber_Panel = "KP" & cPanel(0).panelFrameStyle.ToString & "T" & TheHeight & TheWidth

            Case cTLEPanel.PanelTypes.Segmented
                FindPartNumber_Panel = "KP" & cPanel(0).panelFrameStyle.ToString & "C" & TheHeight & TheWidth

            Case cTLEPanel.PanelTypes.SegmentedRail
                FindPartNumber_Panel = "KP" & cPanel(0).panelFrameStyle.ToString & "L" & TheHeight & TheWidth

            Case cTLEPanel.PanelTypes.Semi_Segmented
                FindPartNumber_Panel = "KP" & cPanel(0).panelFrameStyle.ToString & "S" & TheHeight & TheWidth


            Case cTLEPanel.PanelTypes.Symmetric
                ' Open panel part numbers depend on height, not frame style. Only the listed
                ' heights produce a number; heights like "36" return "".
                Select Case TheHeight
                    Case "12", "21"
                        FindPartNumber_Panel = "KPOBW" & TheHeight & TheWidth
                    Case "15", "30", "24", "09"
                        FindPartNumber_Panel = "KPOW" & TheHeight & TheWidth
                    Case Else
                        FindPartNumber_Panel = ""
                End Select

            Case cTLEPanel.PanelTypes.Non_Symmetric
                Select Case TheHeight
                    Case "12", "21"

                        FindPartNumber_Panel = "KPOBF" & TheHeight & TheWidth
                    Case "15", "30", "24", "09"

                        FindPartNumber_Panel = "KPOF" & TheHeight & TheWidth
                    Case Else
                        FindPartNumber_Panel = ""
                End Select

            Case cTLEPanel.PanelTypes.Door

                If cPanel(0).DoorSwingRight Then

                    ' DoorHandle is joined with & and no ToString, so its numeric value goes into
                    ' the part number, not its member name. The suffix R or L follows
                    ' cPanel(0).DoorSwingRight.
                    FindPartNumber_Panel = "KPND" & cPanel(0).DoorHandle & TheHeight & TheWidth & "R"
                Else
                    FindPartNumber_Panel = "KPND" & cPanel(0).DoorHandle & TheHeight & TheWidth & "L"
                End If


            Case Else
                FindPartNumber_Panel = ""
        End Select


    End Function

    ''' <summary>
    ''' Case-insensitive through UCase, and it also accepts "1" and "0". Any other text, including
    ''' blank, is treated as Panel2sides.
    ''' </summary>
    Public Function ConvertLocation_STR_PL(ByVal PanelLocation As String) As TLEPAD.PanelLocations

        Select Case UCase(PanelLocation)
            Case "INSIDE", "1"
                ConvertLocation_STR_PL = TLEPAD.PanelLocations.PanelInside
            Case "OUTSIDE", "0"
                ConvertLocation_STR_PL = TLEPAD.PanelLocations.PanelOutside
            Case Else
                ConvertLocation_STR_PL = TLEPAD.PanelLocations.Panel2sides
        End Select
    End Function

    'used for TFR - 6/30/19

    Public Function LN_Value_TFR(index As Integer) As String
        'TFR_Panel_Ln_Values

        If cPanel(index).Type = cTLEPanel.PanelTypes.Standard Then

            ' The type is read from cPanel(index), but the frame style used for the code always
            ' comes from cPanel(0).
            Select Case cPanel(0).panelFrameStyle

                Case cTLEPanel.PanelFrameStyles.W
                    Return "17"

                Case cTLEPanel.PanelFrameStyles.U
                    Return "2"

                Case cTLEPanel.PanelFrameStyles.E
                    Return "16"

                Case cTLEPanel.PanelFrameStyles.X
                    Return "21"

                Case Else
                    Return ""
            End Select

        ElseIf cPanel(index).Type = cTLEPanel.PanelTypes.Segmented Then
            Select Case cPanel(0).panelFrameStyle

                Case cTLEPanel.PanelFrameStyles.W
                    Return "12"

                Case cTLEPanel.PanelFrameStyles.U
                    Return "9"

                Case cTLEPanel.PanelFrameStyles.E
                    Return "8"

                Case cTLEPanel.PanelFrameStyles.X
                    Return "70"

                Case Else
                    Return ""
            End Select

        ElseIf cPanel(index).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
            Select Case cPanel(0).panelFrameStyle

                Case cTLEPanel.PanelFrameStyles.W
                    Return "18"

                Case cTLEPanel.PanelFrameStyles.U
                    Return "3"

                Case cTLEPanel.PanelFrameStyles.E
                    Return "7"

                Case cTLEPanel.PanelFrameStyles.X
                    Return "71"

                Case Else
                    Return ""
            End Select
        ElseIf cPanel(index).Type = cTLEPanel.PanelTypes.SegmentedRail Then
            Select Case cPanel(0).panelFrameStyle
                Case cTLEPanel.PanelFrameStyles.W
                    Return "83"
                Case cTLEPanel.PanelFrameStyles.U
                    Return "82"
                Case cTLEPanel.PanelFrameStyles.E
                    Return "80"
                Case cTLEPanel.PanelFrameStyles.X
                    Return "84"

                Case Else
                    Return ""
            End Select
        ElseIf cPanel(index).Type = cTLEPanel.PanelTypes.Symmetric Then

            ' For open panels the code depends on cPanel(0).KP_30, not on frame style.
            If cPanel(0).KP_30 = True Then
                Return ("87")
            Else
                Return ("19")
            End If

        ElseIf cPanel(index).Type = cTLEPanel.PanelTypes.Non_Symmetric Then

            ' When KP_30 is not set, control falls out of the If and returns "4".
            If cPanel(0).KP_30 = True Then
                Return ("86")
            End If
            Return ("4")

        Else
            ' Doors and any other type have no LN code and get an empty string.
            Return ""
        End If

    End Function


    ''' <summary>
    ''' Returns 0 when panel 0 is visible and 1 when only panel 1 is visible. When neither is
    ''' visible it still returns 0.
    ''' </summary>
    Public Function BaseFormIndex() As Integer
        BaseFormIndex = 0
        If cPanel(0).Visible = True Then
            BaseFormIndex = 0
        ElseIf cPanel(1).Visible = True Then
            BaseFormIndex = 1
        End If
        Return BaseFormIndex
    End Function

End Module
