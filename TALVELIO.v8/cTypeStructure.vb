Imports JalmeVo.v8.cBeltaraTypeStructure
''' <summary>
''' Builds the item array of the .typ file, one entry per LoadItemType call.
''' </summary>
Public Class cTypeStructure
    Public itemTypeCount As Integer = -1 'add 1 to get # of items
    Public SLCounter As Integer 'the final count for the sl_xx table code.
    Private SLCounter_Tile As Integer
    Private SLCounter_AddOn As Integer
    Public iType() As ItemType
    Public oType() As OptionType
    Public sType As SpecialType
    Sub New()
        sortBydeir = 1 '- loadItem must be in the order of the 3DPV.
    End Sub
    ''' <summary>
    ''' The larger option count of the tiles and the add-on.
    ''' </summary>
    Function FindSLCounter() As Integer
        SLCounter_Tile = SLTableCounter()
        SLCounter_AddOn = SLTableCounter(True)
        If SLCounter_Tile > SLCounter_AddOn Then Return SLCounter_Tile Else Return SLCounter_AddOn
    End Function
    Private Sub LoadSpecialType(i As Integer, special As Boolean, IsAddon As Boolean)
        With sType
            .Special = special
            If IsAddon Then
                .IXX = cPanel(i).Special.sPartnumber
                .INL = cPanel(i).Special.sSIFNote
                .INE = cPanel(i).Special.sReportNote
            Else
                .IXX = cTile(i).Specials.sPartnumber
                .INL = cTile(i).Specials.sSIFNote
                .INE = cTile(i).Specials.sReportNote
            End If
        End With
    End Sub
    ''' <summary>
    ''' I is the tile (or, Stacking, the panel) index; tp the part (3FL_1), td the type dimension, vt
    ''' its vertex, sd the subdivision, H the height in drawing units; placeHold leaves the options blank.
    ''' </summary>
    Public Sub LoadItemType(I As Integer, tp As String, td As String, vt As Integer, sd As Integer, H As String, Optional placeHold As Boolean = False, Optional Stacking As Boolean = False, Optional Special As Boolean = False)
        itemTypeCount += 1
        ReDim Preserve iType(itemTypeCount)
        LoadSpecialType(I, Special, Stacking)
        Dim optionCount As Integer = If(Stacking, cPanel(I).FrameON_Counter, cTile(I).TileON_Counter)
        Dim lastSlot As Integer = If(Stacking, SLCounter_AddOn, SLCounter_Tile)
        If optionCount > 0 Then LoadOptionType()
        With iType(itemTypeCount)
            .IT = "Item"
            .ITP = tp
            .ITD = td
            If Special Then .SP = sType
            .IOR = vt
            .ISD = sd
            .IHT = H
            .IFR = "" 'frame ref (not needed for this application)
            .IFS = "" 'frame side (not needed for this applicaiton)
            .IMG = ""
            .ICG = ""
            If Not placeHold AndAlso optionCount > 0 Then
                ReDim .SO(SLCounter)
                For tot As Integer = 1 To Math.Min(SLCounter, lastSlot)
                    .SO(tot) = oType(tot) 'pull general SO from LoadOptionType
                Next
            End If
            .itEND = "IT"
        End With
    End Sub
    ''' <summary>
    ''' Sorts by IOR, then ISD.
    ''' </summary>
    Public Sub SortItemTypeStructure()
        Array.Sort(iType)
    End Sub
    ''' <summary>
    ''' The highest option count of the placed tiles 0 to 11, or (Stacking) of the visible add-on.
    ''' </summary>
    Function SLTableCounter(Optional Stacking As Boolean = False) As Integer
        Dim total As Integer
        If Stacking Then
            If cPanel(1).Visible AndAlso cPanel(1).FrameON_Counter > total Then total = cPanel(1).FrameON_Counter
        Else
            For tot = 0 To 11
                If cTile(tot).Placed AndAlso cTile(tot).TileON_Counter > total Then total = cTile(tot).TileON_Counter
            Next
        End If
        Return total
    End Function
    ''' <summary>
    ''' The option slots stay blank (no ISL), so the .typ writer skips them: the chosen options
    ''' travel as the element's option text, not as SL table rows.
    ''' </summary>
    Private Sub LoadOptionType()
        ReDim oType(SLCounter)
    End Sub
End Class
