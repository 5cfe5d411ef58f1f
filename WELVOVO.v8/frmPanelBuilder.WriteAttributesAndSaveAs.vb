' Writes the attribute sections of a panel type's symbol output and drives saving the panel type
' to disk. Both attribute writers print to file number 1, so the caller must have that file open
' before calling them; each section is a bracketed Attr_symbol_n header followed by LC, TH, TW,
' VI, TP, AT, AP, AV and AJ lines. SaveAs asks for a file name, puts it into the type combo box
' and hands off to SaveFiles. SaveFiles checks the panel, project path and name, and writes the
' .pty file first. Only when that succeeds does it write the SIF, MSB, TYP and bitmap outputs and
' update the type list, with the Wait flag and wait cursor set around the writing.
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the elevation labels for the frame, its stacked add-ons, each placed tile, the top
    ''' trim and the type name, all at the ELEV_PN-255 locator. i numbers the sections from 1
    ''' consecutively across every group, while s suffixes the AT tag, so the frame gets plain ITEXT
    ''' and each later label gets ITEXT1, ITEXT2 and so on; e.g. a frame with one stack and two
    ''' outside tiles gives sections 1 to 4 tagged ITEXT, ITEXT1, ITEXT2, ITEXT3.
    ''' </summary>
    Private Sub WriteAttribute_ELE(TheSymbol As Integer)

        Dim i As Integer = 1
        Dim s As Integer = 0
        Dim strCC As String = "ITEXT"
        Dim LC_Tile As String = "ELEV_PN-255"

        ' With no visible main panel, panel 1 is labelled as the frame and panel 2, when visible,
        ' as its single stack; otherwise panel 0 is the frame and panels 1 to StackOnCount are its
        ' stacks.
        If cPanel(0).Visible = False Or cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then
            PrintLine(1, "")
            PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
            PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
            PrintLine(1, "TH=5")                               'Text Height
            PrintLine(1, "TW=0.5")                                  'Text Width
            PrintLine(1, "VI=1")
            ' The label sits at half the frame height using floating division, so a height string
            ' of 85 gives y 42.5 and 84 gives 42; pHeightSTR must hold a number or CInt throws.
            PrintLine(1, "TP=-2," & (CInt(cPanel(1).pHeightSTR) / 2).ToString & ",0")
            PrintLine(1, "AT=" & strCC)
            PrintLine(1, "AP=Frame Partnumber")
            PrintLine(1, "AV=" & cPanel(1).PartNumber)
            PrintLine(1, "AJ=MR")

            If cPanel(2).Visible Then
                s = s + 1
                i = i + 1
                PrintLine(1, "")
                PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
                PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
                PrintLine(1, "TH=5")                               'Text Height
                PrintLine(1, "TW=0.5")                                  'Text Width
                PrintLine(1, "VI=1")
                ' The stack label sits 7.25 above the whole-number result of AddOnIPZ; e.g. a
                ' result of 40 gives y 47.25.
                PrintLine(1, "TP=-2," & (CInt(AddOnIPZ(False, True, False, False)) + 7.25).ToString & ",0")
                PrintLine(1, "AT=" & strCC & s.ToString)
                PrintLine(1, "AP=Stack")
                PrintLine(1, "AV=" & cPanel(2).PartNumber)
                PrintLine(1, "AJ=MR")
            End If

        Else

            PrintLine(1, "")
            PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
            PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
            PrintLine(1, "TH=5")                               'Text Height
            PrintLine(1, "TW=0.5")                                  'Text Width
            PrintLine(1, "VI=1")
            PrintLine(1, "TP=-2," & (CInt(cPanel(0).pHeightSTR) / 2).ToString & ",0")
            PrintLine(1, "AT=" & strCC)
            PrintLine(1, "AP=Frame Partnumber")
            PrintLine(1, "AV=" & cPanel(0).PartNumber)
            PrintLine(1, "AJ=MR")

            If cPanel(0).StackOnCount > 0 Then

                ' Stacks are read from cPanel(1) onward, so StackOnCount must not exceed the
                ' filled panel slots; a count of 0 skips the loop.
                For j As Integer = 1 To cPanel(0).StackOnCount

                    s = s + 1
                    i = i + 1
                    PrintLine(1, "")
                    PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
                    PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")
                    ' Only the first stack calls AddOnIPZ with its first flag set; later stacks
                    ' use the second flag, the same call the no-main-panel branch makes.
                    If j = 1 Then
                        PrintLine(1, "TP=-2," & (CInt(AddOnIPZ(True, False, False, False)) + 7.25).ToString & ",0")
                        PrintLine(1, "AT=" & strCC & s.ToString)
                    Else
                        PrintLine(1, "TP=-2," & (CInt(AddOnIPZ(False, True, False, False)) + 7.25).ToString & ",0")
                        PrintLine(1, "AT=" & strCC & s.ToString)
                    End If
                    PrintLine(1, "AP=Stack")
                    PrintLine(1, "AV=" & cPanel(j).PartNumber)
                    PrintLine(1, "AJ=MR")

                Next

            End If

        End If

        'print tile attributes
        For N As Short = 0 To 14
            ' Outside tiles are written in a pass of their own before inside tiles, so all outside
            ' labels take the lower section numbers; all 15 slots 0 to 14 are checked and unplaced
            ' ones skipped.
            If cTile(N).Placed = True Then
                If cTile(N).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
                    i = i + 1
                    s = s + 1
                    PrintLine(1, "")
                    PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
                    PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")
                    ' Outside tile labels are centred (MC) at x 18 and inside ones at x 56, both
                    ' at the height ELEText_Y_Point gives for the slot.
                    PrintLine(1, "TP=18," & ELEText_Y_Point(N) & ",0")
                    PrintLine(1, "AT=" & strCC & s.ToString)
                    PrintLine(1, "AP=Element")
                    PrintLine(1, "AV=" & cTile(N).PartNumber)
                    PrintLine(1, "AJ=MC")
                End If
            End If
        Next

        For N As Short = 0 To 14
            If cTile(N).Placed = True Then
                If cTile(N).PanelLocation = TLEPAD.PanelLocations.PanelInside Then

                    ' For the glazed back tile types listed, the label shows the part number of
                    ' the tile on the opposite side; the copy is stored into cTile(N).PartNumber,
                    ' so it persists after this method returns.
                    If cTile(N).Type = TLEPAD.TileTypes.Glazed_Back Or cTile(N).Type = TLEPAD.TileTypes.Glazed_Corridor_Back Or
                            cTile(N).Type = TLEPAD.TileTypes.Double_Glazed_Back Or cTile(N).Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back Or
                            cTile(N).Type = TLEPAD.TileTypes.Architectural_Glazed_Back Or cTile(N).Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back Or
                            cTile(N).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back Or cTile(N).Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back Then
                        Dim T As Integer = mTileInfo.FindTile_OppositeSide_Index(N)
                        ' A returned index of 100 is treated as no opposite tile, and the tile
                        ' keeps its own part number.
                        If T <> 100 Then cTile(N).PartNumber = cTile(T).PartNumber
                    End If

                    i = i + 1
                    s = s + 1
                    PrintLine(1, "")
                    PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
                    PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")
                    PrintLine(1, "TP=56," & ELEText_Y_Point(N).ToString & ",0")
                    PrintLine(1, "AT=" & strCC & s.ToString)
                    PrintLine(1, "AP=Element")
                    PrintLine(1, "AV=" & cTile(N).PartNumber)
                    PrintLine(1, "AJ=MC")
                End If
            End If
        Next

        'TOP TRIM
        If cPanel(0).TopTrim <> cTLEPanel.PanelTopTrim.N Then
            ' The top trim label, written only when a trim is set, sits 2 above the total panel
            ' height with bottom-centre justification; its section number follows the last tile
            ' label.
            i = i + 1
            s = s + 1
            PrintLine(1, "")
            PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
            PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
            PrintLine(1, "TH=5")                               'Text Height
            PrintLine(1, "TW=0.5")                                  'Text Width
            PrintLine(1, "VI=1")                                 '1=Visible,0=Invisible
            PrintLine(1, "TP=37," & (CInt(cPanel(0).pHeightTotalSTR) + 2).ToString & ",0")
            PrintLine(1, "AT=" & strCC & s.ToString)
            PrintLine(1, "AP=Top Trim")
            PrintLine(1, "AV=" & cPanel(0).TopTrimPartNumber)               'Attribute Value
            PrintLine(1, "AJ=BC")
        End If

        ' The type-name label is always written last, below the panel at y -6 with top-centre
        ' justification, so every output of this method ends with this section.
        i = i + 1
        s = s + 1
        PrintLine(1, "")
        PrintLine(1, "[Attr_" & TheSymbol & "_" & i.ToString & "]")
        PrintLine(1, "LC=" & LC_Tile)                              'Locator Name
        PrintLine(1, "TH=5")                               'Text Height
        PrintLine(1, "TW=0.5")                                  'Text Width
        PrintLine(1, "VI=1")
        PrintLine(1, "TP=37,-6,0")
        PrintLine(1, "AT=" & strCC & s.ToString)
        PrintLine(1, "AP=Type")
        PrintLine(1, "AV=" & strPanelTypeName)
        PrintLine(1, "AJ=TC")

    End Sub
    ''' <summary>
    ''' Writes a fixed set of symbol attribute sections: 13 when there is no visible main panel and
    ''' 17 otherwise. Section 3 uses the caller's 2D locator with larger hidden text, the last two
    ''' sections use the T1 and T2 locators and are visible, and every other section is a hidden,
    ''' small specattr entry.
    ''' </summary>
    Private Sub WriteAttribute(TheSymbol As Integer, LC_PanelBuilder_2D As String, iWidth As Double, Depth As Double)

        Dim strLocX As String
        Dim strLocY As String
        Dim strLocZ As String
        Dim strLoc As String
        Dim i As Short
        Dim LC_Name1 As String
        Dim LC_Name2 As String
        Dim LC_SpecAttr As String

        'Declare attributes
        LC_Name1 = "A-FURN-P-PNLS-T1-003"
        LC_Name2 = "A-FURN-P-PNLS-T2-003"
        LC_SpecAttr = "Specattr-003"

        If cPanel(0).Visible = False Or cPanel(0).Type = cTLEPanel.PanelTypes.PT_None Then


            ' In the add-on-only case the T1 and T2 labels fall at sections 12 and 13 rather than
            ' 16 and 17.
            For i = 1 To 13
                PrintLine(1, "")
                PrintLine(1, "[Attr_" & TheSymbol & "_" & i & "]")

                'printing attributes
                If i = 3 Then
                    PrintLine(1, "LC=" + LC_PanelBuilder_2D)                              'Locator Name
                    PrintLine(1, "TH=6")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=0")                                 '1=Visible,0=Invisible
                ElseIf i = 12 Then
                    PrintLine(1, "LC=" + LC_Name1)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")                                 '1=Visible,0=Invisible
                ElseIf i = 13 Then
                    PrintLine(1, "LC=" + LC_Name2)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")                                 '1=Visible,0=Invisible
                Else
                    PrintLine(1, "LC=" + LC_SpecAttr)                              'Locator Name
                    PrintLine(1, "TH=0.7171")                               'Text Height
                    PrintLine(1, "TW=0.625")                                  'Text Width
                    PrintLine(1, "VI=0")                                 '1=Visible,0=Invisible
                End If

                ' Coordinates default to 0 and TextPlacementLocation overwrites them by reference
                ' for section i; any it leaves unchanged print as 0, giving 0,0,0 when none are
                ' set.
                strLocX = "0"
                strLocY = "0"
                strLocZ = "0"
                TextPlacementLocation(i, iWidth, Depth, strLocX, strLocY, strLocZ)
                strLoc = Trim(strLocX) + "," + Trim(strLocY) + "," + Trim(strLocZ)
                PrintLine(1, "TP=" + strLoc)
                Dim strAT As String = ""
                Dim strAV As String = ""
                Dim strAP As String = ""
                Dim strAJ As String = ""
                ' The add-on-only lookup fills tag, prompt, value and justification by reference
                ' for section i, which are then printed in AT, AP, AV, AJ order.
                FindAttribute_AddoOnly(i, strAT, strAP, strAV, strAJ, iWidth)
                PrintLine(1, "AT=" + strAT)
                PrintLine(1, "AP=" + strAP)
                PrintLine(1, "AV=" + strAV)
                PrintLine(1, "AJ=" + strAJ)

            Next i

        Else

            For i = 1 To 17
                PrintLine(1, "")
                PrintLine(1, "[Attr_" & TheSymbol & "_" & i & "]")

                'printing attributes
                If i = 3 Then
                    PrintLine(1, "LC=" + LC_PanelBuilder_2D)                              'Locator Name
                    PrintLine(1, "TH=6")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=0")                                 '1=Visible,0=Invisible
                ElseIf i = 16 Then
                    PrintLine(1, "LC=" + LC_Name1)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")                                 '1=Visible,0=Invisible
                ElseIf i = 17 Then
                    PrintLine(1, "LC=" + LC_Name2)                              'Locator Name
                    PrintLine(1, "TH=5")                               'Text Height
                    PrintLine(1, "TW=0.5")                                  'Text Width
                    PrintLine(1, "VI=1")                                 '1=Visible,0=Invisible
                Else
                    PrintLine(1, "LC=" + LC_SpecAttr)                              'Locator Name
                    PrintLine(1, "TH=0.7171")                               'Text Height
                    PrintLine(1, "TW=0.625")                                  'Text Width
                    PrintLine(1, "VI=0")                                 '1=Visible,0=Invisible
                End If

                strLocX = "0"
                strLocY = "0"
                strLocZ = "0"
                TextPlacementLocation(i, iWidth, Depth, strLocX, strLocY, strLocZ)
                strLoc = Trim(strLocX) + "," + Trim(strLocY) + "," + Trim(strLocZ)
                PrintLine(1, "TP=" + strLoc)
                Dim strAT As String = ""
                Dim strAV As String = ""
                Dim strAP As String = ""
                Dim strAJ As String = ""
                ' With a main panel the full FindAttribute lookup is used instead, with the same
                ' by-reference contract.
                FindAttribute(i, strAT, strAP, strAV, strAJ, iWidth)
                PrintLine(1, "AT=" + strAT)
                PrintLine(1, "AP=" + strAP)
                PrintLine(1, "AV=" + strAV)
                PrintLine(1, "AJ=" + strAJ)

            Next i

        End If

    End Sub
    ''' <summary>
    ''' Returns True only for catalog TQL when some placed tile is Glazed or Double_Glazed at tile
    ''' height TH_15; the first match ends the scan, and any other catalog returns False without
    ''' checking tiles.
    ''' </summary>
    Private Function CheckWidth(iwidth As Double) As Boolean

        If CatalogCode = "TQL" Then
            For t As Integer = 0 To 14
                If cTile(t).Placed = True Then
                    Select Case cTile(t).Type
                        Case TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Glazed
                            If cTile(t).TileHeight = TLEPAD.TileHeights.TH_15 Then
                                Return True
                            End If
                    End Select
                End If
            Next
        End If

        Return False
    End Function
    ''' <summary>
    ''' Runs only when an outside panel is visible; cancelling the dialog, or having no visible
    ''' outside panel, leaves the function to return its default False, and otherwise the result is
    ''' that of SaveFiles.
    ''' </summary>
    Private Function SaveAs() As Boolean

        Dim tmpName As String

        If Outsidepanel(0).Visible Or Outsidepanel(1).Visible Then

            Dim SaveFileDialog1 As New SaveFileDialog
            Dim iFNP As Integer
            Dim strFNP As String
            ' Keeps the type name from before the dialog so a save under the same name can be
            ' flagged as a replacement.
            tmpName = strPanelTypeName

            With SaveFileDialog1
                .Title = "Save As"
                .Filter = "pty files (*.pty)|*.pty|All files (*.*)|*.*"
                .DefaultExt = "pty"
                .InitialDirectory = strTheProjectPath
                .FileName = strPanelTypeName + ".pty"
                If .ShowDialog = DialogResult.OK Then

                    ' InStrRev is 1-based and Substring is 0-based, so this skips the last
                    ' separator ("/" in Mono's dialog). For example "C:\P\ABC.pty" gives 5 and then "ABC.pty".
                    iFNP = InStrRev(.FileName.Replace("/", "\"), "\")
                    strFNP = .FileName.Substring(iFNP) 'This gives us the file name that was typed in the file dialog.
                    ' The combo box gets the typed file name, then its last four characters are
                    ' dropped, so ABC.pty leaves ABC; this expects the name to end in a
                    ' four-character extension such as the default .pty.
                    cboTypes.Text = strFNP
                    cboTypes.Text = cboTypes.Text.Substring(0, cboTypes.Text.Length() - 4)

                    ' When the name read back is unchanged, cmm is told to replace the existing
                    ' file; SaveFiles clears this flag again only after a successful save.
                    If strPanelTypeName = tmpName Then cmm.ReplaceExistingFile = True

                    If SaveFiles(False) Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            End With


        End If

    End Function
    ''' <summary>
    ''' The parameter shadows the form's own strPanelTypeName, so only the passed value is checked:
    ''' names over 20 characters or containing a space are rejected with a message, e.g. a
    ''' 20-character name passes and PANEL A fails.
    ''' </summary>
    Private Function isValidTypeName(ByVal strPanelTypeName As String) As Boolean

        Dim isOK As Boolean = True
        Dim strPTName As String

        strPTName = strPanelTypeName

        If strPTName.Length > 20 Then
            isOK = False
        ElseIf InStr(strPTName, " ") > 0 Then
            isOK = False
        End If
        If Not isOK Then
            MsgBox("Panel Type name must have no space and no longer than 20 characters", MsgBoxStyle.Information, "  Invalid Panel Type Name")
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Validates the panel, project path and name, writes the .pty file, and only if that succeeds
    ''' writes the companion files and selects the type in the list. Imported skips name validation
    ''' and reformatting, taking strPanelTypeName as it stands.
    ''' </summary>
    Private Function SaveFiles(Optional Imported As Boolean = False) As Boolean

        ' Nothing is saved when both panel 0 and panel 1 have no type; this and the other early
        ' returns happen before the wait cursor is set, so they need no cleanup.
        If cPanel(0).Type = cTLEPanel.PanelTypes.PT_None And cPanel(1).Type = cTLEPanel.PanelTypes.PT_None Then
            Status_Text_Icon(Me.StatusBar, "There is currently no type to save.", Nothing, 0)
            Return False
        End If

        If strTheProjectPath = "" Then
            MsgBox("There is currently no project path set." + Chr(13) + "Save files are saved to the project directory, so can not continue.", vbExclamation + vbOKOnly, "  No Project Path Specified - Can Not Save")
            Return False
        End If

        If strPanelTypeName = "" Then
            MsgBox("Panel Type name cannot be empty.", MsgBoxStyle.Information + vbOKOnly, "  Invalid Panel Type Name")
            ' After the message, a numeric total height is offered as the type name by putting it
            ' in the combo box.
            If IsNumeric(lblTotalHeight.Text) Then
                cboTypes.Text = lblTotalHeight.Text
            End If
            Return False
        End If

        If Not Imported Then

            If isValidTypeName(strPanelTypeName) Then
                'Change the panel title to Part Number format
                strPanelTypeName = cmm.ReplacePanelTypeName(strPanelTypeName, STITLE)
                If strPanelTypeName = "" Then
                    strPanelTypeName = cboTypes.Text
                    Return False
                Else
                    cboTypes.Text = strPanelTypeName
                End If
            Else
                Return False
            End If

        End If

        Status_Text_Icon(Me.StatusBar, "Saving Files...", My.Resources.Button_Green, 0)


        ' Refresh makes the status text and wait cursor paint before the blocking file writes
        ' start.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()

        Wait = True

        ' The .pty file is written first and alone decides success; the other files are attempted
        ' only after it, and their outcomes do not change the result.
        Dim iSaved As Boolean = Save_PTY(strTheProjectPath + "\" + strPanelTypeName + ".pty", False)

        If iSaved Then

            Save_SIF(strTheSIFFiles_Dir)
            Save_MSB(strThe3DSym_Dir + "\" + strPanelTypeName + ".msb")

            ' The TYP file is skipped when the panel is flattened.
            If boolFlattened = False Then Save_TYP(strTheSIFFiles_Dir)
            SavePanelBMP(strTheSIFFiles_Dir & "\" & strPanelTypeName)

            Dim F As String, Index As Integer

            F = strPanelTypeName & ".pty"
            With lstTypesList
                ' ListBox.FindString matches by case-insensitive prefix, so an existing item
                ' beginning with the name prevents a duplicate add; the loop then clears the
                ' current selection before the found item is selected.
                If .FindString(F) < 0 Then .Items.Add(F)
                For Index = 0 To lstTypesList.Items.Count - 1
                    If .SelectedIndex = Index Then .SetSelected(Index, False)
                Next Index
                .SelectedIndex = .FindString(F)
            End With

            newType = False
            Status_Text_Icon(Me.StatusBar, "File Saved.", Nothing, 0)
            If typeChanged = True Then typeChanged = False

            SaveFiles = True
            cmm.ReplaceExistingFile = False
        Else

            Status_Text_Icon(Me.StatusBar, "File not saved.", Nothing, 0)

            SaveFiles = False

        End If

        ' This final block runs whether or not the .pty write succeeded, restoring the tab, cursor
        ' and Wait flag; clearing AcceptButton leaves the form with no button that Enter triggers.
        C1DockingTab.SelectedTab = c1dtpPanelTypes
        Me.AcceptButton = Nothing
        Me.Cursor = Cursors.Default
        Wait = False

    End Function

End Class
