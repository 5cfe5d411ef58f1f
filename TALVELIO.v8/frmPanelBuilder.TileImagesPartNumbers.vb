' Builds the print preview data for the selected panel types, picks tile images and label text,
' and checks where tiles may be placed. SetPrintVariables loads each named panel type file in turn
' and, after each load, captures the tile label strings from ColorTextLabel and ColorTextLabelTop,
' a bitmap of pnlDesign, the fabric legend and the notes into shared arrays, then hides the form
' and opens the preview. The tile and panel helpers read and write the shared cTile array (slots 0
' to 11) and cPanel entries, switching pictures and label text on the view flags boolViewImgOnTile
' and boolViewPartNumber. CheckIfTileOverTile compares a dragged tile's bounds against every other
' placed tile.
Imports SelreBex.v8
Imports TALVELIO.v8.GlobalData
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Product Reuse"
    ''' <summary>
    ''' Returns "top|bottom", each half a comma list of (Top - 50) for placed tiles in tile order.
    ''' PanelInside tiles go to the bottom half and every other placed tile, whatever its location,
    ''' goes to the top half. For example, tile 0 at Top 150 on Panel2sides and tile 3 at Top 200 on
    ''' PanelInside give "100|150".
    ''' </summary>
    Private Function ColorTextLabelTop() As String
        ' Fifteen slots (0 to 14) are more than the twelve tiles scanned, so itop and ibottom stay
        ' in range.
        Dim strTopColorText() As Integer = New Integer(14) {}
        Dim strBottomColorText() As Integer = New Integer(14) {}
        Dim strTopText As String = ""
        Dim strBottomText As String = ""
        Dim itop As Integer
        Dim ibottom As Integer
        Dim i As Integer
        For i = 0 To 11
            If cTile(i).Placed Then
                If cTile(i).PanelLocation = TDIPAD.PanelLocations.PanelInside Then
                    strBottomColorText(ibottom) = cTile(i).Top - 50
                    ' An empty string marks the first entry, which is written without a leading
                    ' comma.
                    If strBottomText = "" Then
                        ' The Integer is turned into text by implicit conversion when assigned to
                        ' the String.
                        strBottomText = strBottomColorText(ibottom)
                    Else
                        strBottomText = strBottomText & "," & strBottomColorText(ibottom)
                    End If
                    ibottom += 1
                Else
                    strTopColorText(itop) = cTile(i).Top - 50
                    If strTopText = "" Then
                        strTopText = strTopColorText(itop)
                    Else
                        strTopText = strTopText & "," & strTopColorText(itop)
                    End If
                    itop += 1
                End If
            End If

        Next i

        ' The "|" separator is always present, so with no placed tiles the result is just "|".
        ColorTextLabelTop = strTopText & "|" & strBottomText

    End Function
    ''' <summary>
    ''' Returns "top|bottom" comma lists of labels from FindTileColorLabel. Only PanelInside tiles
    ''' (bottom) and Panel2sides tiles (top) are listed and tiles at any other location are skipped,
    ''' so entries line up with ColorTextLabelTop only when every placed tile is at one of those two
    ''' locations. An empty label is still appended, giving for example "Solid,,DblGlz".
    ''' </summary>
    Private Function ColorTextLabel() As String
        Dim strTopColorText() As String = New String(14) {}
        Dim strTopText As String = ""
        Dim strBottomColorText() As String = New String(14) {}
        Dim strBottomText As String = ""
        Dim itop As Integer
        Dim ibottom As Integer
        Dim i As Integer

        For i = 0 To 11
            If cTile(i).Placed Then
                If cTile(i).PanelLocation = TDIPAD.PanelLocations.PanelInside Then
                    strBottomColorText(ibottom) = FindTileColorLabel(cTile(i).ButtonColor, i)
                    If strBottomText = "" Then
                        strBottomText = strBottomColorText(ibottom)
                    Else
                        strBottomText = strBottomText & "," & strBottomColorText(ibottom)
                    End If
                    ibottom += 1
                End If
                If cTile(i).PanelLocation = TDIPAD.PanelLocations.Panel2sides Then
                    strTopColorText(itop) = FindTileColorLabel(cTile(i).ButtonColor, i)
                    If strTopText = "" Then
                        strTopText = strTopColorText(itop)
                    Else
                        strTopText = strTopText & "," & strTopColorText(itop)
                    End If
                    itop += 1
                End If
            End If
        Next i

        ColorTextLabel = strTopText & "|" & strBottomText

    End Function
    ''' <summary>
    ''' pnlTypeName is scanned from 0 to pnlIndex and blank names are skipped without using a slot,
    ''' so intPanelCount counts only loaded types. For names {"A", "", "B"} with pnlIndex 2, A fills
    ''' slot 0 and B slot 1 of the 0-based arrays. The number of non-blank names must not exceed
    ''' SelectedListIndex or the array writes go out of range.
    ''' </summary>
    Public Sub SetPrintVariables(ByVal pnlIndex As Integer, ByVal pnlTypeName() As String)
        Dim i As Integer, j As Integer
        Dim intPanelCount As Integer

        ReDim PreviewPanelType(SelectedListIndex - 1)
        ' The two label arrays have one slot more than the others because they are written at
        ' intPanelCount (1-based), while the rest use intPanelCount - 1.
        ReDim TileColorTextLabel(SelectedListIndex)
        ReDim TileColorTextLabelTop(SelectedListIndex)
        ReDim PanelTypeBitmap(SelectedListIndex - 1)
        ReDim strFabricLegend(SelectedListIndex - 1, 1)

        ReDim Text_Notes(SelectedListIndex - 1, 2)

        ReDim PreviewPanelTypeDescription(SelectedListIndex - 1)


        ' Reset to a single element before the loop; each loaded panel is then passed to
        ' SetupPanelOptionStructure with its 0-based slot.
        ReDim PanelOptionPreview(0)

        ' Set before any load and not cleared in this method, including on the early exit.
        PrintPreview = True
        intPanelCount = 1
        For i = 0 To pnlIndex

            If pnlTypeName(i) <> "" Then

                ' A failed load ends the whole method: the arrays stay partly filled, the form
                ' stays visible and no preview is shown.
                If Not Load_PTY(strTheProjectPath & "\" & pnlTypeName(i)) Then
                    Exit Sub
                End If
                ' Lets the form process pending messages after the load and before pnlDesign is
                ' captured below.
                Application.DoEvents()

                ' The bitmap path is built from strPanelTypeName rather than from pnlTypeName(i).
                PreviewPanelType(intPanelCount - 1) = strTheProjectPath & "\" & strPanelTypeName & ".bmp"

                PreviewPanelTypeDescription(intPanelCount - 1) = cPanel(0).TypeDescription

                ' The label and bitmap captures read the cTile and cPanel state left by the load
                ' just done, so they must follow Load_PTY.
                TileColorTextLabel(intPanelCount) = ColorTextLabel()
                TileColorTextLabelTop(intPanelCount) = ColorTextLabelTop()
                PanelTypeBitmap(intPanelCount - 1) = cCopy.GetFormImage(pnlDesign)
                SetupPanelOptionStructure(intPanelCount - 1)

                ' FabricColorLegend is called once for each of the two columns.
                For j = 0 To 1
                    strFabricLegend(intPanelCount - 1, j) = FabricColorLegend()
                Next j

                For j = 0 To 2
                    Text_Notes(intPanelCount - 1, j) = Text_Note(j)
                Next j
                ' The counter moves to the next slot before PicturePanelType runs.
                intPanelCount = intPanelCount + 1
                PicturePanelType()
            End If
        Next i

        ' Both "Print" keys are written as "False" to the INI file before the form is hidden and
        ' the preview is opened.
        cmm.INI_Write("Print", "MeVisible", "False", strPathINI)
        cmm.INI_Write("Print", "PrintClosed", "False", strPathINI)

        Me.Visible = False


        ' Passes SelectedListIndex, not the number of panel types actually loaded.
        ShowPrintPreview(SelectedListIndex)

    End Sub

    ''' <summary>
    ''' Checks run in order: the solid types give "Solid"; the tackable types look up TilesColor in
    ''' the color table; the double and single window, whiteboard and accessory types give fixed
    ''' labels; any other type gives "". Only the tackable branch uses TilesColor, while every
    ''' branch reads cTile(Index).Type.
    ''' </summary>
    Private Function FindTileColorLabel(ByVal TilesColor As Color, ByVal Index As Integer) As String
        Dim ColorCount As Short
        Dim SolidTile As Boolean
        Dim TackableTile As Boolean
        Dim strTileLabel As String

        SolidTile = False
        TackableTile = False

        Select Case cTile(Index).Type
            Case TDIPAD.TileTypes.Solid_UNESD, TDIPAD.TileTypes.FullHeightSolidD_UNESF, TDIPAD.TileTypes.Solid_UAESD, TDIPAD.TileTypes.StretchSolid_UAYSD, TDIPAD.TileTypes.StretchSolid_UNYSD
                SolidTile = True

            Case TDIPAD.TileTypes.Tackable_UNEUTR, TDIPAD.TileTypes.Tackable_UNELF, TDIPAD.TileTypes.TackablePower_UNELCF, TDIPAD.TileTypes.TackablePowerInt_UNELIF, TDIPAD.TileTypes.FabricBaseFeed_UNELFB
                TackableTile = True
        End Select

        If SolidTile = True Then
            FindTileColorLabel = "Solid"

        ElseIf TackableTile = True Then

            strTileLabel = ""
            'be careful with the cTile(Index).ButtonColor, it is a color structure
            'not an int value
            For ColorCount = 1 To 10
                ' Colors are matched by their ToString text, so a named color and an ARGB color
                ' with the same components give different strings and do not match. Only slots 1
                ' to 10 are searched, and the first match wins.
                If TilesColor.ToString = ColorColor(ColorCount).ToString Then
                    strTileLabel = ColorText(ColorCount)
                    Exit For
                End If
            Next ColorCount
            ' No match in the table returns an empty label.
            Return strTileLabel
        ElseIf cTile(Index).Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR OrElse cTile(Index).Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD Then
            FindTileColorLabel = "DblGlz"
        ElseIf cTile(Index).Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR OrElse cTile(Index).Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then
            FindTileColorLabel = "SglGlz"
        ElseIf cTile(Index).Type = TDIPAD.TileTypes.WhiteboardD_UNEUWR OrElse cTile(Index).Type = TDIPAD.TileTypes.WhiteboardL_UNEMB Then
            FindTileColorLabel = "WhiteBd"
        ElseIf cTile(Index).Type = TDIPAD.TileTypes.Accessory_UNEUAR OrElse cTile(Index).Type = TDIPAD.TileTypes.AccessoryL_UNELA Then
            FindTileColorLabel = "Accessory"
        Else
            FindTileColorLabel = ""
        End If


    End Function

#End Region


    ''' <summary>
    ''' With ShowOption set, the options dialog is shown modally and a Cancel result ends the method
    ''' before any label update. Without it, or after the dialog closes without Cancel, the panel
    ''' option label and top trim state are refreshed.
    ''' </summary>
    Private Sub ShowPanelOption(Optional ByVal ShowOption As Boolean = False)
        If ShowOption Then
            Dim FrmPnlOptions As New frmOptionsPanel
            ' TopMost is turned off while the dialog is up so the form cannot stay above it, then
            ' restored from boolAlwaysOnTop.
            Me.TopMost = False
            FrmPnlOptions.ShowDialog()
            FrmPnlOptions.Dispose()
            If boolAlwaysOnTop Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If

            ' Cancel is a shared flag, reset to False before leaving so the next check starts
            ' clear.
            If Cancel Then
                IncompleteOptions(False, 0)
                ' After a cancel, the incomplete marker is shown only when a top trim is chosen.
                If cPanel(0).TopTrim = cTDIPanel.TopTrims.None Then
                    picTopTrimOption.Image = Nothing
                Else
                    picTopTrimOption.Image = My.Resources.Incomplete
                End If

                Cancel = False
                Exit Sub
            End If
        End If

        SetPanelOptionLabel()

        ' With no top trim, the counters and level are cleared before AssignToptrimPartnumber,
        ' which then shows "None".
        If cPanel(0).TopTrim = cTDIPanel.TopTrims.None Then
            With cPanel(0)
                .TopTrimON_Counter = 0
                .TopTrim_Gtable_Counter = 0
                .TopTrimON_Level = Nothing
            End With

            AssignToptrimPartnumber()
            ClearTopTrimSpecials()

            picTopTrimOption.Image = Nothing
        Else
            ' TopTrimOption is True only around the catalog view call and is cleared at the end of
            ' the method on both paths.
            TopTrimOption = True
            CatalogView_Panel(0, boolCatalogView, False)
            ' Cancel is checked again after the catalog view call; if it is set, the top trim is
            ' marked incomplete and the flag is reset.
            If Cancel Then
                IncompleteOptions(False, 0)
                picTopTrimOption.Image = My.Resources.Incomplete
                Cancel = False
            End If
        End If

        TopTrimOption = False
    End Sub


#Region "Tile Info"
    ''' <summary>
    ''' Acts only on placed tiles. With images on, a resource is chosen by tile type and often by
    ''' height. A type or height with no case here leaves the tile's current Picture as it was.
    ''' </summary>
    Private Sub AssignTileImage(ByVal Index As Integer)
        ' If tile is placed show proper bmp and overlay pictureboxes
        If cTile(Index).Placed Then
            If boolViewImgOnTile Then
                Select Case cTile(Index).Type
                    Case TDIPAD.TileTypes.Tackable_UNELF, TDIPAD.TileTypes.TackablePower_UNELCF, TDIPAD.TileTypes.FabricBaseFeed_UNELFB, TDIPAD.TileTypes.Tackable_UAELF, TDIPAD.TileTypes.TackablePower_UAELCF, TDIPAD.TileTypes.FabricBaseFeed_UAELFB
                        cTile(Index).Picture = My.Resources.Resources.Tackable37
                    Case TDIPAD.TileTypes.TackablePowerInt_UNELIF, TDIPAD.TileTypes.TackablePowerInt_UAELIF
                        cTile(Index).Picture = My.Resources.Resources.Tackable37
                    Case TDIPAD.TileTypes.Tackable_UNEUTR
                        ' Framed tackable tiles pick an image by height, for example TH_15 gives
                        ' TackableFrame15. A height not listed keeps the current picture.
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_9
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame9
                            Case TDIPAD.TileHeights.TH_13
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame13
                            Case TDIPAD.TileHeights.TH_15
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame15
                            Case TDIPAD.TileHeights.TH_22
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame22
                            Case TDIPAD.TileHeights.TH_24
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame24
                            Case TDIPAD.TileHeights.TH_30
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame30
                            Case TDIPAD.TileHeights.TH_37
                                cTile(Index).Picture = My.Resources.Resources.TackableFrame37
                        End Select

                    Case TDIPAD.TileTypes.Solid_UNESD, TDIPAD.TileTypes.SolidPower_UNECL, TDIPAD.TileTypes.SolidPower_UAECL, TDIPAD.TileTypes.Solid_UAESD, TDIPAD.TileTypes.StretchSolid_UAYSD, TDIPAD.TileTypes.StretchSolid_UNYSD
                        cTile(Index).Picture = My.Resources.Resources.Wood
                    Case TDIPAD.TileTypes.SolidPowerInt_UNEIL, TDIPAD.TileTypes.SolidPowerInt_UAEIL
                        cTile(Index).Picture = My.Resources.Resources.Wood
                    Case TDIPAD.TileTypes.FullHeightSolidD_UNESF
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_35
                                cTile(Index).Picture = My.Resources.Resources.Wood
                            Case TDIPAD.TileHeights.TH_41
                                cTile(Index).Picture = My.Resources.Resources.Wood
                        End Select
                    Case TDIPAD.TileTypes.Metal_UNELM, TDIPAD.TileTypes.MetalPower_UNELCM, TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.TileTypes.MetalPower_UAELCM, TDIPAD.TileTypes.Metal_UAELM, TDIPAD.TileTypes.MetalBaseFeed_UAELMB
                        cTile(Index).Picture = My.Resources.Resources.Metal
                    Case TDIPAD.TileTypes.MetalPowerInt_UNELIM, TDIPAD.TileTypes.MetalPowerInt_UAELIM
                        cTile(Index).Picture = My.Resources.Resources.Metal
                    Case TDIPAD.TileTypes.Special
                        ' Every listed height maps to the same image. TH_15 and other unlisted
                        ' heights keep the current picture.
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_9
                                cTile(Index).Picture = My.Resources.Resources.Specia37
                            Case TDIPAD.TileHeights.TH_13
                                cTile(Index).Picture = My.Resources.Resources.Specia37
                            Case TDIPAD.TileHeights.TH_22
                                cTile(Index).Picture = My.Resources.Resources.Specia37
                            Case TDIPAD.TileHeights.TH_24
                                cTile(Index).Picture = My.Resources.Resources.Specia37
                            Case TDIPAD.TileHeights.TH_37
                                cTile(Index).Picture = My.Resources.Resources.Specia37
                        End Select

                    Case TDIPAD.TileTypes.WindowSingleD_UNEWSR, TDIPAD.TileTypes.WindowSingleL_UNELWS, TDIPAD.TileTypes.SingleGlazed_BK
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_9
                                cTile(Index).Picture = My.Resources.Resources.Glazed9
                            Case TDIPAD.TileHeights.TH_13
                                cTile(Index).Picture = My.Resources.Resources.Glazed13

                            Case TDIPAD.TileHeights.TH_15
                                cTile(Index).Picture = My.Resources.Resources.Glazed15
                            Case TDIPAD.TileHeights.TH_22
                                cTile(Index).Picture = My.Resources.Resources.Glazed22
                            Case TDIPAD.TileHeights.TH_24
                                cTile(Index).Picture = My.Resources.Resources.Glazed24

                            Case TDIPAD.TileHeights.TH_37
                                cTile(Index).Picture = My.Resources.Resources.Glazed37
                        End Select
                    Case TDIPAD.TileTypes.WindowDoubleD_UNEWDR, TDIPAD.TileTypes.WindowDoubleL_UNELWD, TDIPAD.TileTypes.DoubleGlazed_BK
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_9
                                cTile(Index).Picture = My.Resources.Resources.GlazedDbl9
                            Case TDIPAD.TileHeights.TH_13
                                cTile(Index).Picture = My.Resources.Resources.GlazedDbl13

                            Case TDIPAD.TileHeights.TH_15
                                cTile(Index).Picture = My.Resources.Resources.GlazedDbl15
                            Case TDIPAD.TileHeights.TH_22
                                cTile(Index).Picture = My.Resources.Resources.GlazedDbl22
                            Case TDIPAD.TileHeights.TH_24
                                cTile(Index).Picture = My.Resources.Resources.GlazedDbl24

                            Case TDIPAD.TileHeights.TH_37
                                cTile(Index).Picture = My.Resources.Resources.GlazedDbl37
                        End Select
                    ' Only heights 22, 24, 30 and 37 have whiteboard images.
                    Case TDIPAD.TileTypes.WhiteboardD_UNEUWR
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_22
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoardFrame22
                            Case TDIPAD.TileHeights.TH_24
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoardFrame24
                            Case TDIPAD.TileHeights.TH_30
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoardFrame30
                            Case TDIPAD.TileHeights.TH_37
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoardFrame37
                        End Select

                    Case TDIPAD.TileTypes.WhiteboardL_UNEMB
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_22
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoard22
                            Case TDIPAD.TileHeights.TH_24
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoard24
                            Case TDIPAD.TileHeights.TH_30
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoard30
                            Case TDIPAD.TileHeights.TH_37
                                cTile(Index).Picture = My.Resources.Resources.WhiteBoard37
                        End Select

                    ' Only heights 6, 13 and 15 have accessory images.
                    Case TDIPAD.TileTypes.Accessory_UNEUAR, TDIPAD.TileTypes.AccessoryL_UNELA
                        Select Case cTile(Index).TileHeight
                            Case TDIPAD.TileHeights.TH_6

                                cTile(Index).Picture = My.Resources.Resources.Accessory6
                            Case TDIPAD.TileHeights.TH_13
                                cTile(Index).Picture = My.Resources.Resources.Accessory13
                            Case TDIPAD.TileHeights.TH_15
                                cTile(Index).Picture = My.Resources.Resources.Accessory15
                        End Select


                End Select

                ' These calls run for every placed tile while images are on, even when no case
                ' above matched.
                cTile(Index).SetUpCALA()
                cTile(Index).Refresh()
                cTile(Index).Invalidate()
            Else
                ' With images off, the CALA power display is hidden and the picture removed.
                cTile(Index).ShowCALAPower(False)
                cTile(Index).Picture = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the image of each of the twelve tiles; AssignTileImage skips tiles that are not
    ''' placed.
    ''' </summary>
    Private Sub AssignAllTileImage()
        Dim Index As Integer

        For Index = 0 To 11
            AssignTileImage(Index)
        Next Index
    End Sub

#End Region

#Region "Panel Info"
    ''' <summary>
    ''' The label shows the panel's part number or, in description view, the name of its Type value.
    ''' The top trim label is refreshed on every call, so AssignAllPartNumber refreshes it more than
    ''' once.
    ''' </summary>
    Private Sub AssignPanelPartnumber(ByVal I As Integer)
        If boolViewPartNumber Then
            lblPanelPartnumber(I).Text = cPanel(I).PartNumber
        Else
            lblPanelPartnumber(I).Text = cPanel(I).Type.ToString
        End If

        AssignToptrimPartnumber()
    End Sub
    ''' <summary>
    ''' A special top trim shows its own part number in red. Every other branch sets black, so the
    ''' red does not carry over to later updates.
    ''' </summary>
    Private Sub AssignToptrimPartnumber()
        If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
            If boolViewPartNumber Then
                If cPanel(0).SpecialTopTrim.special = True Then
                    lblToptrim.Text = cPanel(0).SpecialTopTrim.sPartnumber
                    lblToptrim.ForeColor = Color.Red
                Else
                    lblToptrim.Text = cPanel(0).TopTrimPartNumber

                    lblToptrim.ForeColor = Color.Black
                End If
            Else
                lblToptrim.ForeColor = Color.Black
                lblToptrim.Text = strPanelToptrimDesc
            End If

        Else
            lblToptrim.ForeColor = Color.Black
            lblToptrim.Text = "None"
        End If
    End Sub

    ''' <summary>
    ''' Updates the labels of tiles 0 to 11, then panels 0 and 1, then the top trim.
    ''' </summary>
    Private Sub AssignAllPartNumber()
        Dim I As Integer

        'Tile
        For I = 0 To 11
            AssignTilePartnumber(I)
        Next I

        'Panels
        For I = 0 To 1
            AssignPanelPartnumber(I)
        Next I
        'Toptrim
        AssignToptrimPartnumber()
    End Sub
#End Region

    ''' <summary>
    ''' Resets the tile to non-placeable, location Panel2sides and level 0, and clears status items
    ''' 1 and 2. The IconRed and IconGreen flags make the red icon be set only once, not on every
    ''' call.
    ''' </summary>
    Private Sub CanNotPlace(ByVal Index As Integer)
        cTile(Index).Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.NonPlaceable
        cTile(Index).PanelLocation = TDIPAD.PanelLocations.Panel2sides
        cTile(Index).Level = 0
        With StatusBar.Items
            .Item(2).Text = ""
            .Item(1).Text = ""
            If IconRed = False Then
                Status_Text_Icon("", My.Resources.Resources.Button_Red)
                IconRed = True
                IconGreen = False
            End If

        End With
    End Sub
    ''' <summary>
    ''' For each other placed tile, first tests the dragged tile's vertical position against that
    ''' tile's span, then whether its left or right edge falls inside that tile's span. The edge
    ''' tests are inclusive, so touching edges count as overlap: against a tile spanning Left 0 to
    ''' 100, a dragged tile with Left 100 is reported as over it.
    ''' </summary>
    Private Function CheckIfTileOverTile(ByVal Index As Integer) As Boolean
        'If tile is over another tile or another panel then
        'tile can not be placed.
        Dim Left As Integer
        Dim Right As Integer
        Dim Top As Integer
        Dim Bottom As Integer
        Dim Left2 As Integer
        Dim Right2 As Integer
        Dim Top2 As Integer
        Dim Bottom2 As Integer
        Dim J As Integer

        For J = 0 To 11
            If J <> Index Then
                If cTile(J).Placed = True Then
                    Left = cTile(J).Left
                    Right = cTile(J).Left + cTile(J).Width
                    Top = cTile(J).Top
                    Bottom = cTile(J).Top + cTile(J).Height

                    Left2 = cTile(Index).Left
                    Right2 = cTile(Index).Left + cTile(Index).Width
                    Top2 = cTile(Index).Top
                    Bottom2 = cTile(Index).Top + cTile(Index).Height

                    'Check to see if dragged tile is over another tile
                    If Top2 >= Top And Top2 <= Bottom - TILEDRIFTALLOWANCE Then
                        If Left2 >= Left And Left2 <= Right Then
                            CheckIfTileOverTile = True
                            Exit Function
                        ElseIf Right2 <= Right And Right2 >= Left Then
                            CheckIfTileOverTile = True
                            Exit Function
                        End If
                    ElseIf Bottom2 >= Top + TILEDRIFTALLOWANCE And Bottom2 <= Bottom Then
                        If Left2 >= Left And Left2 <= Right Then
                            CheckIfTileOverTile = True
                            Exit Function
                        ElseIf Right2 <= Right And Right2 >= Left Then
                            CheckIfTileOverTile = True
                            Exit Function
                        End If

                    ElseIf Top2 <= Top And Bottom2 >= Bottom Then
                        If Left2 >= Left And Left2 <= Right Then
                            CheckIfTileOverTile = True
                            Exit Function
                        ElseIf Right2 <= Right And Right2 >= Left Then
                            CheckIfTileOverTile = True
                            Exit Function
                        End If

                    End If

                End If
            End If
        Next J
        ' Reached only when no other placed tile overlaps, which includes the case where no other
        ' tile is placed.
        CheckIfTileOverTile = False
    End Function
    ''' <summary>
    ''' True only for the two convertible panel types of cPanel(0).
    ''' </summary>
    Private Function IsConvertiblePanelFrame() As Boolean
        'only want this constraint for the frame inset panel 
        If cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' True for the four listed tile types and false for every other type.
    ''' </summary>
    Private Function IsConvertibleSlotMountedFascia(ByVal tileType As TDIPAD.TileTypes) As Boolean
        Select Case tileType
            Case TDIPAD.TileTypes.Metal_UNELM, TDIPAD.TileTypes.Tackable_UNELF, TDIPAD.TileTypes.TackablePower_UNELCF, TDIPAD.TileTypes.MetalPower_UNELCM
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Applies only to the four listed panel types and the four base feed tile types. It returns
    ''' True when tileTop is within 3 of Tile_Level1, inclusive: if Tile_Level1 were 100, tops 97 to
    ''' 103 pass and 104 fails.
    ''' </summary>
    Public Function CheckBaseFeedFascia(ByVal tileTop As Integer, ByVal index As Integer) As Boolean
        ' Nothing assigned to a Boolean is False, so every panel or tile type outside the lists
        ' also returns False.
        CheckBaseFeedFascia = Nothing
        If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
            If cTile(index).Type = TDIPAD.TileTypes.FabricBaseFeed_UNELFB Or cTile(index).Type = TDIPAD.TileTypes.MetalBaseFeed_UNELMB Or cTile(index).Type = TDIPAD.TileTypes.FabricBaseFeed_UAELFB Or cTile(index).Type = TDIPAD.TileTypes.MetalBaseFeed_UAELMB Then
                If tileTop >= Tile_Level1 - 3 And tileTop <= Tile_Level1 + 3 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function


End Class
