' Saves a panel type to disk from the panel builder form. SaveAs asks the user for a .pty name and
' passes control to SaveFiles, which checks the name and project path, writes the PTY file and,
' only if that works, the SIF, MSB, TYP and bitmap files, then lists and selects the saved type.
' TYP writing rebuilds the shared typeItem structure from the cTile and cPanel arrays through
' LoadElementTypes, which turns each inside and outside level into a tile item, a "~" null item or
' "^" filler items. cmm.ReplaceExistingFile, set by SaveAs and cleared after a successful save,
' decides whether KillExistingFile first deletes older width files.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports TALVELIO.v8.TDIPAD
Imports System.Runtime.InteropServices

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'FOR TYPE STRUCTURE....

    Private Function SaveAs() As Boolean


        ' Nothing is saved unless the first outside panel is shown. The result is also False when
        ' the dialog is cancelled, because no value is assigned on that path.
        If Outsidepanel(0).Visible Then

            Dim SaveFileDialog1 As New SaveFileDialog

            Dim sSaveFileName As String
            Dim start As Integer
            ' sSaveFileName keeps the type name from before the dialog, so the later comparison
            ' can tell whether strPanelTypeName changed after cboTypes.Text was set.
            sSaveFileName = strPanelTypeName
            With SaveFileDialog1
                .Title = "Save As"
                .Filter = "pty files (*.pty)|*.pty|All files (*.*)|*.*"
                .DefaultExt = "pty"
                .InitialDirectory = strTheProjectPath
                ' The dialog opens in the project folder with the current type name proposed.
                .FileName = strPanelTypeName & ".pty"

                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' InStrRev is 1-based and Substring is 0-based, so Substring(start) begins
                    ' just after the last "\" (or "/"). For example, "C:\p\A.pty" gives 4, then "A.pty",
                    ' then "A" once the last four characters are cut. The cut happens whatever the
                    ' extension is.
                    start = InStrRev(.FileName.Replace("/", "\"), "\")
                    cboTypes.Text = .FileName.Substring(start)
                    cboTypes.Text = cboTypes.Text.Substring(0, cboTypes.Text.Length - 4)

                    ' The names are equal only if strPanelTypeName did not change after the combo
                    ' text was set. In that case KillExistingFile may delete this type's older
                    ' width files before the new ones are written.
                    If strPanelTypeName = sSaveFileName Then
                        'This is an already existing PTY file being saved as.....typeItem Is ok.
                        cmm.ReplaceExistingFile = True
                    End If
                    ' SaveAs returns exactly what SaveFiles returns.
                    If SaveFiles() Then
                        SaveAs = True
                    Else
                        SaveAs = False
                    End If
                End If

            End With

        Else
            'Nothing to save
            SaveAs = False
        End If

    End Function
    ''' <summary>
    ''' Validates the name and path, then writes every file for the current type. The return value
    ''' reflects only whether the PTY file was written; the results of Save_SIF, Save_MSB, Save_TYP
    ''' and SavePanelBMP are not checked. With Imported True, the length and project-path checks are
    ''' skipped, but an empty name still stops the save.
    ''' </summary>
    Private Function SaveFiles(Optional Imported As Boolean = False) As Boolean
        Dim OriginalText As String
        Dim NameOK As Boolean

        ' Kept so that a rejected name can be put back into the combo box.
        OriginalText = cboTypes.Text

        NameOK = True
        'Before saving file...check if it needs to have a name first....

        If strPanelTypeName = "" Then
            SaveFiles = False
            Exit Function
        End If
        If Not Imported Then
            Dim l As Integer

            l = strPanelTypeName.Length
            ' A name of 21 or more characters is refused; exactly 20 characters passes.
            If l > 20 Then
                NameOK = False
            End If

            If NameOK = False Then
                MsgBox("Panel Type name must no longer than 20 characters", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "  Invalid Panel Type Name")
                cboTypes.Text = OriginalText
                SaveFiles = False
                Exit Function
            End If

            ' The PTY path is built from strTheProjectPath, so an empty project path stops the
            ' save here.
            If strTheProjectPath = "" Then
                MsgBox("There is currently no project path set." & vbCr & "Save files are saved to the project directory, so can not continue.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "  No Project Path Specified - Can Not Save")
                SaveFiles = False
                Exit Function
            End If
        End If

        ' The status text, wait cursor and Wait flag are set only after every check passes, so the
        ' early exits above have nothing to undo. Both outcomes below restore the cursor and clear
        ' Wait.
        Status_Text_Icon("Saving Files.......", My.Resources.Button_Green)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()

        Wait = True


        Dim strSaveAsName As String

        ' The PTY file goes to the project folder as the type name plus ".pty". The other files
        ' are written only when this call succeeds.
        If Save_PTY(strTheProjectPath & "\" & strPanelTypeName & ".pty") Then

            Save_SIF(strTheSIFFiles_Dir)
            Save_MSB(strThe3DSym_Dir & "\" & strPanelTypeName & ".msb")
            If Not boolFlattened Then
                'We will not save a TYP file for Flattened Panel....
                Save_TYP(strTheSIFFiles_Dir)
            End If

            ' SavePanelBMP receives a path without an extension.
            SavePanelBMP(strTheSIFFiles_Dir & "\" & strPanelTypeName)

            strSaveAsName = strPanelTypeName & ".pty"

            With lstTypesList
                Dim idx As Integer
                ' ListBox.FindString matches the first item that starts with the text, ignoring
                ' case. An entry that differs only in case therefore counts as already present.
                If .FindString(strSaveAsName) < 0 Then
                    'ONLY ADD IF IT IS NOT IN THE LIST ALREADY
                    .Items.Add(strSaveAsName)
                End If
                ' Clears whichever item is currently selected before the saved entry is selected
                ' below.
                For idx = 0 To lstTypesList.Items.Count - 1
                    If .SelectedIndex = idx Then
                        .SetSelected(idx, False)
                    End If
                Next

                ' FindString is run again because the item may have just been added.
                .SelectedIndex = .FindString(strSaveAsName)
            End With

            newType = False
            Status_Text_Icon("File Saved", Nothing)
            If typeChanged Then
                typeChanged = False
            End If

            SaveFiles = True
            ' The replace flag is cleared only after a successful save. On failure it keeps
            ' whatever value SaveAs gave it.
            cmm.ReplaceExistingFile = False
        Else
            Status_Text_Icon("File not saved.", Nothing)
            SaveFiles = False
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

        Wait = False

        ' AcceptButton is cleared on both outcomes, so Enter no longer triggers a default button
        ' on the form.
        AcceptButton = Nothing
    End Function
    ''' <summary>
    ''' Gives the tile height used for an empty level's null item. Levels 1 and 4 both map to TH_6,
    ''' and any level outside 1 to 6 gets the enum's zero value.
    ''' </summary>
    Private Function TheLevelHeight(ByVal L As Integer) As TileHeights

        If L = 1 Then
            TheLevelHeight = TileHeights.TH_6
        ElseIf L = 2 Then
            TheLevelHeight = TileHeights.TH_22
        ElseIf L = 3 Then
            TheLevelHeight = TileHeights.TH_7
        ElseIf L = 4 Then
            TheLevelHeight = TileHeights.TH_6
        ElseIf L = 5 Then
            TheLevelHeight = TileHeights.TH_9
        ElseIf L = 6 Then
            TheLevelHeight = TileHeights.TH_15
        Else
            TheLevelHeight = CType(0, TileHeights)
        End If

    End Function
    ''' <summary>
    ''' Handles each level from 1 up to the count set by the panel height. For each level it adds
    ''' entries for the inside tile and then the outside tile. Real tiles use their own
    ''' PanelLocation, while null items use location 1 for inside and 0 for outside. Save_TYP sorts
    ''' the entries afterwards.
    ''' </summary>
    Private Sub LoadElementTypes()
        Dim i, LevelCount As Integer

        ' PH_29 gives 2 levels, PH_42 gives 4, PH_51 gives 5 and PH_66 gives 6. Any other height
        ' leaves LevelCount at 0, and then only the add-on entry can be written.
        Select Case cPanel(0).pHeight
            Case cTDIPanel.PanelHeights.PH_29
                LevelCount = 2
            Case cTDIPanel.PanelHeights.PH_42
                LevelCount = 4
            Case cTDIPanel.PanelHeights.PH_51
                LevelCount = 5
            Case cTDIPanel.PanelHeights.PH_66
                LevelCount = 6
        End Select
        For i = 1 To LevelCount


            With cTile(intTileInside(i))
                If TileOn_InsideLevel(i) Then
                    ' A level that is switched on but has no found, placed or imported tile adds
                    ' no entry at all.
                    If boolFoundInside(i) AndAlso (.Placed Or .Imported) Then
                        ' Glazed back tiles are written as "< >" with type "None" and get no
                        ' filler entries.
                        If .Type = TileTypes.SingleGlazed_BK Or .Type = TileTypes.DoubleGlazed_BK Then
                            typeItem.LoadItemType(intTileInside(i), "< >", "None", .VeritcalPosition, .PanelLocation, .HeightSTR, True, False, False)
                        Else
                            'LEVEL CORRECT OUTSIDE....
                            LoadPlaceHoldItem(intTileInside(i), i)
                            ' Every "xx" is removed from the part number, matched
                            ' case-sensitively. The height text comes from ItemHeight. For an
                            ' inside tile, the "^" fillers are added before the tile's own entry.
                            typeItem.LoadItemType(intTileInside(i), Replace(.PartNumber, "xx", "", , , vbBinaryCompare), ConvertTileType_TT_STR(.Type, TileHeights.TH_0), .VeritcalPosition, .PanelLocation, ItemHeight(i, .TileHeight), False, False, .Specials.special)
                        End If
                    End If

                Else
                    'Load Nulls
                    If i = 1 Then
                        ' On level 1, a null item is written only for the flush and convertible
                        ' wall and glass-inset types; other types get none on this level.
                        If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                            typeItem.LoadItemType(intTileInside(i), "~", "None", i - 1, 1, ConvertTileHeight_TH_STR(TheLevelHeight(i)), True, False, False)
                        End If
                    Else
                        If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                            typeItem.LoadItemType(intTileInside(i), "~", "None", i - 1, 1, ConvertTileHeight_TH_STR(TheLevelHeight(i)), True, False, False)
                        Else
                            ' Null items sit at vertical position i-1 for those four types and i-2
                            ' for the rest. For example, level 3 of another type gives position 1,
                            ' with the height text of TheLevelHeight(3), which is TH_7.
                            typeItem.LoadItemType(intTileInside(i), "~", "None", i - 2, 1, ConvertTileHeight_TH_STR(TheLevelHeight(i)), True, False, False)
                        End If
                    End If
                End If
            End With

            With cTile(intTileOutside(i))
                If TileOn_OutsideLevel(i) Then
                    If boolFoundOutside(i) AndAlso (.Placed Or .Imported) Then
                        ' Works the same as the inside tile, but glazed backs are not treated
                        ' separately and the fillers are added after the tile's entry.
                        typeItem.LoadItemType(intTileOutside(i), Replace(.PartNumber, "xx", "", , , vbBinaryCompare), ConvertTileType_TT_STR(.Type, TileHeights.TH_0), .VeritcalPosition, .PanelLocation, ItemHeight(i, .TileHeight), False, False, .Specials.special)
                        'LEVEL CORRECT OUTSIDE....
                        LoadPlaceHoldItem(intTileOutside(i), i)
                    End If

                Else
                    'Load Nulls
                    If i = 1 Then
                        If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                            typeItem.LoadItemType(intTileOutside(i), "~", "None", i - 1, 0, ConvertTileHeight_TH_STR(TheLevelHeight(i)), True, False, False)
                        End If
                    Else
                        If cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_Wall Or cPanel(0).Type = cTDIPanel.PanelTypes.Convertible_Panel_GlassInset Or cPanel(0).Type = cTDIPanel.PanelTypes.Flush_Panel_GlassInset Then
                            typeItem.LoadItemType(intTileOutside(i), "~", "None", i - 1, 0, ConvertTileHeight_TH_STR(TheLevelHeight(i)), True, False, False)
                        Else
                            typeItem.LoadItemType(intTileOutside(i), "~", "None", i - 2, 0, ConvertTileHeight_TH_STR(TheLevelHeight(i)), True, False, False)
                        End If
                    End If
                End If
            End With
        Next

        ' When add-ons are stacked, one "Panel Add-On" entry is added at the position from
        ' FindTheTopLevel with location 2. It uses cPanel(1)'s part number without its last two
        ' characters.
        If cPanel(0).StackOnCount > 0 Then
            'SLILIVERPREVIOUS
            typeItem.LoadItemType(1, cPanel(1).PartNumber.Substring(0, cPanel(1).PartNumber.Length - 2), "Panel Add-On", FindTheTopLevel(), 2, cPanel(1).pHeightSTR, False, True, False)
        End If
    End Sub
    ''' <summary>
    ''' Returns the add-on's vertical position: 1 for PH_29, 3 for PH_42, 4 for PH_51 and 5 for
    ''' PH_66. One more is added for any type other than the two elevated types. For example, a
    ''' PH_42 flush panel gives 4; an unmatched height gives 0, or 1 when the panel is not elevated.
    ''' </summary>
    Private Function FindTheTopLevel() As Integer
        Select Case cPanel(0).pHeight
            Case cTDIPanel.PanelHeights.PH_29
                FindTheTopLevel = 1
            Case cTDIPanel.PanelHeights.PH_42
                FindTheTopLevel = 3
            Case cTDIPanel.PanelHeights.PH_51
                FindTheTopLevel = 4
            Case cTDIPanel.PanelHeights.PH_66
                FindTheTopLevel = 5
        End Select
        If Not cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_Wall And Not cPanel(0).Type = cTDIPanel.PanelTypes.Elevated_Panel_GlassInset Then
            'Add one..........because of the 1 inch floor drop........
            FindTheTopLevel += 1
        End If
    End Function
    ''' <summary>
    ''' Turns a placed tile's height into text, in some cases depending on its level. TH_13 gives
    ''' "6" only on level 4 and otherwise falls through to ConvertTileHeight_TH_STR, as do unlisted
    ''' heights. For example, TH_22 on level 5 gives "9", and LoadPlaceHoldItem adds "6" and "7"
    ''' fillers above it, which together make 22. TH_24 on level 6 gives "15", plus a "9" filler.
    ''' </summary>
    Private Function ItemHeight(ByVal Level As Integer, ByVal H As TileHeights) As String
        Select Case H
            Case TileHeights.TH_13
                If Level = 4 Then
                    ItemHeight = "6"
                    Exit Function
                End If
            Case TileHeights.TH_15
                If Level = 6 Then
                    ItemHeight = "15"
                Else
                    ItemHeight = "9"
                End If
                Exit Function
            Case TileHeights.TH_21
                ItemHeight = "21"
                Exit Function
            Case TileHeights.TH_22
                If Level = 5 Then
                    ItemHeight = "9"
                    Exit Function
                Else
                    ItemHeight = "22"
                    Exit Function
                End If
            Case TileHeights.TH_24
                ItemHeight = "15"
                Exit Function
            Case TileHeights.TH_28
                ItemHeight = "22"
                Exit Function
            Case TileHeights.TH_27
                ItemHeight = "21"
                Exit Function
            Case TileHeights.TH_30
                ItemHeight = "15"
                Exit Function
            Case TileHeights.TH_35
                ItemHeight = "13"
                Exit Function
            Case TileHeights.TH_37
                ItemHeight = "15"
                Exit Function
            Case TileHeights.TH_41
                ItemHeight = "13"
                Exit Function
        End Select

        ItemHeight = ConvertTileHeight_TH_STR(H)
    End Function

    ''' <summary>
    ''' LevelCount receives the caller's level number i, not the panel's level count. Each matching
    ''' case adds one to four "^" filler entries at positions 1, 2, 3 or 4 below the tile's
    ''' VeritcalPosition, each with a fixed height text. TH_41 matches on any level. Height and
    ''' level pairs that are not listed add nothing.
    ''' </summary>
    Private Sub LoadPlaceHoldItem(ByVal index As Integer, ByVal LevelCount As Integer)

        With cTile(index)

            If .TileHeight = TileHeights.TH_13 And LevelCount = 4 Then
                'FIX FOR THE 4 LEVEL PANEL, WHERE PART NUMBER 422613 LEAVES AN OPENING AT THE TOP LEVEL.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "7", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_15 And LevelCount = 5 Then
                'FIX FOR THE 4 LEVEL PANEL, WHERE PART NUMBER 422615 LEAVES AN OPENING AT THE TOP LEVEL.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_27 And LevelCount = 2 Then
                'FIX FOR THE 4 LEVEL PANEL, WHERE PART NUMBER 422627 LEAVES AN OPENING AT THE TOP LEVEL.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_35 And LevelCount = 4 Then
                'FIX FOR BOTTOM UP TRAY MODULES A4UD.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "7", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 3, .PanelLocation, "22", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_41 Then
                'FIX FOR A4UD.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "7", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 3, .PanelLocation, "22", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 4, .PanelLocation, "6", True, False, False)
            ' For example, TH_22 on level 5 at vertical position 4 adds a "6" filler at position 3
            ' and a "7" filler at position 2.
            ElseIf .TileHeight = TileHeights.TH_22 And LevelCount = 5 Then
                'FIX FOR 6 LEVEL PANEL, WHERE PART NUMBER 422622 LEAVES AN OPENING AT THE TOP TWO LEVEL.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "7", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_24 And LevelCount = 6 Then
                'FIX FOR 6 LEVEL PANEL, WHERE PART NUMBER 422624 LEAVES AN OPENING AT THE TOP LEVEL
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "9", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_28 And LevelCount = 2 Then
                'FIX FOR 2 LEVEL PANEL, WHERE PART NUMBER 422628 LEAVES AN OPENING AT THE TOP LEVEL.
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "6", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_30 And LevelCount = 6 Then
                'FIX FOR 6 LEVEL PANEL, WHERE PART NUMBER 422630 LEAVES AN OPENING AT TOP TWO LEVEL
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "9", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "6", True, False, False)
            ElseIf .TileHeight = TileHeights.TH_37 And LevelCount = 6 Then
                'FIX FOR 6 LEVEL PANEL, WHERE PART NUMBER 422637 LEAVES AN OPENING AT TOP THREE LEVEL
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 1, .PanelLocation, "9", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 2, .PanelLocation, "6", True, False, False)
                typeItem.LoadItemType(index, "^", "Above Element", .VeritcalPosition - 3, .PanelLocation, "7", True, False, False)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Deletes this type's older files at each standard width from 24 to 96 in steps of 6 (13
    ''' widths, named width, type name, extension), and then the special-width file. Files are
    ''' deleted only when cmm.ReplaceExistingFile is set. The returned path is the last one built:
    ''' the special-width path when MakeSpecial is true, otherwise the width-96 path. Save_TYP uses
    ''' this value for the special-width file.
    ''' </summary>
    Private Function KillExistingFile(filepath As String, fileType As String) As String
        Dim strSpecialWidth As String
        Dim WidthCount As Integer
        Dim ExistingFilePath As String
        'NEED TO CHECK FOR EXISTING FILES AND KILL THEM FIRST....IF NO REPLACE EXISTING FILES...
        ExistingFilePath = filepath
        strSpecialWidth = makeSpecialWidth()
        For WidthCount = 24 To 96 Step 6
            ExistingFilePath = filepath & "\" & WidthCount & strPanelTypeName & fileType
            ' And evaluates both sides, so File.Exists still runs when replacing is off; no file
            ' is deleted in that case.
            If System.IO.File.Exists(ExistingFilePath) And cmm.ReplaceExistingFile Then
                Kill(ExistingFilePath)
            End If
        Next
        If MakeSpecial() Then
            ExistingFilePath = filepath & "\" & strSpecialWidth & strPanelTypeName & fileType
            If System.IO.File.Exists(ExistingFilePath) And cmm.ReplaceExistingFile Then
                'Only kill special TYP file if it exists....
                Kill(ExistingFilePath)
            End If
        End If
        Return (ExistingFilePath)
    End Function

    Private Function Save_TYP(ByVal filePath As String) As Boolean
        Dim WidthCount As Integer, stPath As String, anyFailed As Boolean

        'SAVE TYP FILES
        Dim nFile As Integer


        ' One file number is taken once and reused for every width. It is closed after each pass
        ' and in the handler.
        nFile = FreeFile()
        Try
            stPath = ""
            stPath = KillExistingFile(filePath, ".typ")
            ' The count and SL counter are reset before LoadElementTypes fills typeItem from the
            ' current tiles. The structure is built and sorted once, then written for every width.
            typeItem.itemTypeCount = -1
            typeItem.SLCounter = typeItem.FindSLCounter()

            'FILL TYPE STRUCTURE WITH ALL PANEL DATA
            LoadElementTypes() 'has to be gotten for every Width file.
            typeItem.SortItemTypeStructure()
            ' If no width passes WidthOK, the result is never set and stays False.
            If Not MakeSpecial() Then
                For WidthCount = 24 To 96 Step 6
                    If WidthOK(WidthCount) Then
                        stPath = filePath & "\" & WidthCount & strPanelTypeName & ".typ"
                        'This is the save path.
                        ' Save_TYP is False if any accepted width's file failed to write.
                        If Not Save_TYP_Parts(nFile, stPath, WidthCount, CatalogCode) Then anyFailed = True
                        Save_TYP = Not anyFailed
                    End If
                    FileClose(nFile)

                Next

            Else
                ' The special file uses the path returned by KillExistingFile, the width from
                ' makeSpecialWidth and the catalog code "SPC" in place of CatalogCode.
                Save_TYP = Save_TYP_Parts(nFile, stPath, CInt(makeSpecialWidth()), "SPC")
                FileClose(nFile)
            End If

        Catch ex As Exception
            ' Any exception closes the file number, shows the message and the full exception text,
            ' and returns False.
            FileClose(nFile)
            MsgBox(ex.Message & vbCr & ex.ToString, vbInformation + vbOKOnly, "Save TYP File")
            Return False
        End Try

    End Function

End Class
