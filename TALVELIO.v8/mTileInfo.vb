''' <summary>
''' Keeps track of the shared bank of twelve tile slots in mDeclare.cTile (indexes 0 to 11) and
''' converts tile enums to and from the strings shown on screen or used in part numbers. Part
''' numbers are built from a tile's type, height, width and power or option settings, and
''' AssignTilePartnumber shows either that part number or a type label as the tile caption. A slot
''' is free while Placed is False: FindAvailableTileIndex hands out such slots, and ClearTile puts a
''' slot back into that state. CheckForStrays uses ClearTile to remove background window tiles that
''' have no window tile at the same Top.
''' </summary>
Friend Module mTileInfo
    'GET INFO FOR TILES ON SCREEN

    Public boolDeletingErrorTile As Boolean
    Public IntcurrentTile As Short
    Public CursorLeft As Integer
    Public CursorTop As Integer
    '=============================================================================
    'ASSIGN PART NUMBER TO A TILE BASED ON TYPE AND DIMENSIONS
    '=============================================================================

    Public Sub AssignTilePartnumber(I As Integer)
        ' Only placed tiles get a caption and a Refresh; an unplaced slot keeps whatever caption
        ' it had.
        With mDeclare.cTile(I)
            If .Placed Then
                If boolViewPartNumber Then
                    ' ClearTileSpecials sets sWidth to "xx", so a special part number is shown
                    ' only when the special flag is set and sWidth has been set to some other
                    ' value. Otherwise the caption falls back to the tile's normal PartNumber.
                    If (Not (.Specials.sWidth = "xx")) And .Specials.special Then
                        .Caption = UCase(.Specials.sPartnumber)
                    Else
                        .Caption = .PartNumber
                    End If
                Else
                    ' With part numbers hidden the caption is the type label; the tile's height is
                    ' passed, so None_PT shows that height.
                    .Caption = ConvertTileType_TT_STR(.Type, .TileHeight)
                End If
                ' Refresh runs after any of the three caption branches, so the control repaints
                ' with the new text.
                .Refresh()
            End If
        End With
    End Sub
    '=============================================================================
    'From the bank of tiles, find an available tile that can be used.
    'This prevents control arrays from getting too big.
    Public Function FindAvailableTileIndex() As Short
        'TDIPAD declaration = 0 to 11
        On Error Resume Next

        ' Scans the slots in index order, so the lowest free slot is returned. For example, if
        ' slots 0 and 1 are placed and slot 2 is not, the result is 2.
        Dim I As Short
        For I = 0 To 11
            If mDeclare.cTile(I).Placed = False Then
                Return I
            End If
        Next I
        ' The value 100 is returned when all twelve slots are placed. Callers must check for it
        ' before using the value as an index into cTile.
        Return 100
    End Function

    Public Function ConvertTileLocation_Str(tl As TDIPAD.PanelLocations) As String
        'CONVERTS FROM number TO String LOCATION
        If tl = TDIPAD.PanelLocations.PanelInside Then
            ' Only PanelInside gives "In"; PanelOutside and Panel2sides both give "Out".
            Return "In"
        Else
            Return "Out"
        End If
    End Function
    '=============================================================================
    'CONVERSION TYPE NUMBER TO CONSTANT
    '=============================================================================
    Public Function ConvertTileHeight_TH_STR(TileHeight As TDIPAD.TileHeights) As String
        ' Maps each listed height constant to its number as text, without a leading zero. For
        ' example, TH_6 gives "6", not "06".
        Select Case TileHeight
            Case TDIPAD.TileHeights.TH_0
                Return "0"
            Case TDIPAD.TileHeights.TH_6
                Return "6"
            Case TDIPAD.TileHeights.TH_7
                Return "7"
            Case TDIPAD.TileHeights.TH_9
                Return "9"
            Case TDIPAD.TileHeights.TH_13
                Return "13"
            Case TDIPAD.TileHeights.TH_15
                Return "15"
            Case TDIPAD.TileHeights.TH_22
                Return "22"
            Case TDIPAD.TileHeights.TH_23
                Return "23"
            Case TDIPAD.TileHeights.TH_24
                Return "24"
            Case TDIPAD.TileHeights.TH_28
                Return "28"
            Case TDIPAD.TileHeights.TH_30
                Return "30"
            Case TDIPAD.TileHeights.TH_35
                Return "35"
            Case TDIPAD.TileHeights.TH_37
                Return "37"
            Case TDIPAD.TileHeights.TH_41
                Return "41"
            Case TDIPAD.TileHeights.TH_21
                Return "21"
            Case TDIPAD.TileHeights.TH_27
                Return "27"
            Case TDIPAD.TileHeights.TH_42
                Return "42"
            Case Else
                ' Any height without a case here returns Nothing.
                Return Nothing
        End Select
    End Function

    Public Function ConvertTileHeight_STR_TH(TileHeight As String) As TDIPAD.TileHeights
        ' This is the reverse of ConvertTileHeight_TH_STR. It also accepts the zero-padded forms
        ' "06", "07" and "09" that FindPartNumber_Tile produces.
        Select Case TileHeight
            Case "0"
                Return TDIPAD.TileHeights.TH_0
            Case "6", "06"
                Return TDIPAD.TileHeights.TH_6
            Case "7", "07"
                Return TDIPAD.TileHeights.TH_7
            Case "9", "09"
                Return TDIPAD.TileHeights.TH_9
            Case "13"
                Return TDIPAD.TileHeights.TH_13
            Case "15"
                Return TDIPAD.TileHeights.TH_15
            Case "22"
                Return TDIPAD.TileHeights.TH_22
            Case "24"
                Return TDIPAD.TileHeights.TH_24
            Case "28"
                Return TDIPAD.TileHeights.TH_28
            Case "30"
                Return TDIPAD.TileHeights.TH_30
            Case "35"
                Return TDIPAD.TileHeights.TH_35
            Case "37"
                Return TDIPAD.TileHeights.TH_37
            Case "42"
                Return TDIPAD.TileHeights.TH_42
            Case "41"
                Return TDIPAD.TileHeights.TH_41
            Case "27"
                Return TDIPAD.TileHeights.TH_27
            Case "21"
                Return TDIPAD.TileHeights.TH_21
            ' Any string without a case here, including an empty string, maps to TH_0 rather than
            ' raising an error.
            Case Else
                Return TDIPAD.TileHeights.TH_0
        End Select
    End Function

    Public Function ConvertTileType_Num_TT(TypeNumber As Integer) As TDIPAD.TileTypes
        ' Enum.IsDefined checks the number against the declared members of TileTypes. An undefined
        ' number shows a message box and gives None_PT, so callers always get a defined value
        ' back.
        If Not [Enum].IsDefined(GetType(TDIPAD.TileTypes), TypeNumber) Then
            MsgBox(TypeNumber & " is not defined.")
            Return TDIPAD.TileTypes.None_PT
        End If
        Return CType(TypeNumber, TDIPAD.TileTypes)
    End Function


    ''' <summary>
    ''' Returns a readable label for the tile type. The UN and UA variants of a family share one
    ''' label, for example Solid_UNESD and Solid_UAESD both give "Solid".
    ''' </summary>
    Public Function ConvertTileType_TT_STR(Tile_Type As TDIPAD.TileTypes, Optional Tile_H As TDIPAD.TileHeights = TDIPAD.TileHeights.TH_0) As String

        'CONVERTS FROM NUMBER TO STRING TILE TYPE
        Select Case Tile_Type
            Case TDIPAD.TileTypes.Solid_UNESD, TDIPAD.TileTypes.Solid_UAESD : Return "Solid"
            Case TDIPAD.TileTypes.FullHeightSolidD_UNESF : Return "Full-Height Solid"
            Case TDIPAD.TileTypes.SolidPower_UNECL, TDIPAD.TileTypes.SolidPower_UAECL : Return "Solid Power"
            Case TDIPAD.TileTypes.SolidPowerInt_UNEIL, TDIPAD.TileTypes.SolidPowerInt_UAEIL : Return "Solid Int. Power"
            Case TDIPAD.TileTypes.Tackable_UNEUTR, TDIPAD.TileTypes.Tackable_UNELF, TDIPAD.TileTypes.Tackable_UAELF : Return "Tackable"
            Case TDIPAD.TileTypes.Accessory_UNEUAR, TDIPAD.TileTypes.AccessoryL_UNELA : Return "Accessory"
            Case TDIPAD.TileTypes.WindowSingleD_UNEWSR, TDIPAD.TileTypes.WindowSingleL_UNELWS : Return "Single Glazed"
            Case TDIPAD.TileTypes.WindowDoubleD_UNEWDR, TDIPAD.TileTypes.WindowDoubleL_UNELWD : Return "Double Glazed"
            Case TDIPAD.TileTypes.WhiteboardD_UNEUWR, TDIPAD.TileTypes.WhiteboardL_UNEMB : Return "Whiteboard"
            Case TDIPAD.TileTypes.Metal_UNELM, TDIPAD.TileTypes.Metal_UAELM : Return "Metal"
            Case TDIPAD.TileTypes.MetalPower_UNELCM, TDIPAD.TileTypes.MetalPower_UAELCM : Return "Metal Power"
            Case TDIPAD.TileTypes.MetalPowerInt_UNELIM, TDIPAD.TileTypes.MetalPowerInt_UAELIM : Return "Metal Int. Power"
            Case TDIPAD.TileTypes.TackablePower_UNELCF, TDIPAD.TileTypes.TackablePower_UAELCF : Return "Tackable Power"
            Case TDIPAD.TileTypes.TackablePowerInt_UNELIF, TDIPAD.TileTypes.TackablePowerInt_UAELIF : Return "Tackable Int. Power"
            Case TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.TileTypes.MetalBaseFeed_UAELMB : Return "Metal BaseFeed"
            Case TDIPAD.TileTypes.FabricBaseFeed_UNELFB, TDIPAD.TileTypes.FabricBaseFeed_UAELFB : Return "Fabric BaseFeed"
            Case TDIPAD.TileTypes.StretchSolid_UAYSD, TDIPAD.TileTypes.StretchSolid_UNYSD : Return "Stretch Solid"
            ' A type with no label gives a height label instead, such as TH_22 giving "22'' H".
            ' Tile_H defaults to TH_0, so omitting it gives "0'' H". A height that
            ' ConvertTileHeight_TH_STR does not list returns Nothing, which concatenates as empty
            ' and leaves just "'' H".
            Case TDIPAD.TileTypes.None_PT : Return ConvertTileHeight_TH_STR(Tile_H) & "'' H"
            Case Else : Return ConvertTileHeight_TH_STR(Tile_H) & "'' H"
        End Select
    End Function
    '=============================================================================
    'ASSIGN PART NUMBER TO A TILE BASED ON TYPE AND DIMENSIONS
    '=============================================================================

    Public Function FindPartNumber_Tile(Index As Integer, TheHeight As String, TheWidth As String) As String
        ' Pads a one-character height to two characters so the dimension block has a fixed height
        ' part. For example, height "6" with width "30" gives "0630". An empty height is left
        ' empty, so the block is just the width.
        If Not TheHeight = "" Then
            If TheHeight.Length = 1 Then
                TheHeight = "0" + TheHeight
            End If
        End If
        Dim TheDimensions As String = TheHeight + TheWidth
        ' Each branch returns the type's prefix followed by the dimensions. Power types put extra
        ' fields between the prefix and the dimensions: the outlet configuration or international
        ' cutout, then a horizontal orientation, then the vertical orientation.
        With mDeclare.cTile(Index)
            Select Case .Type
                ' None_PT, like the Case Else branch, gives an empty part number.
                Case TDIPAD.TileTypes.None_PT : Return ""
                ' Worked example: with height "6" and width "30", a Solid_UNESD tile gives "UNESD"
                ' & "0630" = "UNESD0630".
                Case TDIPAD.TileTypes.Solid_UNESD : Return "UNESD" & TheDimensions
                Case TDIPAD.TileTypes.FullHeightSolidD_UNESF : Return "UNESF" & TheDimensions
                Case TDIPAD.TileTypes.SolidPower_UNECL : Return "UNECL" & .PowerOutletConfiguration & .PowerCommHrOrientation.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.SolidPowerInt_UNEIL : Return "UNEIL" & .InternationalPowerCutOut & .PowerCommHrOrientation.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.Tackable_UNEUTR : Return "UNEUTR" & TheDimensions
                Case TDIPAD.TileTypes.Accessory_UNEUAR : Return "UNEUAR" & TheDimensions
                Case TDIPAD.TileTypes.WindowSingleD_UNEWSR : Return "UNEWSR" & TheDimensions
                Case TDIPAD.TileTypes.WindowDoubleD_UNEWDR : Return "UNEWDR" & TheDimensions
                Case TDIPAD.TileTypes.Metal_UNELM : Return "UNELM" & TheDimensions
                Case TDIPAD.TileTypes.MetalPower_UNELCM : Return "UNELCM" & .PowerOutletConfiguration & .PowerCommHrOrientation.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.MetalPowerInt_UNELIM : Return "UNELIM" & .InternationalPowerCutOut & .PowerCommHrOrientation.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.Tackable_UNELF : Return "UNELF" & TheDimensions

                Case TDIPAD.TileTypes.TackablePower_UNELCF : Return "UNELCF" & .PowerOutletConfiguration & .PowerCommHrOrientation.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.TackablePowerInt_UNELIF : Return "UNELIF" & .InternationalPowerCutOut & .PowerCommHrOrientation.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions

                Case TDIPAD.TileTypes.WhiteboardD_UNEUWR : Return "UNEUWR" & TheDimensions
                ' UNEMB inserts the whiteboard tray option before the dimensions; the other
                ' whiteboard type, UNEUWR, does not.
                Case TDIPAD.TileTypes.WhiteboardL_UNEMB : Return "UNEMB" & .WhiteboardTrayOption.ToString() & TheDimensions
                Case TDIPAD.TileTypes.AccessoryL_UNELA : Return "UNELA" & TheDimensions

                ' Base-feed types add only the horizontal orientation, with no outlet or cutout
                ' field. This applies to both the UN and UA variants.
                Case TDIPAD.TileTypes.MetalBaseFeed_UNELMB : Return "UNELMB" & .PowerCommHrOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.MetalBaseFeed_UAELMB : Return "UAELMB" & .PowerCommHrOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.FabricBaseFeed_UNELFB : Return "UNELFB" & .PowerCommHrOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.WindowSingleL_UNELWS : Return "UNELWS" & TheDimensions
                Case TDIPAD.TileTypes.WindowDoubleL_UNELWD : Return "UNELWD" & TheDimensions
                Case TDIPAD.TileTypes.Tackable_UAELF : Return "UAELF" & TheDimensions

                ' The UA power types take their horizontal field from PowerCommOrientationFD. The
                ' UN power types use PowerCommHrOrientation instead.
                Case TDIPAD.TileTypes.TackablePower_UAELCF : Return "UAELCF" & .PowerOutletConfiguration & .PowerCommOrientationFD.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.TackablePowerInt_UAELIF : Return "UAELIF" & .InternationalPowerCutOut & .PowerCommOrientationFD.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions

                Case TDIPAD.TileTypes.FabricBaseFeed_UAELFB : Return "UAELFB" & .PowerCommHrOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.SolidPower_UAECL : Return "UAECL" & .PowerOutletConfiguration & .PowerCommOrientationFD.ToString() & .VertPowerCommOrientation.ToString & TheDimensions
                Case TDIPAD.TileTypes.SolidPowerInt_UAEIL : Return "UAEIL" & .InternationalPowerCutOut & .PowerCommOrientationFD.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.Solid_UAESD : Return "UAESD" & TheDimensions
                Case TDIPAD.TileTypes.MetalPower_UAELCM : Return "UAELCM" & .PowerOutletConfiguration & .PowerCommOrientationFD.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.MetalPowerInt_UAELIM : Return "UAELIM" & .InternationalPowerCutOut & .PowerCommOrientationFD.ToString() & .VertPowerCommOrientation.ToString() & TheDimensions
                Case TDIPAD.TileTypes.Metal_UAELM : Return "UAELM" & TheDimensions

                ' Stretch types are the only ones that add a field after the dimensions, appending
                ' StretchSide at the end.
                Case TDIPAD.TileTypes.StretchSolid_UAYSD : Return "UAYSD" & TheDimensions & .StretchSide.ToString()
                Case TDIPAD.TileTypes.StretchSolid_UNYSD : Return "UNYSD" & TheDimensions & .StretchSide.ToString()
                Case Else : Return ""
            End Select

        End With

    End Function
    ''' <summary>
    ''' Returns True at the first placed slot found. If no slot is placed, the loop ends without a
    ''' Return and the function gives the Boolean default, False.
    ''' </summary>
    Public Function CheckIfTilesPlaced() As Boolean
        'Are there any tiles placed?
        Dim K As Short
        For K = 0 To 11
            If cTile(K).Placed = True Then
                Return True
            End If
        Next K
    End Function
    ''' <summary>
    ''' Removes a placed background window tile when no placed window tile of the four window part
    ''' types sits at nearly the same Top.
    ''' </summary>
    Public Sub CheckForStrays()
        'BECAUSE NO BACKGROUND BEHIND WINDOWS, TAKE OFF ANY EXTRA WINDOW
        Dim K As Integer
        Dim Q As Integer
        Dim boolFoundWindow As Boolean
        For K = 0 To 11
            If cTile(K).Type = TDIPAD.TileTypes.SingleGlazed_BK Or cTile(K).Type = TDIPAD.TileTypes.DoubleGlazed_BK Then
                If cTile(K).Placed Then
                    For Q = 0 To 11
                        If Not Q = K And cTile(Q).Placed Then
                            ' Both comparisons are strict, so the Tops must differ by less than 2.
                            ' For example, a background tile at Top 100 matches a window at Top
                            ' 101 or 99, but not one at Top 102.
                            If cTile(Q).Top > cTile(K).Top - 2 And cTile(Q).Top < cTile(K).Top + 2 Then
                                If cTile(Q).Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR Or cTile(Q).Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR Or cTile(Q).Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD Or cTile(Q).Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then
                                    boolFoundWindow = True
                                    ' Exit For leaves only the inner Q loop. The outer K loop
                                    ' carries on to check the remaining background tiles.
                                    Exit For
                                End If
                            End If
                        End If

                    Next Q
                    ' The flag is declared once for the whole method. It is reset after a match so
                    ' that the next background tile starts its own search from False.
                    If Not boolFoundWindow Then
                        ' ClearTile sets Placed to False, so a cleared slot is skipped if a later
                        ' K reaches it as Q.
                        ClearTile(K)
                    Else
                        boolFoundWindow = False
                    End If
                End If
            End If
        Next K

    End Sub
    '=============================================================================
    'CLEAR TILE ON PERIMETER AND RELATED VARIABLES
    '=============================================================================
    Public Sub ClearTile(Index As Integer)
        ' Returns the slot to the unplaced state that FindAvailableTileIndex and
        ' CheckIfTilesPlaced look for. The tile is hidden, moved to 32000, 32000, and given Level
        ' -1, with its placed-position fields set the same way.
        With mDeclare.cTile(Index)
            'VARIABLES FROM TDIPAD
            .Visible = False
            ' The specials are cleared first, which resets the fore color and sets sWidth back to
            ' "xx" so AssignTilePartnumber no longer shows a special part number.
            ClearTileSpecials(Index)
            .BringToFront()
            .StackOnLevel = 0
            .Enabled = True
            .Type = TDIPAD.TileTypes.None_PT
            ' A cleared slot gets type None_PT and height TH_6, not TH_0.
            .TileHeight = TDIPAD.TileHeights.TH_6
            .Left = 32000
            .Top = 32000
            .Level = -1
            .PanelLocation = TDIPAD.PanelLocations.Panel2sides
            .PartNumber = ""
            .Picture = Nothing
            .PlacedLeft = 32000
            .PlacedTop = 32000
            .PlacedLevel = -1
            .PlacedLocation = TDIPAD.PanelLocations.Panel2sides
            .Place_Type = TDIPAD.TileTypes.None_PT
            .Placeable = TDIPAD.PlacementConstants.All
            ' Placed set to False is the flag that makes this slot available again to
            ' FindAvailableTileIndex.
            .Placed = False
            .TileON_Counter = 0
            .TileOptions = ""
            .TileON_Level = Nothing
            .GTable_Counter = 0
            .PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
            .InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
            .PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
            .VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
            .TileOptionDescriptions = ""
            .Complete = False
            ' typeChanged is set on every clear, even when the tile was already empty.
            typeChanged = True
        End With
    End Sub
    '=============================================================================
    'FROM PANEL LOCATION STRING CONVERT TO NUMBER CONSTANT
    '=============================================================================

    Public Function ConvertLocation_STR_PL(PanelLocation As String) As TDIPAD.PanelLocations
        ' The match ignores case because of UCase, and it also accepts "1" and "0" as numeric
        ' forms of inside and outside.
        Select Case UCase(PanelLocation)
            Case "INSIDE", "1"
                Return TDIPAD.PanelLocations.PanelInside
            Case "OUTSIDE", "0"
                Return TDIPAD.PanelLocations.PanelOutside
            Case Else
                ' Anything else, including an empty string, gives Panel2sides, which is also the
                ' location ClearTile assigns.
                Return TDIPAD.PanelLocations.Panel2sides
        End Select

    End Function
    Public Sub ClearTileSpecials(Index As Integer)
        With cTile(Index)
            .ForeColor = Color.Black
            ' "xx" is the marker AssignTilePartnumber tests for, meaning the tile has no special
            ' width.
            .Specials.sWidth = "xx"
            .Specials.sPartnumber = ""
            .Specials.sPartDescription = ""
            .Specials.sSIFNote = ""
            .Specials.sReportNote = ""
            .Specials.sListPrice = ""
            ' With special set to False, AssignTilePartnumber ignores the special part number
            ' whatever sWidth holds.
            .Specials.special = False
        End With
    End Sub

End Module
