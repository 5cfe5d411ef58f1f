' Helpers for a fixed pool of fifteen tile slots, cTile(0) to cTile(14). Slots are reused rather
' than created: FindAvailableTileIndex hands out the first slot whose Placed is False, and
' ClearTile returns a slot to that state by resetting every property. Converters move tile types,
' heights, patterns and locations between enum values, numbers and display text.
' TileOptionDescriptionToolTip and FindPartNumber_Tile read a slot's current properties to build
' its description and part number. CheckForStrays and ChangingCatalogToTQL call ClearTile to drop
' tiles that can no longer stay placed, and AssignTilePartnumber refreshes a placed tile's caption
' from the same data.
Imports System.Configuration.ConfigurationManager
Imports WELVOVO.v8.TLEPAD
Imports DragButtonLib.v8.PBDragButton
Imports System.Drawing.Drawing2D

Module mTileInfo
    ''' <summary>
    ''' Module-wide state; no routine in this module reads or writes these four fields.
    ''' </summary>
    Public boolDeletingErrorTile As Boolean
    Public IntcurrentTile As Short
    Public CursorLeft As Int32
    Public CursorTop As Int32

    ''' <summary>
    ''' Returns the index of the first slot from 0 to 14 whose Placed is False, so a new tile reuses
    ''' the lowest free slot. 100 is the sentinel for a full pool, the same value
    ''' FindTile_OppositeSide_Index returns when it finds no match.
    ''' </summary>
    Public Function FindAvailableTileIndex() As Short
        On Error Resume Next
        Dim i As Short
        ' When no slot is free the loop runs to completion and leaves i at 15, which the check
        ' below turns into 100. An early Exit For leaves i at the free slot. Example: slots 0 to 3
        ' placed and slot 4 free gives 4.
        For i = 0 To 14
            If cTile(i).Placed = False Then Exit For
        Next i
        If i > 14 Then
            '''' Max Number of tiles reached. ( > 15 ).Tile can't be added.
            FindAvailableTileIndex = 100
            Exit Function
        End If
        FindAvailableTileIndex = i
    End Function

    ''' <summary>
    ''' Maps a tile type to the short label AssignTilePartnumber uses as a caption when part numbers
    ''' are hidden. Corridor and CW variants share their standard type's label, so the label alone
    ''' cannot tell widths apart. Types with no case, such as None_PT, give an empty string.
    ''' </summary>
    Public Function ConvertTileType_TT_STR(ByVal tiletype As TileTypes) As String
        Select Case tiletype
            Case TileTypes.Acoustic, TileTypes.Acoustic_Corridor
                ConvertTileType_TT_STR = "Acoustic"
            Case TileTypes.Acoustic_FloorFlush, TileTypes.Acoustic_FloorFlush_Corridor
                ConvertTileType_TT_STR = "Acoustic FloorFlush"
            Case TileTypes.Fabric, TileTypes.Fabric_Corridor
                ConvertTileType_TT_STR = "Fabric"
            Case TileTypes.Fabric_FloorFlush
                ConvertTileType_TT_STR = "Fabric FloorFlush"
            Case TileTypes.Wood, TileTypes.Wood_Corridor
                ConvertTileType_TT_STR = "Wood"
            Case TileTypes.BaseBoard, TileTypes.BaseBoard_Corridor
                ConvertTileType_TT_STR = "Baseboard"
            Case TileTypes.Acoustic_PowerComm, TileTypes.Acoustic_PowerComm_CW
                ConvertTileType_TT_STR = "Acoustic Power"
            Case TileTypes.Fabric_PowerComm
                ConvertTileType_TT_STR = "Fabric Power"
            Case TileTypes.Wood_PowerComm
                ConvertTileType_TT_STR = "Wood Power"
            Case TileTypes.International_PowerComm
                ConvertTileType_TT_STR = "International Power"
            Case TileTypes.Accessory, TileTypes.Accessory_CW
                ConvertTileType_TT_STR = "Accessory"
            Case TileTypes.Whiteboard, TileTypes.Whiteboard_CW
                ConvertTileType_TT_STR = "Whiteboard"
            Case TileTypes.Glazed, TileTypes.Glazed_Corridor
                ConvertTileType_TT_STR = "Glazed"
            Case TileTypes.Double_Glazed, TileTypes.Double_Glazed_Corridor
                ConvertTileType_TT_STR = "Glazed_Double"
            Case TileTypes.Architectural_Glazed, TileTypes.Architectural_Glazed_Corridor
                ConvertTileType_TT_STR = "Arch. Glazed"
            Case TileTypes.Double_Architectural_Glazed, TileTypes.Double_Architectural_Glazed_Corridor
                ConvertTileType_TT_STR = "Arch. Dbl Gazed"
            Case TileTypes.Architectural, TileTypes.Architectural_Corridor
                ConvertTileType_TT_STR = "Architectural"
            Case TileTypes.Architectural_FloorFlush, TileTypes.Architectural_FloorFlush_Corridor
                ConvertTileType_TT_STR = "Architectural FloorFlush"
            ' All eight glazed backing types collapse to one label, whatever glazing they back.
            Case TileTypes.Glazed_Back, TileTypes.Glazed_Corridor_Back, TileTypes.Double_Glazed_Back, TileTypes.Double_Glaze_Corridor_Back, TileTypes.Architectural_Glazed_Back, TileTypes.Architectural_Glazed_Corridor_Back, TileTypes.Double_Architectural_Glazed_Back, TileTypes.Double_Architectural_Glazed_Corridor_Back
                ConvertTileType_TT_STR = "Glazed_Bk"
            Case TileTypes.Metal, TileTypes.Metal_Corridor
                ConvertTileType_TT_STR = "Metal"
            Case TileTypes.Metal_FloorFlush, TileTypes.Metal_FloorFlush_Corridor
                ConvertTileType_TT_STR = "Metal FloorFlush"
            Case TileTypes.Metal_PowerComm, TileTypes.Metal_PowerComm_CW
                ConvertTileType_TT_STR = "Metal Power/Comm"
            Case TileTypes.Wood_FloorFlush, TileTypes.Wood_FloorFlush_CW
                ConvertTileType_TT_STR = "Wood FloorFlush"
            Case TileTypes.Laminate, TileTypes.Laminate_CW
                ConvertTileType_TT_STR = "Laminate"
            Case TileTypes.Laminate_FloorFlush, TileTypes.Laminate_FloorFlush_CW
                ConvertTileType_TT_STR = "Laminate Floorflush"
            Case TileTypes.Monolithic_Acoustic_Power, TileTypes.Monolithic_Acoustic_Power_CW
                ConvertTileType_TT_STR = "Monolithic_Acoustic_Power"
            Case TileTypes.Monolithic_Metal_Power, TileTypes.Monolithic_Metal_Power_CW
                ConvertTileType_TT_STR = "Monolithic Metal Power"
            Case TileTypes.Monolithic_Wood_Power, TileTypes.Monolithic_Wood_Power_CW
                ConvertTileType_TT_STR = "Monolithic Wood Power"
            Case TileTypes.Monolithic_Laminate_Power, TileTypes.Monolithic_Laminate_Power_CW
                ConvertTileType_TT_STR = "Monolithic Laminamte Power"
            Case TileTypes.Metal_PowerComm_FloorFlush, TileTypes.Metal_PowerComm_FloorFlush_CW
                ConvertTileType_TT_STR = "Metal Power FloorFlush"
            Case TileTypes.Wood_PowerComm_FloorFlush, TileTypes.Wood_PowerComm_FloorFlush_CW
                ConvertTileType_TT_STR = "Wood Power FloorFlush"
            Case TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_CW
                ConvertTileType_TT_STR = "Laminate Power"
            Case TileTypes.Laminate_PowerComm_FloorFlush, TileTypes.Laminate_PowerComm_FloorFlush_CW
                ConvertTileType_TT_STR = "Laminate Power FloorFlush"
            Case Else
                ConvertTileType_TT_STR = ""
        End Select

    End Function

    ''' <summary>
    ''' Turns a height enum into its number text without padding, so TH_5 gives "5".
    ''' FindPartNumber_Tile pads single-character heights like this to two digits. Any value without
    ''' a case returns Nothing rather than an empty string.
    ''' </summary>
    Public Function ConvertTileHeight_TH_STR(ByVal TileHeight As TileHeights) As String
        Select Case TileHeight
            Case TileHeights.TH_0
                ConvertTileHeight_TH_STR = "0"
            Case TileHeights.TH_5
                ConvertTileHeight_TH_STR = "5"
            Case TileHeights.TH_6
                ConvertTileHeight_TH_STR = "6"
            Case TileHeights.TH_9
                ConvertTileHeight_TH_STR = "9"
            Case TileHeights.TH_12
                ConvertTileHeight_TH_STR = "12"
            Case TileHeights.TH_15
                ConvertTileHeight_TH_STR = "15"
            Case TileHeights.TH_20
                ConvertTileHeight_TH_STR = "20"
            Case TileHeights.TH_21
                ConvertTileHeight_TH_STR = "21"
            Case TileHeights.TH_24
                ConvertTileHeight_TH_STR = "24"
            Case TileHeights.TH_26
                ConvertTileHeight_TH_STR = "26"
            Case TileHeights.TH_29
                ConvertTileHeight_TH_STR = "29"
            Case TileHeights.TH_36
                ConvertTileHeight_TH_STR = "36"
            Case TileHeights.TH_30
                ConvertTileHeight_TH_STR = "30"
            Case TileHeights.TH_32
                ConvertTileHeight_TH_STR = "32"
            Case TileHeights.TH_35
                ConvertTileHeight_TH_STR = "35"
            Case TileHeights.TH_45
                ConvertTileHeight_TH_STR = "45"
            Case TileHeights.TH_41
                ConvertTileHeight_TH_STR = "41"
            Case TileHeights.TH_50
                ConvertTileHeight_TH_STR = "50"
            Case TileHeights.TH_60
                ConvertTileHeight_TH_STR = "60"

            Case Else
                ConvertTileHeight_TH_STR = Nothing
        End Select
    End Function

    ''' <summary>
    ''' Reverse of ConvertTileHeight_TH_STR. It also accepts "05", "06" and "09", the two-digit
    ''' forms FindPartNumber_Tile writes, but not "00". Text matching no case, such as " 15" with a
    ''' space or "15.0", shows no message and leaves the result at the enum's default zero value.
    ''' </summary>
    Public Function ConvertTileHeight_STR_TH(TileHeight As String) As TileHeights
        'TileHeight="0 "15 etc.
        Select Case TileHeight
            Case "0"
                ConvertTileHeight_STR_TH = TileHeights.TH_0
            Case "5", "05"
                ConvertTileHeight_STR_TH = TileHeights.TH_5
            Case "6", "06"
                ConvertTileHeight_STR_TH = TileHeights.TH_6
            Case "9", "09"
                ConvertTileHeight_STR_TH = TileHeights.TH_9
            Case "12"
                ConvertTileHeight_STR_TH = TileHeights.TH_12
            Case "15"
                ConvertTileHeight_STR_TH = TileHeights.TH_15
            Case "20"
                ConvertTileHeight_STR_TH = TileHeights.TH_20
            Case "21"
                ConvertTileHeight_STR_TH = TileHeights.TH_21
            Case "24"
                ConvertTileHeight_STR_TH = TileHeights.TH_24
            Case "26"
                ConvertTileHeight_STR_TH = TileHeights.TH_26
            Case "29"
                ConvertTileHeight_STR_TH = TileHeights.TH_29
            Case "36"
                ConvertTileHeight_STR_TH = TileHeights.TH_36
            Case "30"
                ConvertTileHeight_STR_TH = TileHeights.TH_30
            Case "32"
                ConvertTileHeight_STR_TH = TileHeights.TH_32
            Case "35"
                ConvertTileHeight_STR_TH = TileHeights.TH_35
            Case "41"
                ConvertTileHeight_STR_TH = TileHeights.TH_41
            Case "45"
                ConvertTileHeight_STR_TH = TileHeights.TH_45
            Case "50"
                ConvertTileHeight_STR_TH = TileHeights.TH_50
            Case "60"
                ConvertTileHeight_STR_TH = TileHeights.TH_60
        End Select
    End Function

    ''' <summary>
    ''' Converts a stored integer to TileTypes only when Enum.IsDefined finds a member with exactly
    ''' that value. Any other number pops a message box naming it and yields None_PT, so the caller
    ''' still gets a usable type.
    ''' </summary>
    Public Function ConvertTileType_Num_TT(ByVal TypeNumber As Int32) As TileTypes
        If [Enum].IsDefined(GetType(TileTypes), TypeNumber) = True Then
            ConvertTileType_Num_TT = CType(TypeNumber, TileTypes)
        Else
            MsgBox(CStr(TypeNumber) & " is not defined.")
            ConvertTileType_Num_TT = TileTypes.None_PT
        End If
    End Function

    ''' <summary>
    ''' Same check for patterns: an undefined number shows a message and falls back to
    ''' TilePatterns.None.
    ''' </summary>
    Public Function ConvertPatterns_Num_TP(ByVal I As Int32) As TilePatterns

        If [Enum].IsDefined(GetType(TilePatterns), I) = True Then
            ConvertPatterns_Num_TP = CType(I, TilePatterns)
        Else
            MsgBox(CStr(I) & " is not defined.")
            ConvertPatterns_Num_TP = TilePatterns.None
        End If
    End Function

    ''' <summary>
    ''' Builds the readable description of the tile in slot index. The first four Select blocks fill
    ''' optional fragments from the slot's international power, power, pattern and glazing settings.
    ''' The final Select on Type then appends whichever fragment fits that type. A fragment whose
    ''' setting matches no case stays empty, and a type with no case returns an empty description.
    ''' </summary>
    Public Function TileOptionDescriptionToolTip(ByVal index As Integer, ByVal TheHeight As String, ByVal TheWidth As String) As String
        Dim PartDescription As String = ""
        ' Size suffix added to every fragment, with the quote character after each number.
        ' Example: TheHeight "15" and TheWidth "30" give 15"h x 30"w. The height is not padded
        ' here, unlike in FindPartNumber_Tile.
        Dim extention As String = TheHeight & Chr(34) & "h x " & TheWidth & Chr(34) & "w"
        Dim TilePatternDescription As String = ""
        Dim TileFinishDescription As String = ""
        Dim PowerDescription As String = ""
        Dim InternationalPowerDescription As String = ""

        ' Only the International_PowerComm type uses this fragment below.
        Select Case cTile(index).InterationalPowerConfiguration
            Case InternationalPowerConfigurations.PowerCutOut_4_NoComm
                InternationalPowerDescription = "4 Power Cut-Out,No Communications, " & extention
            Case InternationalPowerConfigurations.PowerCutOut_4_1Comm
                InternationalPowerDescription = "4 Power Cut-Out, 1 Communication Cut-Out, " & extention
            Case InternationalPowerConfigurations.Comm_1_CutOut
                InternationalPowerDescription = "1 Communication Cut-Out" & extention
            Case InternationalPowerConfigurations.Power_2_CutOut
                InternationalPowerDescription = "2 Power Cut-Out, " & extention
            Case InternationalPowerConfigurations.CALA_2Outlet
                InternationalPowerDescription = "CALA Power & Communication 2 Outlet, " & extention
            Case InternationalPowerConfigurations.CALA_4Outlet
                InternationalPowerDescription = "CALA Power & Communication 4 Outlet, " & extention
        End Select

        ' Used by the PowerComm types, including the corridor acoustic one.
        Select Case cTile(index).PowerConfiguration
            Case PowerConfigurations.Comm
                PowerDescription = "Connunication Only, " & extention
            Case PowerConfigurations.Power
                PowerDescription = "Power Only, " & extention
            Case PowerConfigurations.Power_Comm
                PowerDescription = "Power and Communication Only, " & extention
            Case PowerConfigurations.CALA_2Outlet
                PowerDescription = "CALA Power & Communication 2 Outlet, " & extention
            Case PowerConfigurations.CALA_4Outlet
                PowerDescription = "CALA Power & Communication 4 Outlet, " & extention
        End Select

        ' Only the architectural and architectural glazed types use this pattern fragment. A
        ' pattern outside these five leaves their description ending after the type words, with no
        ' size.
        Select Case cTile(index).Patterns
            Case TilePatterns.DotSolo
                TilePatternDescription = "Dot Solo, " & extention
            Case TilePatterns.LargeDot
                TilePatternDescription = "Large Dot, " & extention
            Case TilePatterns.LouverSolo
                TilePatternDescription = "Louvered Solo, " & extention
            Case TilePatterns.SquareSolo
                TilePatternDescription = "Square Solo, " & extention
            Case TilePatterns.Louvered
                TilePatternDescription = "Louvered, " & extention
        End Select

        ' Used only by the plain and double glazed types. With GlazingFinish None their
        ' description carries no finish and no size.
        Select Case cTile(index).GlazingFinish
            Case GlazingFinishStyles.Clear
                TileFinishDescription = "Clear, " & extention
            Case GlazingFinishStyles.Frost
                TileFinishDescription = "Frost, " & extention
        End Select

        ' This prefix is used only by the two standard-width architectural glazed types. Frame
        ' style W gives "Symmetric ", and S or any other style leaves it empty. Corridor glazed
        ' types always carry the word Symmetric in their fixed text.
        Dim s As String = ""

        Select Case cTile(index).TileFrameStyle
            Case TileFrameStyles.S
                s = ""
            Case TileFrameStyles.W
                s = "Symmetric "
        End Select


        ' Example: a Glazed tile with Frost finish, height "15" and width "30" gives: Glazed
        ' Element, Frost, 15"h x 30"w. Types absent here, such as the Laminate, Monolithic and
        ' glazed backing types, return "".
        Select Case cTile(index).Type
            Case TileTypes.Metal
                PartDescription = "Metal Element, " & extention
            Case TileTypes.Metal_Corridor
                PartDescription = "Metal Element, Corridor Width, " & extention
            Case TileTypes.Metal_FloorFlush
                PartDescription = "Metal Element, Floor Flush, Standard Width, " & extention
            Case TileTypes.Metal_FloorFlush_Corridor
                PartDescription = "Metal Element, Floor Flush, Corridor Width, " & extention
            Case TileTypes.Metal_PowerComm
                PartDescription = "Metal Power/Comm Element, " & PowerDescription
            Case TileTypes.Acoustic
                PartDescription = "Acoustic Element, " & extention
            Case TileTypes.Acoustic_Corridor
                PartDescription = "Acoustic Element, Corridor Width, " & extention
            Case TileTypes.Acoustic_FloorFlush
                PartDescription = "Acoustic Element, Floor Flush, Standard Width, " & extention
            Case TileTypes.Acoustic_FloorFlush_Corridor
                PartDescription = "Acoustic Element, Floor Flush, Corridor Width, " & extention
            Case TileTypes.Fabric
                PartDescription = "Fabric Element, " & extention
            Case TileTypes.Fabric_Corridor
                PartDescription = "Fabric Element, Corridor Width, " & extention
            Case TileTypes.Fabric_FloorFlush
                PartDescription = "Fabric Element, Floor Flush, Standard Width, " & extention
            Case TileTypes.Fabric_FloorFlush_Corridor
                PartDescription = "Fabric Element, Floor Flush, Corridor Width, " & extention
            Case TileTypes.Wood
                PartDescription = "Wood Element, " & extention
            Case TileTypes.Wood_Corridor
                PartDescription = "Wood Element, Corridor Width, " & extention
            Case TileTypes.BaseBoard
                PartDescription = "Baseboard Element, " & extention
            Case TileTypes.BaseBoard_Corridor
                PartDescription = "Baseboard Element, Corridor Width, " & extention
            Case TileTypes.Acoustic_PowerComm
                PartDescription = "Acoustic Power/Comm Element, " & PowerDescription
            Case TileTypes.Fabric_PowerComm
                PartDescription = "Fabric Power/Comm Element, " & PowerDescription
            Case TileTypes.Wood_PowerComm
                PartDescription = "Wood Power/Comm Element, " & PowerDescription
            Case TileTypes.International_PowerComm
                PartDescription = "International Power/Comm Element, " & InternationalPowerDescription
            Case TileTypes.Accessory
                PartDescription = "Accessory Element, " & extention
            Case TileTypes.Whiteboard
                PartDescription = "Whiteboard Element, " & extention
            Case TileTypes.Glazed
                PartDescription = "Glazed Element, " & TileFinishDescription
            Case TileTypes.Glazed_Corridor
                PartDescription = "Symmetric Glazed Element,  Corridor Width, " & TileFinishDescription
            Case TileTypes.Double_Glazed
                PartDescription = "Double Glazed Element, " & TileFinishDescription
            Case TileTypes.Double_Glazed_Corridor
                PartDescription = "Symmetric Double Glazed Element,Corridor Width, " & TileFinishDescription
            Case TileTypes.Double_Architectural_Glazed
                PartDescription = s & "Architectural Double Glazed Element, " & TilePatternDescription
            Case TileTypes.Architectural_Glazed
                PartDescription = s & "Architectural Glazed Element, " & TilePatternDescription
            Case TileTypes.Architectural_Glazed_Corridor
                PartDescription = "Symmetric Architectural Glazed Element,  Corridor Width, " & TilePatternDescription
            Case TileTypes.Double_Architectural_Glazed_Corridor
                PartDescription = "Symmetric Architectural Double Glazed Element,  Corridor Width, " & TilePatternDescription
            Case TileTypes.Architectural
                PartDescription = "Architectural Element, " & TilePatternDescription
            Case TileTypes.Architectural_Corridor
                PartDescription = "Architectural Element, Corridor Width, " & TilePatternDescription
            Case TileTypes.Architectural_FloorFlush
                PartDescription = "Architectural Element, Floor Flush, " & TilePatternDescription
            Case TileTypes.Architectural_FloorFlush_Corridor
                PartDescription = "Architectural Element, Floor Flush, Corridor Width, " & TilePatternDescription
            Case TileTypes.Acoustic_PowerComm_CW
                PartDescription = "Acoustic Power/Comm Element, Corridor Width, " & PowerDescription
            Case TileTypes.Whiteboard_CW
                PartDescription = "Whiteboard Element, Corridor Width, " & extention
        End Select

        TileOptionDescriptionToolTip = PartDescription
    End Function

    ''' <summary>
    ''' Only PanelInside maps to "In"; every other location, including Panel2sides, maps to "Out".
    ''' </summary>
    Public Function ConvertTileLocation_Str(ByVal tl As TLEPAD.PanelLocations) As String

        If tl = TLEPAD.PanelLocations.PanelInside Then
            ConvertTileLocation_Str = "In"
        Else
            ConvertTileLocation_Str = "Out"
        End If
    End Function


    ''' <summary>
    ''' Builds the part number for slot Index from a type prefix, optional option codes, the height
    ''' and the width. Options joined with &amp; write the enum's numeric value: PowerConfiguration,
    ''' InterationalPowerConfiguration, GlazingFinish and Patterns. Options with .ToString write the
    ''' member name: PowerLocation, TileFrameStyle and WhiteBoardOption. Types with no case, such as
    ''' Fabric, the glazed backing types and None_PT, give an empty string.
    ''' </summary>
    Public Function FindPartNumber_Tile(ByVal Index As Integer, ByVal TheHeight As String, ByVal TheWidth As String) As String
        ' Pads a one-character height to two digits: "6" becomes "06", so Acoustic with width "30"
        ' gives KESS0630. The width is used exactly as passed, and longer heights are not trimmed.
        If TheHeight.Length = 1 Then TheHeight = "0" & TheHeight
        Select Case cTile(Index).Type
            Case TileTypes.Acoustic_PowerComm
                FindPartNumber_Tile = "KECS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Acoustic_PowerComm_CW
                FindPartNumber_Tile = "KECC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Acoustic_FloorFlush
                FindPartNumber_Tile = "KESFS" & TheHeight & TheWidth
            Case TileTypes.Acoustic_FloorFlush_Corridor
                FindPartNumber_Tile = "KESFC" & TheHeight & TheWidth
            Case TileTypes.Acoustic
                FindPartNumber_Tile = "KESS" & TheHeight & TheWidth
            Case TileTypes.Acoustic_Corridor
                FindPartNumber_Tile = "KESC" & TheHeight & TheWidth
            Case TileTypes.Monolithic_Acoustic_Power
                ' Monolithic and floor-flush power types append the power location name after the
                ' width, so their numbers run longer than those of the plain power types.
                FindPartNumber_Tile = "KEUSS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Monolithic_Acoustic_Power_CW
                FindPartNumber_Tile = "KEUSC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Wood
                FindPartNumber_Tile = "KEWDS" & TheHeight & TheWidth
            Case TileTypes.Wood_Corridor
                FindPartNumber_Tile = "KEWDC" & TheHeight & TheWidth
            Case TileTypes.Wood_PowerComm
                FindPartNumber_Tile = "KEEDS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Wood_FloorFlush
                FindPartNumber_Tile = "KEWFS" & TheHeight & TheWidth
            Case TileTypes.Wood_FloorFlush_CW
                FindPartNumber_Tile = "KEWFC" & TheHeight & TheWidth
            Case TileTypes.Monolithic_Wood_Power
                FindPartNumber_Tile = "KEUWS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Monolithic_Wood_Power_CW
                FindPartNumber_Tile = "KEUWC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Wood_PowerComm_FloorFlush
                FindPartNumber_Tile = "KEWDFS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Wood_PowerComm_FloorFlush_CW
                FindPartNumber_Tile = "KEWDFC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.BaseBoard
                ' Baseboards encode the finish letter in the prefix. A FinishStyle other than F,
                ' M, W or A yields an empty part number rather than a partial one.
                Select Case cTile(Index).FinishStyle
                    Case TileFinishStyles.F
                        FindPartNumber_Tile = "KEBFS" & TheHeight & TheWidth
                    Case TileFinishStyles.M
                        FindPartNumber_Tile = "KEBMS" & TheHeight & TheWidth
                    Case TileFinishStyles.W
                        FindPartNumber_Tile = "KEBWS" & TheHeight & TheWidth
                    Case TileFinishStyles.A
                        FindPartNumber_Tile = "KEBAS" & TheHeight & TheWidth
                    Case Else
                        FindPartNumber_Tile = ""
                End Select
            Case TileTypes.BaseBoard_Corridor
                Select Case cTile(Index).FinishStyle
                    Case TileFinishStyles.F
                        FindPartNumber_Tile = "KEBFC" & TheHeight & TheWidth
                    Case TileFinishStyles.M
                        FindPartNumber_Tile = "KEBMC" & TheHeight & TheWidth
                    Case TileFinishStyles.W
                        FindPartNumber_Tile = "KEBWC" & TheHeight & TheWidth
                    Case TileFinishStyles.A
                        FindPartNumber_Tile = "KEBAC" & TheHeight & TheWidth
                    Case Else
                        FindPartNumber_Tile = ""
                End Select
            Case TileTypes.International_PowerComm
                ' International power numbers start with V and carry the international
                ' configuration value in place of PowerConfiguration.
                FindPartNumber_Tile = "VKEC" & cTile(Index).InterationalPowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Accessory
                FindPartNumber_Tile = "KELS" & TheHeight & TheWidth
            Case TileTypes.Accessory_CW
                FindPartNumber_Tile = "KELC" & TheHeight & TheWidth
            Case TileTypes.Whiteboard
                ' Whiteboard numbers put the option name between KEW and the S or C width letter,
                ' ahead of the size.
                FindPartNumber_Tile = "KEW" & cTile(Index).WhiteBoardOption.ToString & "S" & TheHeight & TheWidth
            Case TileTypes.Whiteboard_CW
                FindPartNumber_Tile = "KEW" & cTile(Index).WhiteBoardOption.ToString & "C" & TheHeight & TheWidth
            Case TileTypes.Glazed
                ' Standard-width glazed types take the frame style name and then the finish
                ' number; the corridor glazed types leave out the frame style.
                FindPartNumber_Tile = "KET" & cTile(Index).TileFrameStyle.ToString & cTile(Index).GlazingFinish & TheHeight & TheWidth
            Case TileTypes.Glazed_Corridor
                FindPartNumber_Tile = "KETCW" & cTile(Index).GlazingFinish & TheHeight & TheWidth
            Case TileTypes.Double_Glazed
                FindPartNumber_Tile = "KETD" & cTile(Index).TileFrameStyle.ToString & cTile(Index).GlazingFinish & TheHeight & TheWidth
            Case TileTypes.Double_Glazed_Corridor
                FindPartNumber_Tile = "KETDCW" & cTile(Index).GlazingFinish & TheHeight & TheWidth
            Case TileTypes.Architectural_Glazed
                ' Architectural glazed types use the pattern's numeric value where the plain
                ' glazed types use the glazing finish.
                FindPartNumber_Tile = "KEG" & cTile(Index).TileFrameStyle.ToString & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Architectural_Glazed_Corridor
                FindPartNumber_Tile = "KEGCW" & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Double_Architectural_Glazed
                FindPartNumber_Tile = "KEGD" & cTile(Index).TileFrameStyle.ToString & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Double_Architectural_Glazed_Corridor
                FindPartNumber_Tile = "KEGDCW" & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Architectural
                FindPartNumber_Tile = "KERS" & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Architectural_Corridor
                FindPartNumber_Tile = "KERC" & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Architectural_FloorFlush
                FindPartNumber_Tile = "KERFS" & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Architectural_FloorFlush_Corridor
                FindPartNumber_Tile = "KERFC" & cTile(Index).Patterns & TheHeight & TheWidth
            Case TileTypes.Metal
                FindPartNumber_Tile = "KEMS" & TheHeight & TheWidth
            Case TileTypes.Metal_Corridor
                FindPartNumber_Tile = "KEMC" & TheHeight & TheWidth
            Case TileTypes.Metal_FloorFlush
                FindPartNumber_Tile = "KEMFS" & TheHeight & TheWidth
            Case TileTypes.Metal_FloorFlush_Corridor
                FindPartNumber_Tile = "KEMFC" & TheHeight & TheWidth
            Case TileTypes.Metal_PowerComm
                FindPartNumber_Tile = "KEMDS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Metal_PowerComm_CW
                FindPartNumber_Tile = "KEMDC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Metal_PowerComm_FloorFlush
                FindPartNumber_Tile = "KEMDFS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Metal_PowerComm_FloorFlush_CW
                FindPartNumber_Tile = "KEMDFC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Monolithic_Metal_Power
                FindPartNumber_Tile = "KEUDS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Monolithic_Metal_Power_CW
                FindPartNumber_Tile = "KEUDC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Laminate
                FindPartNumber_Tile = "KEAS" & TheHeight & TheWidth
            Case TileTypes.Laminate_CW
                FindPartNumber_Tile = "KEAC" & TheHeight & TheWidth
            Case TileTypes.Laminate_FloorFlush
                FindPartNumber_Tile = "KEAFS" & TheHeight & TheWidth
            Case TileTypes.Laminate_FloorFlush_CW
                FindPartNumber_Tile = "KEAFC" & TheHeight & TheWidth
            Case TileTypes.Laminate_PowerComm
                FindPartNumber_Tile = "KEAPS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Laminate_PowerComm_CW
                FindPartNumber_Tile = "KEAPC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth
            Case TileTypes.Laminate_PowerComm_FloorFlush
                FindPartNumber_Tile = "KEADFS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Laminate_PowerComm_FloorFlush_CW
                FindPartNumber_Tile = "KEADFC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Monolithic_Laminate_Power
                FindPartNumber_Tile = "KEUAS" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case TileTypes.Monolithic_Laminate_Power_CW
                FindPartNumber_Tile = "KEUAC" & cTile(Index).PowerConfiguration & TheHeight & TheWidth & cTile(Index).PowerLocation.ToString
            Case Else
                FindPartNumber_Tile = ""
        End Select
    End Function

    ''' <summary>
    ''' True as soon as any of the fifteen slots has Placed set, and False only when all are free.
    ''' It gives the same result as TilePlaced.
    ''' </summary>
    Public Function CheckIfTilesPlaced() As Boolean
        Dim i As Short

        For i = 0 To 14
            If cTile(i).Placed Then
                CheckIfTilesPlaced = True
                Exit Function

            End If
        Next i
        CheckIfTilesPlaced = False
    End Function

    ''' <summary>
    ''' Returns slot Index to the unused state that FindAvailableTileIndex looks for. Every property
    ''' gets a neutral value, so a later reuse of the slot carries nothing over from the old tile.
    ''' </summary>
    Public Sub ClearTile(ByVal Index As Integer)
        With cTile(Index)
            .Visible = False
            .ForeColor = Color.Black

            ' Specials are reset twice: ClearTileSpecials runs first and the lines below overwrite
            ' its values. After ClearTile the list price is therefore "", while ClearTileSpecials
            ' alone leaves "0.00".
            ClearTileSpecials(Index)
            .Specials.sWidth = "xx"
            .Specials.sPartnumber = ""
            .Specials.sPartDescription = ""
            .Specials.sSIFNote = ""
            .Specials.sReportNote = ""
            .Specials.sListPrice = ""
            .Specials.special = False

            .BringToFront()
            .StackOnLevel = 0
            .Enabled = True
            .Type = TileTypes.None_PT
            .TileHeight = TileHeights.TH_6
            ' 32000 for position and -1 for level mark a slot that is not on the layout. Both the
            ' current and the placed position get these values.
            .Left = 32000
            .Top = 32000
            .Level = -1
            .PanelLocation = TLEPAD.PanelLocations.Panel2sides
            .PartNumber = ""
            .Picture = Nothing
            .PlacedLeft = 32000
            .PlacedTop = 32000
            .PlacedLevel = -1

            .PlacedLocation = TLEPAD.PanelLocations.Panel2sides
            .Place_Type = TileTypes.None_PT

            .Placeable = PlacementConstants.pbdDisabled
            ' Placed False is the flag that FindAvailableTileIndex, CheckIfTilesPlaced, TilePlaced
            ' and the scans below all test, so this is what frees the slot.
            .Placed = False
            .Patterns = TilePatterns.None
            .FinishStyle = TileFinishStyles.None
            .TileFrameStyle = TileFrameStyles.N
            ' A cleared slot still reports PowerConfiguration Power, because there is no None
            ' reset for it here. Type None_PT is what marks the slot as empty.
            .PowerConfiguration = PowerConfigurations.Power
            .InterationalPowerConfiguration = InternationalPowerConfigurations.None
            .PowerLocation = PowerLocations.N
            .TileON_Level = Nothing
            .GTable_Counter = 0
            .TileON_Counter = 0
            .TileOptions = ""
            .TileOptionDescriptions = ""
            .GlazingFinish = GlazingFinishStyles.None
            .Complete = False
            .VeritcalPosition = 0
            .WhiteBoardOption = WhiteBoardOptions.None
        End With
        ' Raises the typeChanged flag after every clear.
        typeChanged = True
    End Sub

    Public Sub CheckForStrays()
        ' if a glazed tile was removed manually, then clear out its backing before that
        ' as orphaned part
        Dim indx, otherIndx As Integer
        ' Holds whether a matching front tile was seen for the current backing tile.
        Dim found As Boolean
        ' Visits every slot once, so one call clears several orphaned backings.
        For indx = 0 To 14
            If cTile(indx).Type = TileTypes.Glazed_Back Or _
               cTile(indx).Type = TileTypes.Glazed_Corridor_Back Or _
               cTile(indx).Type = TileTypes.Double_Glazed_Back Or _
               cTile(indx).Type = TileTypes.Double_Glaze_Corridor_Back Or _
               cTile(indx).Type = TileTypes.Double_Architectural_Glazed_Corridor_Back Or _
               cTile(indx).Type = TileTypes.Double_Architectural_Glazed_Back Or _
               cTile(indx).Type = TileTypes.Architectural_Glazed_Corridor_Back Or _
               cTile(indx).Type = TileTypes.Architectural_Glazed_Back Then
                If cTile(indx).Placed = True Then
                    For otherIndx = 0 To 14
                        If (otherIndx <> indx And cTile(otherIndx).Placed = True) Then
                            ' Tops match when the other tile's Top lies strictly between the
                            ' backing's Top - 2 and Top + 2. Example: a backing at Top 100 matches
                            ' a glazed tile at 101 but not one at 102. Left and panel location are
                            ' not compared.
                            If (cTile(otherIndx).Top > (cTile(indx).Top - 2) And cTile(otherIndx).Top < (cTile(indx).Top + 2)) Then
                                If (cTile(otherIndx).Type = TileTypes.Glazed Or cTile(otherIndx).Type = TileTypes.Glazed_Corridor Or _
                                  cTile(otherIndx).Type = TileTypes.Double_Architectural_Glazed Or cTile(otherIndx).Type = TileTypes.Double_Architectural_Glazed_Corridor Or _
                                  cTile(otherIndx).Type = TileTypes.Double_Glazed_Corridor Or cTile(otherIndx).Type = TileTypes.Double_Glazed Or _
                                  cTile(otherIndx).Type = TileTypes.Architectural_Glazed Or cTile(otherIndx).Type = TileTypes.Architectural_Glazed_Corridor) Then
                                    found = True
                                    Exit For
                                End If
                            End If

                        End If
                    Next
                    ' found is reset after a match so the next backing tile starts its search
                    ' fresh. Without the reset, one match would spare every later backing.
                    If found = False Then
                        ClearTile(indx)
                    Else
                        found = False
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same test as CheckIfTilesPlaced: true when any slot is placed.
    ''' </summary>
    Public Function TilePlaced() As Boolean
        Dim i As Integer
        For i = 0 To 14
            If cTile(i).Placed Then
                TilePlaced = True
                Exit Function
            End If
        Next i
        TilePlaced = False

    End Function

    ''' <summary>
    ''' Returns the first other placed slot whose vertical span overlaps the selected tile's span
    ''' under one of three rules, or 100 when none does. Only Top and Height are compared. The scan
    ''' runs upward from slot 0, so among several overlapping tiles the lowest index wins.
    ''' </summary>
    Public Function FindTile_OppositeSide_Index(ByVal Index As Integer) As Integer  ' find placed tile on opposite side that is near selected one
        Dim Y1top, Y1bottom, Y2top, Y2bottom As Integer
        For i As Integer = 0 To 14
            If i <> Index Then
                If cTile(i).Placed Then
                    Y1top = cTile(Index).Top
                    Y1bottom = cTile(Index).Top + cTile(Index).Height
                    Y2top = cTile(i).Top
                    Y2bottom = cTile(i).Top + cTile(i).Height
                    ' First rule: the selected tile reaches at least to the other's bottom and
                    ' starts at least 3 units above it. Example: selected 50 to 70 and other 40 to
                    ' 60 gives 50 <= 57 and 70 >= 60, so it matches.
                    If Y1top <= (Y2bottom - 3) And Y1bottom >= Y2bottom Then
                        Return i
                    ElseIf Y1top >= Y2top And Y1bottom <= Y2bottom Then
                        Return i
                    ElseIf Y1bottom >= (Y2top + 3) And Y1bottom <= Y2bottom Then
                        Return i
                    End If
                End If
            End If

        Next
        Return 100

    End Function

    ''' <summary>
    ''' Resets only the specials data and text colour of slot Index, leaving its type, position and
    ''' placement untouched. The reset values are sWidth "xx" and list price "0.00".
    ''' </summary>
    Public Sub ClearTileSpecials(ByVal Index As Integer)

        With cTile(Index)
            .ForeColor = Color.Black
            .Specials.sWidth = "xx"
            .Specials.sPartnumber = ""
            .Specials.sPartDescription = ""
            .Specials.sSIFNote = ""
            .Specials.sReportNote = ""
            .Specials.sListPrice = "0.00"
            .Specials.special = False
        End With
    End Sub

    ''' <summary>
    ''' Sets a placed tile's caption: the special part number when the tile is a special, otherwise
    ''' its PartNumber, or the short type label when boolViewPartNumber is False. Unplaced slots are
    ''' left unchanged.
    ''' </summary>
    Public Sub AssignTilePartnumber(ByVal I As Integer)
        With cTile(I)
            If .Placed Then
                If boolViewPartNumber Then
                    'for specials tile set partnumber to specials values
                    If .Specials.special Then
                        .Caption = .Specials.sPartnumber
                    Else
                        .Caption = .PartNumber
                    End If
                Else
                    .Caption = ConvertTileType_TT_STR(.Type)
                End If
                ' Repaints the tile so the new caption shows at once.
                .Refresh()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when switching the catalogue to TQL may go ahead. It returns False only when
    ''' the user declines to remove the tiles TQL cannot hold.
    ''' </summary>
    Public Function ChangingCatalogToTQL() As Boolean
        ' Change Catalog from TLE to TQL
        ' Scan for placed Tiles in TLE that are not in TQL Catalog
        ' if found offer to remove them or cancle the change of Catalog
        Dim RemoveThese As Int32()
        ' RemoveThese starts with one element and grows through ReDim Preserve as indices are
        ' added. RemoveTheseCount, not the array length, holds how many entries are valid, since
        ' an empty list still has one element.
        ReDim RemoveThese(0)

        Dim RemoveTheseCount As Integer = 0

        ' Any catalogue code other than TLE, or a layout with no placed tile, allows the change
        ' without checking further.
        If CatalogCode = "TLE" Then
            If CheckIfTilesPlaced() = True Then

                ' Each slot is judged by its Type alone; Placed is not tested here.
                For i As Integer = 0 To 14
                    Select Case cTile(i).Type
                        Case TileTypes.Wood, TileTypes.Wood_Corridor, TileTypes.Wood_PowerComm, TileTypes.International_PowerComm, TileTypes.Glazed_Corridor _
                        , TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed _
                        , TileTypes.Double_Architectural_Glazed_Corridor, TileTypes.Wood_FloorFlush, TileTypes.Wood_FloorFlush_CW, TileTypes.Wood_PowerComm_FloorFlush _
                        , TileTypes.Wood_PowerComm_FloorFlush_CW, TileTypes.Laminate, TileTypes.Laminate_FloorFlush, TileTypes.Laminate_PowerComm, TileTypes.Laminate_PowerComm_FloorFlush _
                        , TileTypes.Laminate_CW, TileTypes.Laminate_FloorFlush_CW, TileTypes.Laminate_PowerComm_CW, TileTypes.Laminate_PowerComm_FloorFlush_CW _
                        , TileTypes.Monolithic_Wood_Power, TileTypes.Monolithic_Wood_Power_CW, TileTypes.Monolithic_Laminate_Power, TileTypes.Monolithic_Laminate_Power_CW

                            ReDim Preserve RemoveThese(RemoveTheseCount)
                            RemoveThese(RemoveTheseCount) = i
                            RemoveTheseCount = RemoveTheseCount + 1
                        ' Plain and double glazed tiles are kept only at TH_15 height; at any
                        ' other height they are listed for removal.
                        Case TileTypes.Glazed, TileTypes.Double_Glazed
                            If cTile(i).TileHeight <> TileHeights.TH_15 Then
                                ReDim Preserve RemoveThese(RemoveTheseCount)
                                RemoveThese(RemoveTheseCount) = i
                                RemoveTheseCount = RemoveTheseCount + 1

                            End If
                        ' Baseboards with finish F or M stay; finishes W and A are listed for
                        ' removal.
                        Case TileTypes.BaseBoard, TileTypes.BaseBoard_Corridor
                            If cTile(i).FinishStyle = TileFinishStyles.W Or cTile(i).FinishStyle = TileFinishStyles.A Then
                                ReDim Preserve RemoveThese(RemoveTheseCount)
                                RemoveThese(RemoveTheseCount) = i
                                RemoveTheseCount = RemoveTheseCount + 1
                            End If
                        ' These empty cases keep the tile. A type named in no case is kept as
                        ' well, since nothing is added for it.
                        Case TileTypes.Acoustic_PowerComm
                        Case TileTypes.Fabric_PowerComm
                        Case TileTypes.Accessory
                        Case TileTypes.Whiteboard
                        ' Don't need to change anything
                        Case TileTypes.Metal
                        Case TileTypes.Metal_Corridor
                        Case TileTypes.Metal_FloorFlush
                        ' Don't need to change anything
                        Case TileTypes.Metal_FloorFlush_Corridor
                        ' Don't need to change anything
                        Case TileTypes.Metal_PowerComm
                        ' Don't need to change anything
                        Case TileTypes.Acoustic_PowerComm_CW

                        Case TileTypes.Accessory_CW

                        Case TileTypes.Wood_PowerComm_CW
                        '   Don't need to change
                        Case TileTypes.Metal_PowerComm_FloorFlush
                        ' Don't need to change anything
                        Case TileTypes.Metal_PowerComm_CW
                        ' Don't need to change anything
                        Case TileTypes.Metal_PowerComm_FloorFlush_CW
                        ' Don't need to change anything
                        Case TileTypes.Monolithic_Acoustic_Power
                        ' Don't need to change anything
                        Case TileTypes.Monolithic_Acoustic_Power_CW
                        ' Don't need to change anything
                        Case TileTypes.Monolithic_Metal_Power
                        ' Don't need to change anything
                        Case TileTypes.Monolithic_Metal_Power_CW
                            ' Don't need to change anything
                    End Select

                Next

                ' With nothing to remove, the change is allowed without asking the user.
                If RemoveTheseCount > 0 Then
                    If MsgBox("Wood, laminate, architectural Glaszed and international power elements are not available for TQL." & Chr(13) & _
                                "To change to TQL, those elements need to be removed." & Chr(13) & Chr(13) & _
                                "Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Changing Catalog") = vbYes Then
                        ' Clears each listed slot, then runs CheckForStrays so that any backing
                        ' whose glazed front was just removed is cleared too. Example: a
                        ' Double_Glazed tile at a height other than 15 is cleared, and its backing
                        ' at the same Top goes in the following scan.
                        For i As Integer = 0 To RemoveTheseCount - 1
                            ClearTile(RemoveThese(i))
                            CheckForStrays()
                        Next
                        ChangingCatalogToTQL = True
                    Else
                        ' Declining leaves every tile in place and blocks the catalogue change.
                        ChangingCatalogToTQL = False

                    End If
                Else
                    ChangingCatalogToTQL = True
                End If
            Else
                ChangingCatalogToTQL = True
            End If
        Else
            ChangingCatalogToTQL = True
        End If
    End Function


End Module
