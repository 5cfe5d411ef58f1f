' Translates between panel enumeration values and the strings the program shows and stores:
' panel-type labels, frame-type codes, height text and part numbers built from type, height and
' width. Most helpers are plain lookups. ConverteTFRtoPaneltypeFrameStyles writes into the shared
' cPanel array, while LN_Value_TFR and BaseFormIndex read panels 0 and 1 from it.
' FindPartNumber_TopTrim also sets the shared strPanelToptrimDesc. The frame codes "65", "66" and
' "67" are read by one routine and produced by another, so both must change together.
Option Explicit On

Module mPanelInfo
    Public TotalHeight As cTDIPanel.PanelHeights
    Public TotalHeightSTR As String

    ''' <summary>
    ''' Only the wall, inset-glass and add-on window types have a label. Every other member,
    ''' including PT_None and the Elevated_FH and Flush_FH window types, gets the empty string. The
    ''' code after the dash in each label matches the part-number prefix that FindPartNumber_Panel
    ''' uses for the same type.
    ''' </summary>
    Public Function ConvertePanelTypeToString(PT As cTDIPanel.PanelTypes) As String
        'this routine will check both the regular and the flusnh to simply return a string value
        ' this will only work if the two Enumeration values are kept in sync!
        Select Case PT
            Case cTDIPanel.PanelTypes.Convertible_Panel_Wall
                Return "Convertible Panel Wall - UNPC"

            Case cTDIPanel.PanelTypes.Elevated_Panel_Wall
                Return "Elevated Panel Wall - UNPER"

            Case cTDIPanel.PanelTypes.Flush_Panel_Wall
                Return "Flush Panel Wall - UNPFR"

            Case cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
                Return "Convertible Panel with Inset Glass - UYPCR"

            Case cTDIPanel.PanelTypes.Elevated_Panel_GlassInset
                Return "Elevated Panel with Inset Glass - UYPER"

            Case cTDIPanel.PanelTypes.Flush_Panel_GlassInset
                Return "Flush Panel with Inset Glass - UYPFR"

            Case cTDIPanel.PanelTypes.AddOn_Window_SG
                Return "Add-on window Single glazed"

            Case cTDIPanel.PanelTypes.AddOn_Window_DG
                Return " add-on window double glazed"

            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' Sets the Type of cPanel(index) from a frame code: "65" is convertible, "66" elevated and
    ''' "67" flush wall. Any other code, including an empty string, resets it to PT_None. It is the
    ''' inverse of LN_Value_TFR, and index must be a valid cPanel slot.
    ''' </summary>
    Public Sub ConverteTFRtoPaneltypeFrameStyles(TFR As String, index As Integer)
        With cPanel(index)

            Select Case TFR
                Case "66"
                    .Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall
                Case "67"
                    .Type = cTDIPanel.PanelTypes.Flush_Panel_Wall
                Case "65"
                    .Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall
                Case Else
                    .Type = cTDIPanel.PanelTypes.PT_None
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Gives the numeric text for each listed height. Unlike the other converters, an unlisted
    ''' value returns Nothing rather than "", so callers get Nothing for a height outside this list.
    ''' </summary>
    Public Function ConvertPanelHeight_PH_STR(PanelHeight As cTDIPanel.PanelHeights) As String
        Select Case PanelHeight

            Case cTDIPanel.PanelHeights.PH_0
                Return "0"

            Case cTDIPanel.PanelHeights.PH_6
                Return "6"

            Case cTDIPanel.PanelHeights.PH_9
                Return "9"

            Case cTDIPanel.PanelHeights.PH_13
                Return "13"

            Case cTDIPanel.PanelHeights.PH_15
                Return "15"

            Case cTDIPanel.PanelHeights.PH_22
                Return "22"

            Case cTDIPanel.PanelHeights.PH_23
                Return "23"

            Case cTDIPanel.PanelHeights.PH_24
                Return "24"

            Case cTDIPanel.PanelHeights.PH_29
                Return "29"

            Case cTDIPanel.PanelHeights.PH_37
                Return "37"

            Case cTDIPanel.PanelHeights.PH_42
                Return "42"

            Case cTDIPanel.PanelHeights.PH_51
                Return "51"

            Case cTDIPanel.PanelHeights.PH_66
                Return "66"

            Case Else
                Return Nothing
        End Select

    End Function


    ''' <summary>
    ''' Reverses ConvertPanelHeight_PH_STR and also accepts the zero-padded "06" and "09" that
    ''' FindPartNumber_Panel produces. Matching is exact, so " 6" or "6.0" match nothing. An
    ''' unmatched string reaches End Function and yields the enum's default zero value.
    ''' </summary>
    Public Function ConvertPanelHeight_STR_PH(PanelHeight As String) As cTDIPanel.PanelHeights

        Select Case PanelHeight
            Case "0"
                Return cTDIPanel.PanelHeights.PH_0

            Case "6", "06"
                Return cTDIPanel.PanelHeights.PH_6

            Case "9", "09"
                Return cTDIPanel.PanelHeights.PH_9

            Case "13"
                Return cTDIPanel.PanelHeights.PH_13

            Case "15"
                Return cTDIPanel.PanelHeights.PH_15

            Case "22"
                Return cTDIPanel.PanelHeights.PH_22

            Case "23"
                Return cTDIPanel.PanelHeights.PH_23

            Case "24"
                Return cTDIPanel.PanelHeights.PH_24

            Case "29"
                Return cTDIPanel.PanelHeights.PH_29

            Case "37"
                Return cTDIPanel.PanelHeights.PH_37

            Case "42"
                Return cTDIPanel.PanelHeights.PH_42

            Case "51"
                Return cTDIPanel.PanelHeights.PH_51

            Case "66"
                Return cTDIPanel.PanelHeights.PH_66


        End Select

    End Function

    ''' <summary>
    ''' Despite its name it takes an integer. Enum.IsDefined rejects any number that is not a
    ''' declared PanelTypes value; the user then sees a message box and PT_None comes back, so the
    ''' caller never receives an undeclared enum value.
    ''' </summary>
    Public Function ConvertPanelType_STR_PT(PanelType As Integer) As cTDIPanel.PanelTypes

        If (Not System.Enum.IsDefined(GetType(cTDIPanel.PanelTypes), PanelType)) Then
            MsgBox(CStr(PanelType) & " is not defined.")
            Return cTDIPanel.PanelTypes.PT_None
        End If

        Return CType(PanelType, cTDIPanel.PanelTypes)
    End Function

    ''' <summary>
    ''' Builds a part number as a type prefix followed by height and then width. For example,
    ''' Flush_Panel_Wall with height " 9" and width "36" trims the height to "9", pads it to "09"
    ''' and gives "UNPFR0936". Width is neither trimmed nor padded, and types with no prefix, such
    ''' as PT_None, return an empty string.
    ''' </summary>
    Public Function FindPartNumber_Panel(TheFrameType As cTDIPanel.PanelTypes, TheHeight As String, TheWidth As String) As String

        TheHeight = Trim(TheHeight)

        If TheHeight <> "" Then
            If TheHeight.Length = 1 Then
                ' this handles panel heights less than ten and adds leading zero.
                TheHeight = "0" & TheHeight
            End If
        End If
        ' Both operands are strings, so + concatenates them; an empty height leaves only the
        ' width.
        Dim PanelSize = TheHeight + TheWidth
        Select Case TheFrameType

            Case cTDIPanel.PanelTypes.Elevated_FH_Window_DG
                Return "UNPEWD" + PanelSize

            Case cTDIPanel.PanelTypes.Elevated_FH_Window_SG
                Return "UNPEWS" + PanelSize


            Case cTDIPanel.PanelTypes.Elevated_Panel_Wall
                Return "UNPER" + PanelSize


            Case cTDIPanel.PanelTypes.Flush_FH_Window_DG
                Return "UNPFWD" + PanelSize

            Case cTDIPanel.PanelTypes.Flush_FH_Window_SG
                Return "UNPFWS" + PanelSize


            Case cTDIPanel.PanelTypes.Flush_Panel_Wall
                Return "UNPFR" + PanelSize


            Case cTDIPanel.PanelTypes.AddOn_Window_DG
                Return "UNPWDN" + PanelSize


            Case cTDIPanel.PanelTypes.AddOn_Window_SG
                Return "UNPWSN" + PanelSize

            Case cTDIPanel.PanelTypes.Convertible_Panel_Wall
                Return "UNPC" + PanelSize


            Case cTDIPanel.PanelTypes.Convertible_Panel_GlassInset
                Return "UYPCR" + PanelSize


            Case cTDIPanel.PanelTypes.Elevated_Panel_GlassInset
                Return "UYPER" + PanelSize


            Case cTDIPanel.PanelTypes.Flush_Panel_GlassInset
                Return "UYPFR" + PanelSize


            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Besides returning the part number, stores the trim's description in strPanelToptrimDesc.
    ''' UYTT appends panel 0's TopTrimWithInsertGlass value after the width, whichever panel w came
    ''' from. For UNTT and width "48" the result is "UNTT48". Any other trim returns the literal
    ''' "None".
    ''' </summary>
    Public Function FindPartNumber_TopTrim(tr As cTDIPanel.TopTrims, w As String) As String
        strPanelToptrimDesc = TopTrimToString(tr)
        ' w is the cPanel width
        If tr = cTDIPanel.TopTrims.UYTT Then

            Return "UYTT" & w & cPanel(0).TopTrimWithInsertGlass.ToString
        ElseIf tr = cTDIPanel.TopTrims.UNTT Then

            Return "UNTT" & w
        Else

            Return "None"
        End If

    End Function


    Public Function TopTrimToString(T As cTDIPanel.TopTrims) As String
        Select Case T
            Case cTDIPanel.TopTrims.UNTT
                Return "Standard"
            Case cTDIPanel.TopTrims.UYTT
                Return "Insert Glass Standard"
            Case Else
                Return "None"
        End Select

    End Function
    ''' <summary>
    ''' Gives the frame code for panel 0's type, mirroring ConverteTFRtoPaneltypeFrameStyles; types
    ''' other than the three walls give an empty string.
    ''' </summary>
    Public Function LN_Value_TFR() As String
        If cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall Then
            Return "66"
        ElseIf cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Then
            Return "67"
        ElseIf cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Then
            Return "65"
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Picks the first visible of panels 0 and 1 and falls back to 0 when neither is visible, so
    ''' the result is always 0 or 1.
    ''' </summary>
    Public Function BaseFormIndex() As Integer
        If cPanel(0).Visible = True Then
            Return 0
        ElseIf cPanel(1).Visible = True Then
            Return 1
        Else
            Return 0
        End If

    End Function
End Module
