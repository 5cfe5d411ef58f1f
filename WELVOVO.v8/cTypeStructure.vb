Option Explicit On
Imports JalmeVo.v8.cBeltaraTypeStructure
''' <summary>
''' Builds the item array for the exported specification, one entry per LoadItemType call.
''' </summary>
Public Class cTypeStructure

    ''' <summary>
    ''' Starting at -1 means the first item gets index 0; the item count is this value plus 1.
    ''' </summary>
    Public itemTypeCount As Integer = -1 'add 1 to get # of items
    Public SLCounter As Integer 'only this variable is called outside of the class. This is the final count for the sl_xx table code.
    Private SLCounter_Tile As Integer
    Private SLCounter_AddOn As Integer
    Sub New()
        sortBydeir = 1 '- loadItem must be in the order of the 3DPV.  
    End Sub
    ''' <summary>
    ''' Caches the tile and stack-on option counts that LoadItemType uses to blank option slots. Top
    ''' trim is not counted. Example: tiles 3 and stack-ons 5 give 5.
    ''' </summary>
    Function FindSLCounter() As Integer
        SLCounter_Tile = SLTableCounter()
        SLCounter_AddOn = SLTableCounter(True)
        If SLCounter_Tile > SLCounter_AddOn Then Return SLCounter_Tile Else Return SLCounter_AddOn
    End Function 'determines which Tile or Addn has the most options and returns that number to the SLcounter Variable
    Public iType() As ItemType
    Public oType() As OptionType
    Public sType As SpecialType

    ''' <summary>
    ''' sType is overwritten on every call, even when special is False. Stack-ons read cPanel(i);
    ''' everything else reads cTile(i).
    ''' </summary>
    Private Sub LoadSpecialType(i As Integer, special As Boolean, Optional IsAddon As Boolean = False)
        If IsAddon Then
            With sType
                .Special = special
                .IXX = cPanel(i).Special.sPartnumber
                .INL = cPanel(i).Special.sSIFNote
                .INE = cPanel(i).Special.sReportNote
            End With
        Else
            With sType
                .Special = special
                .IXX = cTile(i).Specials.sPartnumber
                .INL = cTile(i).Specials.sSIFNote
                .INE = cTile(i).Specials.sReportNote
            End With
        End If

    End Sub
    ''' <summary>
    ''' Only one branch runs: TopCap wins over Stacking, and Stacking wins over a plain tile. The
    ''' top-cap branch ignores placeHold.
    ''' </summary>
    Public Sub LoadItemType(I As Integer, tp As String, td As String, vt As Integer, sd As Integer, H As String, Optional placeHold As Boolean = False, Optional Stacking As Boolean = False, Optional Special As Boolean = False, Optional TopCap As Boolean = False)
        ' I  is a place holder in the array.
        ' placeholdr jst tells the option to be blank. (if (true) then SO block = "" if (false) Then SO = etc.
        'tp is the itemTypeKeyName (i.e. 3FL_1)
        'td is the typeDimension (i.e. 06)
        'vt is the vertex associated with typeDimension
        'sd is the subdivision number
        'H is the item hight in ACAD drawing units
        itemTypeCount += 1
        ' The array grows by one element on every call.
        ReDim Preserve iType(itemTypeCount) 'array starts with zero
        LoadSpecialType(I, Special, Stacking)
        If TopCap Then
            If cPanel(0).TopTrimON_Counter > 0 Then LoadOptionType(I, , True)
            With iType(itemTypeCount)
                .IT = "Item"
                .ITP = tp
                .ITD = td
                If Special = False Then
                    .SP = Nothing
                Else
                    .SP = sType
                End If
                .IOR = vt
                .ISD = sd
                .IHT = H
                .IFR = "" 'frame ref (not needed for this application)
                .IFS = "" 'frame side (not needed for this applicaiton)
                .IMG = "" 'not needed
                .ICG = ""
                If cPanel(0).TopTrimON_Counter > 0 Then
                    ' SO gets indices 0 to SLCounter. Slot 0 is never filled, and slots past this
                    ' kind's count are Nothing, so every item has the same SO length. Example:
                    ' SLCounter 5 and SLCounter_AddOn 3 fill slots 1 to 3 and leave 4 and 5 as
                    ' Nothing.
                    ReDim iType(itemTypeCount).SO(SLCounter)
                    For tot As Integer = 1 To SLCounter
                        If tot > SLCounter_AddOn Then
                            .SO(tot) = Nothing
                        Else
                            .SO(tot) = oType(tot) 'pull general SO from the Loadoption SUB
                        End If
                    Next
                Else
                    .SO = Nothing
                End If
                .itEND = "IT"
            End With
        ElseIf Stacking Then
            If cPanel(I).FrameON_Counter > 0 Then LoadOptionType(I, True)
            With iType(itemTypeCount)
                .IT = "Item"
                .ITP = tp
                .ITD = td
                If Special = False Then
                    .SP = Nothing
                Else
                    .SP = sType
                End If
                .IOR = vt
                .ISD = sd
                .IHT = H
                .IFR = "" 'frame ref (not needed for this application)
                .IFS = "" 'frame side (not needed for this applicaiton)
                .IMG = "" 'not needed
                .ICG = ""
                ' A placeholder item has no SO even when the panel has options.
                If placeHold = True Then
                    .SO = Nothing
                Else
                    If cPanel(I).FrameON_Counter > 0 Then
                        ReDim iType(itemTypeCount).SO(SLCounter)
                        For tot As Integer = 1 To SLCounter
                            If tot > SLCounter_AddOn Then
                                .SO(tot) = Nothing
                            Else
                                .SO(tot) = oType(tot) 'pull general SO from the Loadoption SUB
                            End If
                        Next
                    Else
                        .SO = Nothing
                    End If
                End If
                .itEND = "IT"
            End With
        Else
            If cTile(I).TileON_Counter > 0 Then LoadOptionType(I)
            With iType(itemTypeCount)
                .IT = "Item"
                .ITP = tp
                .ITD = td
                If Special = False Then
                    .SP = Nothing
                Else
                    .SP = sType
                End If
                .IOR = vt
                .ISD = sd
                .IHT = H
                .IFR = "" 'frame ref (not needed for this application)
                .IFS = "" 'frame side (not needed for this applicaiton)
                .IMG = "" 'not needed
                .ICG = ""
                If placeHold = True Then
                    .SO = Nothing
                ElseIf cTile(I).TileON_Counter > 0 Then
                    ReDim iType(itemTypeCount).SO(SLCounter)
                    For tot As Integer = 1 To SLCounter
                        ' Tiles are bounded by the tile count, not the stack-on count.
                        If tot > SLCounter_Tile Then
                            .SO(tot) = Nothing
                        Else
                            .SO(tot) = oType(tot) 'pull general SO from the Loadoption SUB
                        End If
                    Next
                Else
                    .SO = Nothing
                End If
                .itEND = "IT"
            End With
        End If
    End Sub
    ''' <summary>
    ''' The order comes from ItemType's own comparison. If no item was loaded, iType is Nothing and
    ''' Array.Sort throws.
    ''' </summary>
    Public Sub SortItemTypeStructure() 'sorts by number at end of ITP "DR_3"="3"
        Array.Sort(iType)
    End Sub
    ''' <summary>
    ''' Returns the highest option count in the chosen group, or 0 when nothing qualifies; an Exit
    ''' Function also returns 0.
    ''' </summary>
    Function SLTableCounter(Optional Stacking As Boolean = False, Optional Topcap As Boolean = False) As Integer
        Dim total As Integer
        Dim curCount As Integer
        If Topcap Then
            With cPanel(0)
                If .TopTrim = cTLEPanel.PanelTopTrim.N Then Exit Function 'Not topcap
                If .TopTrimON_Counter <= 0 Then Exit Function 'Missing option
                curCount = .TopTrimON_Counter
                If curCount > total Then total = curCount
            End With
        ElseIf Stacking Then
            ' When the base panel has type PT_None, cPanel(1) is skipped and only cPanel(2) is
            ' counted.
            Dim strtIndex As Integer = If(cPanel(0).Type = cTLEPanel.PanelTypes.PT_None, 2, 1)
            For tot = strtIndex To 2
                With cPanel(tot)
                    If .Visible Then
                        If .FrameON_Counter <= 0 Then Continue For
                        curCount = .FrameON_Counter
                        If curCount > total Then total = curCount
                    End If
                End With
            Next
        Else
            ' Only tiles 0 to 14 are checked, and tiles that are not placed are ignored.
            For tot = 0 To 14
                With cTile(tot)
                    If .Placed = True Then
                        If .TileON_Counter <= 0 Then Continue For
                        curCount = .TileON_Counter
                        If curCount > total Then total = curCount
                    End If
                End With
            Next
        End If
        Return total

    End Function

    Private Sub LoadOptionType(I As Integer, Optional Stacking As Boolean = False, Optional topcap As Boolean = False)

    End Sub
End Class
