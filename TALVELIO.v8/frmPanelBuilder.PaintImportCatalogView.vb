' Draws dimension guides on the design panel, imports panel types, and keeps the completion icons
' for catalog options up to date. The database import opens a file through a data module and lets
' the importing dialog pick types. It then reads the shared selection arrays (ImportPanelTypeName,
' ImportPanelTypeIndex) and the row arrays (PanelFrameData, PanelElementData, PanelAddOnData). For
' each chosen type it clears the form, rebuilds frame, top trim, tiles and add-ons, and saves. The
' project import does the same from a folder of .pty files. Both imports hold the wait cursor and
' the Wait flag until the loop ends.
Option Explicit On

Imports System.IO
Imports SelreBex.v8
Imports TALVELIO.v8.cTDIPanel

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws in pnlDesign pixel coordinates. Each Y value adds pnlType.Top to a child control's
    ''' Top, which moves the control's position from pnlType into the space this panel draws in.
    ''' </summary>
    Private Sub pnlDesign_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlDesign.Paint
        Dim penBlue As New System.Drawing.Pen(Color.DarkBlue, 1)
        Dim brushBlue As Brush = Brushes.DarkBlue
        Dim g = e.Graphics
        ' The dashed line at y=176 and its label appear only in the design view, so the height
        ' guide is left out of print previews.
        If PrintPreview = False Then
            Dim pn As New Pen(Color.DeepSkyBlue, 1)
            pn.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(pn, 0, 176, 290, 176)
            g.DrawString("Max Height 66""", New Font("Arial", 8), Brushes.DeepSkyBlue, 10, 144)
        End If


        If Outsidepanel(0).Visible = True Then
            Dim opt_InFloor_Y, opt_TopTile_Y, WN_4X, WN_12X, WN_6X As Integer
            ' The in-floor reference sits 84 pixels above the raceway's bottom edge. For example,
            ' a raceway bottom of 200 with pnlType.Top 10 gives 126.
            opt_InFloor_Y = OutsidePanel_raceway.Bottom - 84 + pnlType.Top
            opt_TopTile_Y = Outsidepanel(0).Top + pnlType.Top
            ' WN_6X is the bottom edge of outside panel 0, and WN_12X adds the raceway height
            ' below it. For example, Top 40, pnlType.Top 10, Height 100 and raceway height 30 give
            ' opt_TopTile_Y 50, WN_6X 150 and WN_12X 180.
            WN_4X = OutsidePanel_raceway.Height
            WN_6X = opt_TopTile_Y + Outsidepanel(0).Height
            WN_12X = WN_6X + WN_4X
            Dim str As String = "6"""

            ' These two ticks and the "6" label mark the span from the panel bottom (WN_6X) down
            ' to the raceway bottom (WN_12X).
            g.DrawLine(penBlue, 24, WN_6X + 4, 24, WN_6X)
            g.DrawLine(penBlue, 18, WN_6X, 34, WN_6X)
            g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, WN_6X + 4)
            g.DrawLine(penBlue, 24, WN_12X - 4, 24, WN_12X)
            g.DrawLine(penBlue, 18, WN_12X, 34, WN_12X)


            ' Window panel types get two dimensions: the full height at x=5, and the height less
            ' the 6 at x=24 next to it.
            If cPanel(0).Type = PanelTypes.Elevated_FH_Window_DG Or cPanel(0).Type = PanelTypes.Elevated_FH_Window_SG Or cPanel(0).Type = PanelTypes.Flush_FH_Window_DG Or cPanel(0).Type = PanelTypes.Flush_FH_Window_SG Then
                str = ConvertPanelHeight_PH_STR(cPanel(0).pHeight) & """"
                ' Each dimension line is split 6 pixels either side of the panel's midpoint so the
                ' label fits in the gap. With Height 100 the line stops at +44 and starts again at
                ' +56.
                g.DrawLine(penBlue, 5, opt_TopTile_Y, 5, opt_TopTile_Y + CInt(Outsidepanel(0).Height / 2 - 6))
                g.DrawLine(penBlue, 5, opt_TopTile_Y + CInt(Outsidepanel(0).Height / 2 + 6), 5, WN_12X)
                g.DrawString(str, New Font("Arial", 6.75), brushBlue, 1, opt_TopTile_Y + CInt(Outsidepanel(0).Height / 2 - 6))
                g.DrawLine(penBlue, 1, WN_12X, 34, WN_12X)
                g.DrawLine(penBlue, 1, opt_TopTile_Y, 34, opt_TopTile_Y)


                ' CInt needs the converted height text to be numeric. For example, "42" yields the
                ' label 36", which is the full height minus the 6 drawn for the raceway.
                str = CInt(ConvertPanelHeight_PH_STR(cPanel(0).pHeight)) - 6 & """"
                g.DrawLine(penBlue, 24, opt_TopTile_Y, 24, opt_TopTile_Y + CInt(Outsidepanel(0).Height / 2 - 6))
                g.DrawLine(penBlue, 24, opt_TopTile_Y + CInt(Outsidepanel(0).Height / 2 + 6), 24, WN_6X)
                g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, opt_TopTile_Y + CInt(Outsidepanel(0).Height / 2 - 6))


            ElseIf Outsidepanel(0).Visible = True Then
                ' dist is half of the panel height plus 18, stored as an Integer. Height 100 gives
                ' 59, so the overall dimension is drawn inward from both ends, stopping 5 pixels
                ' short of dist to leave room for the label.
                Dim dist As Integer = (Outsidepanel(0).Height + 18) / 2
                str = ConvertPanelHeight_PH_STR(cPanel(0).pHeight) & """"
                g.DrawLine(penBlue, 5, opt_TopTile_Y, 5, opt_TopTile_Y + dist - 5)
                g.DrawLine(penBlue, 1, opt_TopTile_Y, 34, opt_TopTile_Y)
                g.DrawString(str, New Font("Arial", 6.75), brushBlue, 1, opt_TopTile_Y + dist - 5)
                g.DrawLine(penBlue, 1, WN_12X, 34, WN_12X)
                g.DrawLine(penBlue, 5, WN_12X, 5, WN_12X - dist + 5)


                ' Every non-window panel gets a fixed 22 segment. One part runs 29 pixels down
                ' from the in-floor mark and the other 29 pixels up from the panel bottom.
                str = "22"""

                g.DrawLine(penBlue, 24, opt_InFloor_Y, 24, opt_InFloor_Y + 29)
                g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, opt_InFloor_Y + 29)
                g.DrawLine(penBlue, 24, WN_6X, 24, WN_6X - 29)

                ' Only the PH_29 height omits the tick at the in-floor mark. None of the
                ' height-specific segments below are drawn for it.
                If cPanel(0).pHeight <> PanelHeights.PH_29 Then
                    g.DrawLine(penBlue, 18, opt_InFloor_Y, 34, opt_InFloor_Y)
                End If

                ' Heights 42, 51 and 66 each add a second labelled segment above or at the
                ' in-floor mark, with a fixed length and label per height. Any other height gets
                ' none.
                If cPanel(0).pHeight = PanelHeights.PH_42 Then
                    str = "13"""
                    g.DrawLine(penBlue, 24, opt_InFloor_Y, 24, opt_InFloor_Y - 16)
                    g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, opt_InFloor_Y - 26)
                    g.DrawLine(penBlue, 24, opt_InFloor_Y - 39, 24, opt_InFloor_Y - 26)
                ElseIf cPanel(0).pHeight = PanelHeights.PH_51 Then
                    str = "22"""
                    g.DrawLine(penBlue, 24, opt_TopTile_Y, 24, opt_TopTile_Y + 28)
                    g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, opt_TopTile_Y + 28)
                    g.DrawLine(penBlue, 24, opt_TopTile_Y + 38, 24, opt_InFloor_Y)
                ElseIf cPanel(0).pHeight = PanelHeights.PH_66 Then
                    str = "37"""
                    g.DrawLine(penBlue, 24, opt_TopTile_Y, 24, opt_TopTile_Y + 53)
                    g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, opt_TopTile_Y + 53)
                    g.DrawLine(penBlue, 24, opt_TopTile_Y + 63, 24, opt_InFloor_Y - 3)
                End If
            End If

            ' A stacked second panel gets a single height dimension, centred on that panel and
            ' split around its label.
            If Outsidepanel(1).Visible = True Then
                Dim opt_TopTile_Y2 As Integer
                opt_TopTile_Y2 = Outsidepanel(1).Top + pnlType.Top
                str = ConvertPanelHeight_PH_STR(cPanel(1).pHeight) & """"
                g.DrawLine(penBlue, 18, opt_TopTile_Y2, 34, opt_TopTile_Y2)
                g.DrawLine(penBlue, 24, opt_TopTile_Y2, 24, opt_TopTile_Y2 + CInt(Outsidepanel(1).Height / 2 - 4))
                g.DrawString(str, New Font("Arial", 6.75), brushBlue, 18, opt_TopTile_Y2 + CInt(Outsidepanel(1).Height / 2 - 4))
                g.DrawLine(penBlue, 24, opt_TopTile_Y2 + CInt(Outsidepanel(1).Height / 2 + 5), 24, opt_TopTile_Y2 + Outsidepanel(1).Height)
            End If
        End If
        ' Only the pen created here is disposed. brushBlue comes from the shared Brushes
        ' collection and must not be disposed.
        penBlue.Dispose()
    End Sub
    ''' <summary>
    ''' The colour option preview is shown only once the top trim has at least one option turned on.
    ''' Otherwise the hover clears the tooltip and asks for a right click.
    ''' </summary>
    Private Sub picTopTrimOption_MouseHover(sender As Object, e As System.EventArgs) Handles picTopTrimOption.MouseHover
        If cPanel(0).TopTrimON_Counter > 0 Then
            ShowPanelColorOption(0, sender, lblToptrim.Text, True)
            Status_Text_Icon("Right click for changing options.", Nothing)
        Else
            Status_Text_Icon("Option incomplete. Right click for Options.", Nothing)
            SetToolTips(sender, "", "", ToolTipIcon.None)
        End If

    End Sub
    ''' <summary>
    ''' Row r of PanelAddOnData holds the frame code in column 1 and the height text in column 2.
    ''' The code picks a double-glazed or single-glazed window add-on for cPanel(0) and passes
    ''' AddOn_Added the index of the matching height.
    ''' </summary>
    Private Sub ImportingAddOnFrame(ByVal r As Integer)
        Dim strFrame As String
        Dim strHeight As String
        strFrame = PanelAddOnData(1, r)
        strHeight = Trim(PanelAddOnData(2, r))
        ' Rows without a frame code are skipped. A frame code that contains neither window marker
        ' also adds nothing.
        If strFrame Is Nothing Then Exit Sub
        ' InStr matches the marker anywhere in the frame code, not only as the whole value.
        If InStr(strFrame, "UNPWDN") > 0 Then
            ' The heights "09", "13", "15", "22" and "24" map to AddOn_Added indexes 0 to 4 in
            ' that order. Heights must be zero-padded, so "9" does not match "09".
            If strHeight = "09" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_9, PanelTypes.AddOn_Window_DG)
                AddOn_Added(0)
            ElseIf strHeight = "13" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_13, PanelTypes.AddOn_Window_DG)
                AddOn_Added(1)
            ElseIf strHeight = "15" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_15, PanelTypes.AddOn_Window_DG)
                AddOn_Added(2)
            ElseIf strHeight = "22" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_22, PanelTypes.AddOn_Window_DG)
                AddOn_Added(3)
            ElseIf strHeight = "24" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_24, PanelTypes.AddOn_Window_DG)
                AddOn_Added(4)
            Else
                cPanel(0).AddOn_Add(PanelHeights.PH_37, PanelTypes.AddOn_Window_DG)
                AddOn_Added(5)
            End If
        ElseIf InStr(strFrame, "UNPWSN") > 0 Then
            If strHeight = "09" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_9, PanelTypes.AddOn_Window_SG)
                AddOn_Added(0)
            ElseIf strHeight = "13" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_13, PanelTypes.AddOn_Window_SG)
                AddOn_Added(1)
            ElseIf strHeight = "15" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_15, PanelTypes.AddOn_Window_SG)
                AddOn_Added(2)
            ElseIf strHeight = "22" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_22, PanelTypes.AddOn_Window_SG)
                AddOn_Added(3)
            ElseIf strHeight = "24" Then
                cPanel(0).AddOn_Add(PanelHeights.PH_24, PanelTypes.AddOn_Window_SG)
                AddOn_Added(4)
            Else
                cPanel(0).AddOn_Add(PanelHeights.PH_37, PanelTypes.AddOn_Window_SG)
                AddOn_Added(5)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Imports panel types from a database file. Every selected type is rebuilt from scratch and
    ''' saved before the next one is processed, so the form ends up showing the last imported type.
    ''' </summary>
    Private Sub mnuImport_Express_Click(sender As Object, e As System.EventArgs) Handles mnuImport_Express.Click
        Try
            Dim imFile As String
            imFile = FileOpenDialog("mdb", "Open mdb file for importing panel types", "mdb files (*. mdb) |*.mdb|All files (*.*)|*.*", strTheMDBPath, False)
            If imFile <> "" Then
                ImportPanelType = ImportInfo.Xpress
                ' The chosen path only needs to contain ".mdb". Otherwise importFileName is
                ' cleared and nothing is imported.
                If InStrRev(imFile, ".mdb") > 0 Then
                    importFileName = imFile
                    Dim t As Integer
                    ' InStrRev is 1-based, so Substring(0, t - 1) keeps the folder without its
                    ' trailing backslash. For example, "C:\Data\x.mdb" gives t = 8 and "C:\Data".
                    t = InStrRev(importFileName, "\")
                    strTheMDBPath = importFileName.Substring(0, t - 1)
                    Dim filename As String = importFileName
                    ' Open the data module
                    cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(filename)
                    dsPanelTypes = cXpressPanelTypeData.DataModule.GetPanelTypes

                    ' The selection dialog opens only when the panelTypes table has rows. An empty
                    ' file ends the import with a message.
                    If tableRows("panelTypes") > 0 Then
                        Dim frm As New frmImporting
                        frm.ShowDialog()
                    Else
                        MsgBox("No panel type found in file - '" & importFileName & "'", MsgBoxStyle.Critical, "Importing panel types")
                        Exit Sub
                    End If
                    ' The selection is read after the dialog closes. Cancel is reset here so the
                    ' next import does not start out cancelled.
                    If ImportPanelTypeIndex < 0 Or Cancel Then
                        Cancel = False
                        Exit Sub
                    End If
                    Status_Text_Icon("Importing panel type...", My.Resources.Button_Green)
                    Me.Cursor = Cursors.WaitCursor
                    Wait = True
                    Dim rowTile As Integer = tableRows("TypeElements")
                    Dim rowAddOn As Integer = tableRows("AddOnPanels")
                    ' The selected name at position p is compared with the frame row at the same
                    ' position p. This relies on ImportPanelTypeName and PanelFrameData using the
                    ' same row order, and only matching positions are imported.
                    For p As Integer = 0 To ImportPanelTypeIndex
                        If ImportPanelTypeName(p) = PanelFrameData(0, p) Then
                            ClearAll()
                            ' If a frame import fails, Exit Try skips all remaining types and the
                            ' icon updates. The cursor and Wait reset after End Try still run.
                            If Not ImportingPanelFrame(p) Then
                                ClearAll()
                                Exit Try
                            End If
                            ImportingPanelFrameOptions(p)
                            ' An option counter of zero means nothing was chosen for that part, so
                            ' it is flagged incomplete straight after its import.
                            If cPanel(0).FrameON_Counter = 0 Then IncompleteOptions(True, 0)
                            ImportingToptrimOptions(p)
                            If cPanel(0).TopTrimON_Counter = 0 Then IncompleteOptions(False, 0)
                            ' Tiles are cleared before the element rows are scanned. Every element
                            ' row whose name in column 0 matches this type is imported.
                            ClearAllTiles()
                            For r As Integer = 0 To rowTile - 1
                                If ImportPanelTypeName(p) = PanelElementData(0, r) Then
                                    ImportingElementType(r)
                                End If
                            Next

                            ' Base frame info and the option label are set after the tiles and
                            ' before any add-ons are stacked onto cPanel(0).
                            SetBaseFrameInfo(cPanel(0).Type, True, False)
                            SetPanelOptionLabel()
                            If rowAddOn > 0 Then
                                For l As Integer = 0 To rowAddOn - 1
                                    If ImportPanelTypeName(p) = PanelAddOnData(0, l) Then
                                        ImportingAddOnFrame(l)
                                        ImportingAddOnPanelOptions(p, l)
                                        ' cPanel(0).StackOnCount is used as the index of the
                                        ' add-on just stacked, so only that add-on's frame options
                                        ' are checked.
                                        If cPanel(cPanel(0).StackOnCount).FrameON_Counter = 0 Then IncompleteOptions(True, cPanel(0).StackOnCount)
                                    End If
                                Next
                            End If
                            ' Only tiles flagged as imported are snapped to their panel location
                            ' and checked for options. The flag is cleared on all 12 tiles so the
                            ' next type starts without stale flags.
                            For j As Integer = 0 To 11
                                With cTile(j)
                                    If .Imported = True Then
                                        If .TileON_Counter = 0 Then IncompleteOptions_Tile(j)
                                        SnapTileIntoPlace(j, .PanelLocation)
                                        ' The four window tile types also need their glazing back
                                        ' placed after snapping.
                                        If .Type = TDIPAD.TileTypes.WindowDoubleD_UNEWDR Or .Type = TDIPAD.TileTypes.WindowDoubleL_UNELWD Or .Type = TDIPAD.TileTypes.WindowSingleD_UNEWSR Or .Type = TDIPAD.TileTypes.WindowSingleL_UNELWS Then
                                            PlaceGlazeOpenBack(j)
                                        End If
                                    End If
                                    .Imported = False
                                End With
                            Next
                            ' Each type is saved inside the loop, because the next matching type
                            ' starts with ClearAll.
                            SaveFiles(True)
                            cboTypes.Text = strPanelTypeName
                            txtPanelTypeDescription.Text = cPanel(0).TypeDescription
                        End If
                    Next
                    ' These checks run once after the loop, so they reflect whichever type was
                    ' imported last.
                    If cPanel(0).Type = PanelTypes.Elevated_Panel_Wall Then
                        TABG_14.Checked = True
                    ElseIf cPanel(0).Type = PanelTypes.Flush_Panel_Wall Then
                        TABG_14.Checked = True
                    End If
                    If cPanel(0).TopTrimON_Counter > 0 And cPanel(0).TopTrimOptionComplete = True Then
                        picTopTrimOption.Image = My.Resources.Complete
                    Else
                        picTopTrimOption.Image = My.Resources.Incomplete
                    End If
                    ' Index 0 is the main outside panel and index 1 the stacked one. Each icon is
                    ' complete only when its frame options are on and marked complete.
                    For k As Integer = 0 To 1
                        If cPanel(k).FrameON_Counter > 0 And cPanel(k).Complete = True Then
                            outsidePic(k).Image = My.Resources.Complete
                        Else
                            outsidePic(k).Image = My.Resources.Incomplete
                        End If
                    Next

                Else
                    importFileName = Nothing
                End If
            End If
        Catch ex As Exception
            ' Any exception is shown with its full text. Control then falls through to restore the
            ' cursor and Wait.
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Importing panel type")
        End Try
        Me.Cursor = Cursors.Default
        Wait = False
    End Sub

    ''' <summary>
    ''' Imports .pty files from a project folder. tmFolder is Static, so the browser reopens at the
    ''' last folder picked and uses strTheProjectPath only on the first call.
    ''' </summary>
    Private Sub mnuImportProjectPTY_Click(sender As Object, e As System.EventArgs) Handles mnuImport_Project.Click
        Static tmFolder As String
        If tmFolder = "" Then
            tmFolder = cmm.BrowseForProjectFolder("Importing Panel Type...", strTheProjectPath)
        Else
            tmFolder = cmm.BrowseForProjectFolder("Importing Panel Type...", tmFolder)
        End If
        ' An empty string is taken as a cancelled folder browse, and the import stops.
        If tmFolder = "" Then Exit Sub
        Dim files() As String
        files = Directory.GetFiles(tmFolder)
        Dim f As Integer
        Dim tmpFileName As String
        Dim c As Integer = -1

        For f = 0 To files.Length - 1
            tmpFileName = Path.GetFileName(files(f))
            ' A file counts when its last four characters equal ".pty". For example, "Wall.pty"
            ' adds "Wall" to PanelTypeName, which grows by one entry with each match.
            If tmpFileName.Length >= 4 AndAlso tmpFileName.Substring(tmpFileName.Length - 4, 4) = ".pty" Then
                c = c + 1
                ReDim Preserve PanelTypeName(c)
                PanelTypeName(c) = tmpFileName.Substring(0, (tmpFileName.Length - 4))
            End If
        Next
        ' c stays -1 when no file matched, so the dialog is never shown for an empty folder.
        If c = -1 Then
            MsgBox("There are no panel type files in the selected folder." & vbCr &
                   vbCr &
                   "Please select a project folder.",
                  MsgBoxStyle.Exclamation, "Importing panel type")
            Exit Sub
        End If
        ImportPanelType = ImportInfo.ProjectPty
        Dim frm As New frmImporting
        frm.ShowDialog()
        Status_Text_Icon("Importing panel type from " & tmFolder, My.Resources.Button_Green)
        Me.Cursor = Cursors.WaitCursor
        Wait = True
        ' Blank selection entries are skipped. SaveFiles runs even when Load_PTY returns False,
        ' while the panel picture is refreshed only on success.
        For i As Integer = 0 To ImportPanelTypeIndex
            If ImportPanelTypeName(i) <> "" Then
                ClearAll()
                If Load_PTY(tmFolder & "\" & ImportPanelTypeName(i) & ".pty") Then
                    PicturePanelType()
                End If
                SaveFiles(True)
            End If
        Next
        ' The shared selection and name arrays are reset so that a later import starts empty.
        ImportPanelTypeIndex = -1
        ImportPanelTypeName = Nothing
        PanelTypeName = Nothing
        Status_Text_Icon("", Nothing)
        Me.Cursor = Cursors.Default
        Wait = False
    End Sub

    ''' <summary>
    ''' Returns the picked path, or "" when the dialog is closed any way other than OK.
    ''' </summary>
    Private Function FileDialog(ByVal defExt As String, ByVal Title As String, ByVal Filter As String, ByVal initialDir As String) As String
        Dim OpenFile As New OpenFileDialog
        OpenFile.DefaultExt = defExt
        OpenFile.Title = Title
        OpenFile.FileName = ""
        OpenFile.Filter = Filter
        OpenFile.InitialDirectory = initialDir
        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileDialog = OpenFile.FileName
        Else
            FileDialog = ""
        End If
    End Function

    ''' <summary>
    ''' Reads the file line by line and returns True at the first line that is exactly "GR=TYPES".
    ''' An empty file, or one without that line, gives False.
    ''' </summary>
    Private Function TypeExist(ByVal tmpfile As String) As Boolean
        Dim strline As String
        Dim objReader As New StreamReader(tmpfile)
        Do While objReader.EndOfStream = False
            strline = objReader.ReadLine
            If strline = "GR=TYPES" Then Return True
        Loop
        Return False
    End Function


    ''' <summary>
    ''' For the listed panel types the first pass returns at w = 24, because 24 is also in the
    ''' window width list, so the result is "24". Any other type runs through widths 24 to 60
    ''' without a match and gets "".
    ''' </summary>
    Private Function WidthOK_Panel(ByVal tp As PanelTypes) As String
        Dim w As Integer = 24
        Do
            Select Case tp
                Case PanelTypes.Flush_Panel_Wall, PanelTypes.Elevated_Panel_Wall, PanelTypes.Convertible_Panel_Wall, PanelTypes.Convertible_Panel_GlassInset, PanelTypes.Flush_Panel_GlassInset, PanelTypes.Elevated_Panel_GlassInset
                    Return w.ToString
                Case PanelTypes.Flush_FH_Window_DG, PanelTypes.Flush_FH_Window_SG, PanelTypes.Elevated_FH_Window_DG, PanelTypes.Elevated_FH_Window_SG
                    Select Case w
                        Case 24, 30, 36, 42, 48, 54, 60
                            Return w.ToString
                        Case Else
                            Return ""
                    End Select
            End Select
            w = w + 1
        Loop Until w > 60
        Return ""
    End Function

    ''' <summary>
    ''' Returns the first width from 24 to 60 that WidthOK accepts, or 0 when none does.
    ''' </summary>
    Private Function CheckWidthOK() As Integer
        Dim w As Integer = 24
        Do
            If WidthOK(w) Then
                Return w
            End If
            w = w + 1
        Loop Until w > 60
        Return 0
    End Function
    ''' <summary>
    ''' When CatalogView is True, the icon is refreshed from the option counters. When False, the
    ''' part is marked incomplete. TopTrimOption chooses whether the top trim icon or outside panel
    ''' index is affected.
    ''' </summary>
    Private Sub CatalogView_Panel(ByVal index As Integer, Optional ByVal CatalogView As Boolean = True, Optional ByVal Edition As Boolean = False)
        If CatalogView = True Then
            If TopTrimOption = True Then
                ' When the top trim is None, its icon is left as it was.
                If cPanel(0).TopTrim <> cTDIPanel.TopTrims.None Then
                    If cPanel(0).TopTrimON_Counter > 0 Then
                        If cPanel(0).TopTrimOptionComplete = True Then
                            picTopTrimOption.Image = My.Resources.Complete
                        Else
                            picTopTrimOption.Image = My.Resources.Incomplete
                        End If
                    Else
                        ' With no options turned on, the completion flag is forced to False so a
                        ' stale "complete" cannot survive.
                        cPanel(0).TopTrimOptionComplete = False
                        picTopTrimOption.Image = My.Resources.Incomplete
                    End If
                End If
            Else
                If cPanel(index).FrameON_Counter > 0 Then
                    If cPanel(index).Complete = True Then
                        outsidePic(index).Image = My.Resources.Complete
                    Else
                        outsidePic(index).Image = My.Resources.Incomplete
                    End If
                Else
                    cPanel(index).Complete = False
                    outsidePic(index).Image = My.Resources.Incomplete
                End If
            End If
        Else
            If TopTrimOption = True Then
                IncompleteOptions(False, 0)
                picTopTrimOption.Image = My.Resources.Incomplete
            Else
                IncompleteOptions(True, index)
                cPanel(index).Complete = False
                outsidePic(index).Image = My.Resources.Incomplete
            End If
        End If
    End Sub
    Private Sub mnuCatalogView_Panel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCatalogView_Panel.Click
        ' TopTrimOption is reset after the call, so the next catalog view targets the outside
        ' panels unless the flag is set again.
        CatalogView_Panel(selectedPanelIndex, True, True)
        TopTrimOption = False
    End Sub

    Private Sub mnuCatalogView_Tile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCatalogView_Tile.Click
        ' The second argument tells the catalog reader whether the current tile already has
        ' options turned on.
        If cTile(IntcurrentTile).TileON_Counter > 0 Then
            RunCatalogReader_Tile(IntcurrentTile, True)
        Else
            RunCatalogReader_Tile(IntcurrentTile, False)
        End If
        ' If the tile still has no options after the reader returns, it is marked incomplete.
        If cTile(IntcurrentTile).TileON_Counter <= 0 Then cTile(IntcurrentTile).Complete = False
    End Sub
    ''' <summary>
    ''' Sets Ctrl_Insert to match whether the point is valid, shows the matching status text and
    ''' icon, and returns one of two custom cursors.
    ''' </summary>
    Private Function InsertStatus(ByVal goodPoint As Boolean) As Cursor
        If goodPoint = False Then
            Ctrl_Insert = False
            Status_Text_Icon("Cannot insert tile.", My.Resources.Button_Red)
            Return cCursors.customCursors(5)
        Else
            Ctrl_Insert = True
            Status_Text_Icon("Click to insert tile.", My.Resources.Button_Green)
            Return cCursors.customCursors(7)
        End If
    End Function
    ''' <summary>
    ''' Records which tile is captured. The index and the flag are both set here.
    ''' </summary>
    Sub CaptureTile(ByVal Index As Integer)
        Captured_Index = Index
        Captured = True
    End Sub

End Class
