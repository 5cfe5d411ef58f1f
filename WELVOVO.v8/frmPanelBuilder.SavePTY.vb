' Writes the panel builder's current panel, tile and color setup to a sectioned key=value text
' file and works out stacking levels for the base and add-on panels. Save_PTY first settles the
' target path and the overwrite question through cmm. It then writes the [PanelBuilder Info],
' [Panels], [Tiles] and [Color] sections in that order through VB file number 1, closing that
' number on both success and error. All of this reads form-level state: cPanel, cTile,
' Insidepanel, ColorColor and ColorText. FindAddOnTopLevel builds on the base level from
' FindBaseTopLevel, and Placeholder writes a fixed ITEM block to whatever file number the caller
' has open.
Option Strict Off
Option Explicit On
Imports SelreBex.v8

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Private Declarations"

#End Region
#Region "Functions and Procedures"
    ''' <summary>
    ''' Returns True once the file has been fully written, or passes back SaveAs's result when the
    ''' user chooses not to overwrite. It returns False for an empty path, a declined overwrite or
    ''' any exception.
    ''' </summary>
    Private Function Save_PTY(ByVal ptyFilePath As String, Optional ByVal Imported As Boolean = False) As Boolean
        Try

            ' x walks the color slots, n walks the panel and tile slots, and y walks the per-level
            ' Gtable counters inside them.
            Dim x, n As Short
            Dim y As Integer

            'If ptyFilePath is blank, then we'll need to errorout
            If ptyFilePath = "" Then
                ' An empty path ends the save before any file is opened or deleted, so nothing on
                ' disk changes.
                MsgBox("No file path specified to save to.", MsgBoxStyle.Exclamation, "  No Save Path Specified")

                Me.Cursor = System.Windows.Forms.Cursors.Default
                Return False
            End If

            ' If ReplaceExistingFile is already set, the related files for strPanelTypeName are
            ' deleted without asking. Otherwise a file already at ptyFilePath (Dir$ returns ""
            ' when nothing matches) leads to a confirmation prompt.
            If cmm.ReplaceExistingFile Then
                'IF file selected then check to see that it is okay to overwrite the file.
                cmm.DeleteFiles(strPanelTypeName, strTheProjectPath, strThe3DSym_Dir, strTheSIFFiles_Dir)
            ElseIf Dir$(ptyFilePath) <> "" Then
                'This means that a file exists and is not read-only
                If cmm.ConfirmFileOverwrite(strPanelTypeName, STITLE) = True Then
                    ' After the user confirms, ReplaceExistingFile is read again. When set, the
                    ' old files are deleted and the save continues here; when not set, SaveAs
                    ' takes over and this method writes nothing.
                    If cmm.ReplaceExistingFile Then
                        cmm.DeleteFiles(strPanelTypeName, strTheProjectPath, strThe3DSym_Dir, strTheSIFFiles_Dir)
                    Else
                        'NOT Over-write File 0= No
                        If SaveAs() Then
                            Return True
                        Else
                            Return False
                        End If
                    End If
                Else
                    ' Declining the overwrite clears typeChanged and abandons the save with the
                    ' cursor restored.
                    typeChanged = False
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Return False
                End If
            End If

            ' The wait cursor and the Refresh call come before writing, so the form repaints over
            ' any dialog that was just closed.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Refresh() 'So objects update after different dialog boxes
            Status_Text_Icon(StatusBar, "Saving PTY File...", My.Resources.Button_Green, 0)

            'First close file
            FileClose(1)
            'Then open it
            FileOpen(1, ptyFilePath, OpenMode.Output)

            'First print out Panel Builder Info
            'Then Selrilia Pty Info
            PrintLine(1, "[PanelBuilder Info]")
            ' File number 1 was closed and then reopened for Output just above, which creates or
            ' truncates the file. Each PrintLine adds one line, and values are joined with "&", so
            ' Booleans appear as True/False and enums as their numbers.
            PrintLine(1, "Name=ProjectPanel for Selrilia Leverage")
            PrintLine(1, "Version=" & strVersion)
            PrintLine(1, "Location=" & Reflection.Assembly.GetExecutingAssembly.Location)
            PrintLine(1, "INI Location=" & strPathINI)
            PrintLine(1, "Panel Type=" & strPanelTypeName)

            ' Top trim settings are taken only from the base panel cPanel(0), and their counter
            ' keys carry the "0_" prefix.
            With cPanel(0)
                PrintLine(1, "Panel Type Description=" & .TypeDescription)
                PrintLine(1, "")

                PrintLine(1, "[Panels]")
                PrintLine(1, "Base Height=" & lblBaseHeight.Text)
                PrintLine(1, "Total Height=" & lblTotalHeight.Text)
                PrintLine(1, "Total Stack Height=" & lblAddOnHeight.Text)
                PrintLine(1, "CatalogCode=" & CatalogCode)
                ' The six Top Trim Special detail lines are written only when this flag is True,
                ' so a reader must check this key before expecting them.
                PrintLine(1, "Top Trim Special=" & .SpecialTopTrim.special)
                If .SpecialTopTrim.special Then
                    PrintLine(1, "Top Trim Special Width=" & .SpecialTopTrim.sWidth)
                    PrintLine(1, "Top Trim Special PartDesc=" & .SpecialTopTrim.sPartDescription)
                    PrintLine(1, "Top Trim Special ReportNote=" & .SpecialTopTrim.sReportNote)
                    PrintLine(1, "Top Trim Special SifNote=" & .SpecialTopTrim.sSIFNote)
                    PrintLine(1, "Top Trim Special ListPrice=" & .SpecialTopTrim.sListPrice)
                    PrintLine(1, "Top Trim Special CustomerRequest=" & .SpecialTopTrim.sPartnumber)
                End If
                PrintLine(1, "Top Trim=" & .TopTrim)
                ' Trim option counters are written only when a top trim other than N is chosen.
                If .TopTrim <> cTLEPanel.PanelTopTrim.N Then
                    PrintLine(1, 0 & "_trON_Complete=" & .TopTrimOptionComplete.ToString)
                    PrintLine(1, 0 & "_trON_Counter=" & .TopTrimON_Counter.ToString)
                    PrintLine(1, 0 & "_trGtable_Counter=" & .TopTrim_Gtable_Counter.ToString)
                    If .TopTrim_Gtable_Counter > 0 Then
                        ' Writes one line per Gtable level, numbered from 1. For example, a
                        ' counter of 2 gives "0_1_trON_G_Counter=..." and
                        ' "0_2_trON_G_Counter=...".
                        For y = 1 To .TopTrim_Gtable_Counter
                            PrintLine(1, 0 & "_" & y & "_trON_G_Counter=" & .TopTrimON_Level(y).ToString)
                        Next
                    End If
                End If
            End With

            ' Covers four panel slots, 0 to 3. The Visible line is written for every slot, but the
            ' remaining keys only for visible ones, each prefixed with its slot number, for
            ' example "2_pType=".
            For n = 0 To 3 'Base, Overhead and two additions
                With cPanel(n)
                    PrintLine(1, n & "_Visible=" & Insidepanel(n).Visible)
                    'basically if not named then it won't apply the changes to the Panel below
                    If Insidepanel(n).Visible Then
                        PrintLine(1, n & "_pHeightSTR=" & .pHeightSTR) 'Still saved so Pty can be imported into Access
                        PrintLine(1, n & "_pType=" & .Type)
                        ' ColorTranslator.ToOle stores the color as an OLE color integer rather
                        ' than a name, so it can be read back as a number.
                        PrintLine(1, n & "_pColor=" & ColorTranslator.ToOle(.PanelColor))
                        PrintLine(1, n & "_pColor_ACAD=" & .PanelACADColor)
                        PrintLine(1, n & "_pPartNumber=" & .PartNumber)
                        PrintLine(1, n & "_pFlattened=" & .Flattened)
                        PrintLine(1, n & "_Special=" & .Special.special)
                        If .Special.special Then
                            PrintLine(1, n & "_Special Width=" & .Special.sWidth)
                            PrintLine(1, n & "_PartDesc=" & .Special.sPartDescription)
                            PrintLine(1, n & "_ReportNote=" & .Special.sReportNote)
                            PrintLine(1, n & "_Special SifNote=" & .Special.sSIFNote)
                            PrintLine(1, n & "_Special ListPrice=" & .Special.sListPrice)
                            PrintLine(1, n & "_Special CustomerRequest=" & .Special.sPartnumber)
                        End If
                        PrintLine(1, n & "_pFrameStyle=" & .panelFrameStyle)
                        PrintLine(1, n & "_pComplete=" & .Complete)
                        PrintLine(1, n & "_pONCounter=" & .FrameON_Counter)
                        PrintLine(1, n & "_pGtableCounter=" & .GTable_Counter)
                        ' As with the top trim, one "n_y_pONGtableCounter" line is written per
                        ' level 1..GTable_Counter, and none when the counter is zero.
                        If .GTable_Counter > 0 Then
                            For y = 1 To .GTable_Counter
                                PrintLine(1, n & "_" & y & "_pONGtableCounter=" & .FrameON_Level(y).ToString)
                            Next
                        End If
                        'Comment out if Lugano Desks at a later time
                        If n = 0 AndAlso .Type = cTLEPanel.PanelTypes.Door Then
                            PrintLine(1, n & "_pDoorSwingRight=" & .DoorSwingRight)
                            PrintLine(1, n & "_pDoorHandle=" & .DoorHandle)
                        End If

                    End If
                End With


            Next n
            PrintLine(1, "")
            PrintLine(1, "[Tiles]")
            ' Covers fifteen tile slots, 0 to 14. A tile gets keys only if it is placed and is not
            ' one of the glazed back types listed below, so skipped slots leave no lines at all.
            For n = 0 To 14
                With (cTile(n))
                    If .Placed Then
                        If Not ((.Type = TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) Or (.Type = TLEPAD.TileTypes.Architectural_Glazed_Back) Or (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Back) Or (.Type = TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) Or (.Type = TLEPAD.TileTypes.Double_Glazed_Back) Or (.Type = TLEPAD.TileTypes.Double_Glaze_Corridor_Back) Or (.Type = TLEPAD.TileTypes.Glazed_Back) Or (.Type = TLEPAD.TileTypes.Glazed_Corridor_Back)) Then
                            PrintLine(1, "Tile_" & n & "_tPlaced=" & .Placed)
                            PrintLine(1, "Tile_" & n & "_tSpecial=" & .Specials.special)
                            ' Unlike the panel specials, the tile special detail fields are
                            ' written whether or not tSpecial is True.
                            PrintLine(1, "Tile_" & n & "_tSpecialWidth=" & .Specials.sWidth)
                            PrintLine(1, "Tile_" & n & "_tSpecialCustomerRequest=" & .Specials.sPartnumber)
                            PrintLine(1, "Tile_" & n & "_tSpecialListPrice =" & .Specials.sListPrice)
                            PrintLine(1, "Tile_" & n & "_tSpecialPartDescription=" & .Specials.sPartDescription)
                            PrintLine(1, "Tile_" & n & "_tSpecialSIFNote=" & .Specials.sSIFNote)
                            PrintLine(1, "Tile_" & n & "_tSpecialReportNote =" & .Specials.sReportNote)
                            PrintLine(1, "Tile_" & n & "_tStackOnLevel=" & .StackOnLevel)
                            PrintLine(1, "Tile_" & n & "_tColor=" & ColorTranslator.ToOle(.ButtonColor))
                            PrintLine(1, "Tile_" & n & "_tColor_ACAD=" & .ACADColor)
                            PrintLine(1, "Tile_" & n & "_tHeightSTR=" & .HeightSTR)
                            PrintLine(1, "Tile_" & n & "_tLevel=" & .Level)
                            PrintLine(1, "Tile_" & n & "_tLocationSTR=" & .PanelLocation)
                            PrintLine(1, "Tile_" & n & "_tPartNumber=" & .PartNumber)
                            PrintLine(1, "Tile_" & n & "_tType=" & .Type)
                            PrintLine(1, "Tile_" & n & "_tPattern=" & .Patterns)
                            PrintLine(1, "Tile_" & n & "_tFinish=" & .FinishStyle)
                            PrintLine(1, "Tile_" & n & "_tFrameStyle=" & .TileFrameStyle)
                            PrintLine(1, "Tile_" & n & "_tIntPowerCnfg=" & .InterationalPowerConfiguration)
                            PrintLine(1, "Tile_" & n & "_tPowerCnfg=" & .PowerConfiguration)
                            PrintLine(1, "Tile_" & n & "_tPowerLocation=" & .PowerLocation)
                            PrintLine(1, "Tile_" & n & "_tGlazingFinish=" & .GlazingFinish)
                            PrintLine(1, "Tile_" & n & "_tVerticalPosition=" & .VeritcalPosition)
                            PrintLine(1, "Tile_" & n & "_tWhiteBoardOptions=" & .WhiteBoardOption)
                            PrintLine(1, "Tile_" & n & "_tONCounter=" & .TileON_Counter)
                            PrintLine(1, "Tile_" & n & "_tGtableCounter=" & .GTable_Counter)
                            If .GTable_Counter > 0 Then
                                For y = 1 To .GTable_Counter
                                    ' One "Tile_n_y_tONGtableCounter" line is written per Gtable
                                    ' level. tComplete is written after these, as the last key of
                                    ' the tile.
                                    PrintLine(1, "Tile_" & n & "_" & y & "_tONGtableCounter=" & .TileON_Level(y))
                                Next

                            End If
                            PrintLine(1, "Tile_" & n & "_tComplete=" & .Complete)
                        End If
                    End If
                End With
            Next n


            PrintLine(1, "")
            PrintLine(1, "[Color]")
            ' Color slots 1 to 10 are saved, each as an OLE color integer and its text; slot 0 is
            ' not written.
            For x = 1 To 10
                PrintLine(1, "Color_" & x & "_Color=" & ColorTranslator.ToOle(ColorColor(x)))
                PrintLine(1, "Color_" & x & "_Text=" & ColorText(x))
            Next x
            'Close Pty file
            FileClose(1)

            ' These updates run only after FileClose, so the status bar reports the save only once
            ' the file is complete.
            lstTypesList.Refresh()

            Status_Text_Icon(StatusBar, "PTY file has been saved.", Nothing, 0)

            stbPN.Text = ""

            Return True
        Catch ex As Exception
            ' The message shows both the error text and the full exception. File number 1 is
            ' closed so the handle is not left open, but any lines written before the error stay
            ' in the file.
            MsgBox(ex.Message & vbCr & ex.ToString, MsgBoxStyle.Information, "Save Pty File")
            FileClose(1)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Starts from the base panel's top level and adds one level for each visible panel from
    ''' StartLevel through A. Example: a Segmented 42 base gives 2, and with panels 1 and 2 visible,
    ''' A=2 returns 4.
    ''' </summary>
    Private Function FindAddOnTopLevel(ByVal A As Integer) As Integer
        'Finds the top level of all the add-on panels

        Dim i, LevelZero As Integer
        Dim StartLevel As Integer

        LevelZero = FindBaseTopLevel()
        ' With no base type, counting starts at slot 2 and slot 1 is skipped. FindBaseTopLevel
        ' returns 0 in that case, so A=3 with panels 2 and 3 visible returns 2.
        If cPanel(0).Type <> cTLEPanel.PanelTypes.None Then
            StartLevel = 1
        Else
            StartLevel = 2
        End If

        For i = StartLevel To A
            If cPanel(i).Visible Then LevelZero = LevelZero + 1
        Next i

        FindAddOnTopLevel = LevelZero
    End Function
    ''' <summary>
    ''' Maps the base panel's type and height to a level count and adds one more when its frame
    ''' style is X. Example: Standard 36 gives 0, or 1 with an X frame.
    ''' </summary>
    Private Function FindBaseTopLevel() As Integer
        Dim Cnt As Integer
        ' Exit Function returns the Integer default of 0 here, before the X frame adjustment is
        ' applied.
        If cPanel(0).Type = cTLEPanel.PanelTypes.None Then
            Exit Function
        End If
        ' A type or height not listed in these cases leaves Cnt at 0, for example SegmentedRail at
        ' PH_30.
        Select Case cPanel(0).Type
            ' Semi_Segmented gives 2 at every height.
            Case cTLEPanel.PanelTypes.Semi_Segmented
                Cnt = 2
            Case cTLEPanel.PanelTypes.Standard
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36
                        Cnt = 0
                    Case cTLEPanel.PanelHeights.PH_42
                        Cnt = 1
                    Case cTLEPanel.PanelHeights.PH_51
                        Cnt = 1
                    Case cTLEPanel.PanelHeights.PH_66
                        Cnt = 1
                End Select
            Case cTLEPanel.PanelTypes.Segmented
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_30, cTLEPanel.PanelHeights.PH_36
                        Cnt = 1
                    Case cTLEPanel.PanelHeights.PH_42
                        Cnt = 2
                    Case cTLEPanel.PanelHeights.PH_51
                        Cnt = 2
                    Case cTLEPanel.PanelHeights.PH_66
                        Cnt = 3
                End Select
            ' SegmentedRail uses the same counts as Segmented for heights 36 to 66, but it has no
            ' PH_30 case.
            Case cTLEPanel.PanelTypes.SegmentedRail
                Select Case cPanel(0).pHeight
                    Case cTLEPanel.PanelHeights.PH_36
                        Cnt = 1
                    Case cTLEPanel.PanelHeights.PH_42
                        Cnt = 2
                    Case cTLEPanel.PanelHeights.PH_51
                        Cnt = 2
                    Case cTLEPanel.PanelHeights.PH_66
                        Cnt = 3
                End Select
        End Select

        'It is taking up the extra space in the 30, 36 inch bases.
        If cPanel(0).panelFrameStyle = cTLEPanel.PanelFrameStyles.X Then Cnt = Cnt + 1
        'This could be generalized to make bigger panels X'ed on the base.  Just Count up for every 48" panel
        FindBaseTopLevel = Cnt
    End Function
    ''' <summary>
    ''' Writes one ITEM block: the IT=ITEM header, five lines filled from the parameters, four empty
    ''' keys, the END=IT terminator and a blank separator line. The caller must already have
    ''' fileNumber open for output.
    ''' </summary>
    Private Sub Placeholder(ByVal fileNumber As Integer, ByVal tp As String, ByVal td As String, ByVal vt As String, ByVal sd As String, ByVal H As String)
        PrintLine(fileNumber, "IT=ITEM")
        PrintLine(fileNumber, "ITP=" & tp)
        PrintLine(fileNumber, "ITD=" & td)
        PrintLine(fileNumber, "IOR=" & vt)
        PrintLine(fileNumber, "ISD=" & sd)
        PrintLine(fileNumber, "IHT=" & H)
        PrintLine(fileNumber, "IFR=")
        PrintLine(fileNumber, "IFS=")
        PrintLine(fileNumber, "IMG=")
        PrintLine(fileNumber, "ICG=")
        PrintLine(fileNumber, "END=IT")
        PrintLine(fileNumber, "")

    End Sub
#End Region

End Class
