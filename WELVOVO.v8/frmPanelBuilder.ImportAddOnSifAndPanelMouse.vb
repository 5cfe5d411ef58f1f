' Imports TEK SIF panel-type files into the panel builder and handles the mouse and key input used
' to place tiles on the panels. The import menu handler reads the chosen file twice. The first
' pass looks for a TMC= catalog code and the second collects the type names, and then a dialog
' lets the user pick types. For each picked type it clears the form, runs the base, top-trim,
' add-on and element importers in turn, and saves. The add-on importer fills cPanel(1..n) from the
' file and then rereads the file once per add-on to load that add-on's option groups. The mouse
' handlers share Captured, Captured_Index, CtrL_Down and Insert_Level: CaptureTile and the key
' handlers set them, and the move handlers read them to test and signal whether the captured tile
' can be dropped.
Imports System.IO

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

#Region "Import"
    ''' <summary>
    ''' Loads the option groups of the Index-th add-on of one panel type into cPanel(Index) and sets
    ''' that panel's complete or incomplete picture. It scans the file from the top each time,
    ''' counting add-on ITP= lines inside the type, so Index must follow the same numbering that
    ''' ImportAddOnFromTEKSif gives cPanel.
    ''' </summary>
    Private Sub GetAddonOptionsFromTekSif(ByVal fileName As String, ByVal Index As Integer, ByVal typename As String)
        Dim ADD_ON_FRAMES_COUNTER As Integer
        Dim GTABLE_COUNTER As Integer
        Dim GTABLE_INDEX As Integer
        Dim ItemFound As Boolean
        Dim IT_COUNTER As Integer

        Dim LineType As String
        Dim Text As String

        Dim InSubtype As Boolean
        Dim InsideAddOn As Boolean
        Dim SubType As String

        Dim I As Integer
        Dim J As Integer

        ' The two counts from mImportTEKSIF size the arrays below. VB array bounds are inclusive,
        ' so slots run 0..count and groups and items are stored from 1 upward.
        ADD_ON_FRAMES_COUNTER = mImportTEKSIF.GetAddOnOptionCountFromTekSif(fileName, Index, typename)
        GTABLE_COUNTER = mImportTEKSIF.GetAddOnOptionGTableCountFromTekSif(fileName, Index, typename)

        Dim ADD_ON_FRAMES(,) As String = New String(GTABLE_COUNTER, ADD_ON_FRAMES_COUNTER) {}
        Dim COMMONANSI_PARTNUMBER(,) As String = New String(GTABLE_COUNTER, ADD_ON_FRAMES_COUNTER) {}
        Dim ADD_ON_NOTE(,) As String = New String(GTABLE_COUNTER, ADD_ON_FRAMES_COUNTER) {}
        Dim ADD_ON_SIF_NOTE(,) As String = New String(GTABLE_COUNTER, ADD_ON_FRAMES_COUNTER) {}
        Dim GTABLE_ITEM_COUNTER() As Integer = New Integer(GTABLE_COUNTER) {}

        Dim tekSifFile As New StreamReader(fileName)
        Dim line As String
        Dim positionIndex As Integer

        ItemFound = False
        ' The scan stops at IT=ITEM, END=IT in the chosen add-on, a later add-on, or the end of
        ' the file.
        Try
        Do Until (ItemFound = True)
            line = tekSifFile.ReadLine
            If line Is Nothing Then Exit Do
            ' InStr is 1-based, so LineType keeps the "=" and Text gets the rest. For example,
            ' "IOG=abc" gives "IOG=" and "abc". A line with no "=" gives an empty LineType and the
            ' whole line as Text.
            positionIndex = InStr(line, "=")
            LineType = line.Substring(0, positionIndex)
            Text = line.Substring(positionIndex, line.Length - positionIndex)

            ' Only lines after a TPN= naming this type, up to the next TPN=, are considered.
            If LineType = "TPN=" And Text = typename Then
                InSubtype = True
            ElseIf LineType = "TPN=" And Text <> typename Then
                InSubtype = False
            End If

            If InSubtype Then
                If LineType = "ITP=" Then
                    ' The last two characters are dropped before comparing, so a value such as
                    ' "KPOW12" is matched as "KPOW".
                    SubType = Text.Substring(0, Text.Length - 2)
                    If SubType = "KPOW" Or SubType = "KPOBW" Or SubType = "KPOBF" Or SubType = "KPOF" Then
                        InsideAddOn = True
                        ' IT_COUNTER numbers the add-ons of the type in file order, which is how
                        ' cPanel(Index) is matched to its add-on.
                        IT_COUNTER += 1
                    End If
                End If

                If InsideAddOn Then
                    If LineType = "IT=" AndAlso UCase(Text) = "ITEM" Then
                        'End of gtable
                        InsideAddOn = False
                        ' IT=ITEM closes the current add-on. Once the counter has reached Index,
                        ' the wanted add-on has been passed and the scan ends.
                        If IT_COUNTER >= Index Then ItemFound = True
                    End If
                End If

                ' Fields are only collected while inside the Index-th add-on. The ElseIf below
                ' ends the scan as soon as a later add-on has started.
                If InsideAddOn And IT_COUNTER = Index Then
                    If LineType = "ISL=" Then
                        'start gtable item
                        If Text = "0" Then
                            ' ISL=0 opens a new option group, so the first group lands in slot 1,
                            ' and the item counter J restarts for it.
                            GTABLE_INDEX += 1
                            J = 0
                        End If
                    ElseIf LineType = "IOG=" Then
                        J += 1
                        ' The item count of a group is the J of its last IOG= line. ION=, IOD= and
                        ' IOP= lines that follow fill the same (group, item) slot.
                        GTABLE_ITEM_COUNTER(GTABLE_INDEX) = J
                        COMMONANSI_PARTNUMBER(GTABLE_INDEX, J) = Text
                    ElseIf LineType = "ION=" Then
                        ADD_ON_FRAMES(GTABLE_INDEX, J) = Text
                    ElseIf LineType = "IOD=" Then
                        ADD_ON_NOTE(GTABLE_INDEX, J) = Text
                    ElseIf LineType = "IOP=" Then
                        ADD_ON_SIF_NOTE(GTABLE_INDEX, J) = Text
                    ElseIf LineType = "END=" Then
                        If Text = "IT" Then
                            ItemFound = True
                        End If
                    End If
                ElseIf IT_COUNTER > Index Then
                    ItemFound = True
                End If

            End If
        Loop
        Finally
            ' The reader is closed even when a Substring above throws.
            tekSifFile.Close()
        End Try


        ' Only the counts and the per-group item numbers are copied to the panel. FrameON_Level(g)
        ' holds the item count of group g for g from 1 to GTable_Counter.
        With cPanel(Index)

            .FrameON_Counter = ADD_ON_FRAMES_COUNTER
            .GTable_Counter = GTABLE_COUNTER

            ReDim .FrameON_Level(GTABLE_COUNTER)
            For I = 1 To .GTable_Counter
                .FrameON_Level(I) = GTABLE_ITEM_COUNTER(I)
                For J = 1 To .FrameON_Level(I)
                Next
            Next
        End With

        ' A panel with frame options shows its stored completion state. A panel without them is
        ' forced to incomplete.
        If cPanel(Index).FrameON_Counter > 0 Then
            If cPanel(Index).Complete Then
                outsidePic(Index).Image = My.Resources.Complete
            Else
                outsidePic(Index).Image = My.Resources.Incomplete
            End If
        Else
            cPanel(Index).Complete = False
            outsidePic(Index).Image = My.Resources.Incomplete
        End If

    End Sub

    ''' <summary>
    ''' Builds cPanel(1..n) from the add-on items of one panel type and registers each with the base
    ''' panel cPanel(0). It then loads every add-on's option groups through
    ''' GetAddonOptionsFromTekSif. Nothing happens when mImportTEKSIF.TypeExist rejects the file.
    ''' </summary>
    Private Sub ImportAddOnFromTEKSif(ByVal fileName As String, ByVal typeName As String)
        Dim ADD_ON_FRAMES_COUNTER As Integer
        Dim ItemFound As Boolean
        Dim LineType As String
        Dim Text As String
        Dim Position As Integer
        Dim InSubtype As Boolean
        Dim InsideAddOn As Boolean
        Dim SubType As String

        If mImportTEKSIF.TypeExist(fileName) Then
            Dim tekSifFile As New StreamReader(fileName)
            Dim line As String
            Dim positionIndex As Integer

            ItemFound = False
            ' The scan stops on a height of 4, END=GR or the end of the file.
            Try
            Do Until (ItemFound = True)
                line = tekSifFile.ReadLine
                If line Is Nothing Then Exit Do
                positionIndex = InStr(line, "=")
                LineType = line.Substring(0, positionIndex)
                Text = line.Substring(positionIndex, line.Length - positionIndex)

                If LineType = "TPN=" And Text = typeName Then
                    InSubtype = True
                ElseIf LineType = "TPN=" And Text <> typeName Then
                    InSubtype = False
                End If

                If InSubtype Then
                    If LineType = "ITP=" Then
                        SubType = Text.Substring(0, Text.Length - 2)
                        ' Each add-on ITP= takes the next cPanel slot, starting at 1. KPOW and
                        ' KPOBW give symmetric panels; KPOF and KPOBF give non-symmetric ones.
                        If SubType = "KPOW" Or SubType = "KPOBW" Or SubType = "KPOBF" Or SubType = "KPOF" Then
                            InsideAddOn = True
                            ADD_ON_FRAMES_COUNTER += 1
                            ' The stored part number is the full ITP= value with "xx" appended.
                            cPanel(ADD_ON_FRAMES_COUNTER).PartNumber = Text & "xx"
                            If SubType = "KPOW" Or SubType = "KPOBW" Then
                                cPanel(ADD_ON_FRAMES_COUNTER).Type = cTLEPanel.PanelTypes.Symmetric
                            ElseIf SubType = "KPOF" Or SubType = "KPOBF" Then
                                cPanel(ADD_ON_FRAMES_COUNTER).Type = cTLEPanel.PanelTypes.Non_Symmetric
                            End If
                        End If
                    End If

                    If InsideAddOn Then
                        If LineType = "IHT=" Then
                            ' The height is cut at the first ".", so "4.50" becomes "4". Any
                            ' height whose whole part is 4 ends the scan.
                            Position = InStr(Text, ".")
                            If Position > 0 Then
                                Text = Text.Substring(0, Position - 1)
                            End If
                            If Text = "4" Or Text = "4.0" Or Text = "4.00" Then
                                InsideAddOn = False
                                ItemFound = True
                            End If
                        ElseIf LineType = "ITD=" Then
                            'Panel name
                        ElseIf LineType = "IXX=" Then
                            ' A non-empty IXX= value marks the add-on as special and is kept as
                            ' its special part number. An empty value clears the flag.
                            If Text <> "" Then
                                cPanel(ADD_ON_FRAMES_COUNTER).Special.special = True
                            Else
                                cPanel(ADD_ON_FRAMES_COUNTER).Special.special = False
                            End If
                            cPanel(ADD_ON_FRAMES_COUNTER).Special.sPartnumber = Text
                        ElseIf LineType = "INL=" Then
                            cPanel(ADD_ON_FRAMES_COUNTER).Special.sSIFNote = Text
                        ElseIf LineType = "INE=" Then
                            cPanel(ADD_ON_FRAMES_COUNTER).Special.sReportNote = Text
                        ElseIf LineType = "END=" Then
                            ' END=IT finishes one add-on. It is made visible and added to the base
                            ' panel with its height and type, and Addon_Added then handles that
                            ' slot.
                            If Text = "IT" Then
                                cPanel(ADD_ON_FRAMES_COUNTER).Visible = True
                                cPanel(0).AddOn_Add(cPanel(ADD_ON_FRAMES_COUNTER).pHeight, cPanel(ADD_ON_FRAMES_COUNTER).Type)
                                Addon_Added(ADD_ON_FRAMES_COUNTER)
                            ElseIf Text = "GR" Then
                                ' END=GR ends the scan; the end of the file also ends it.
                                ItemFound = True
                            End If

                        End If
                    End If
                End If
            Loop
            Finally
                tekSifFile.Close()
            End Try

            ' The file is reread once per add-on, so the loop bound must equal the number of slots
            ' filled above.
            For Index As Integer = 1 To ADD_ON_FRAMES_COUNTER
                GetAddonOptionsFromTekSif(fileName, Index, typeName)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Passes the add-on number that matches cPanel(I)'s type and height to SetAddOnNumberInfo,
    ''' using the S variants for symmetric panels. For example, a symmetric PHA_15 panel gives
    ''' oes1218S. Any other type or height makes no call.
    ''' </summary>
    Private Sub SetAddonNumber(ByVal I As Integer)
        If cPanel(I).Type = cTLEPanel.PanelTypes.Symmetric Then
            If cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1218S, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1224S, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1230S, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_12 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1212S, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_21 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1221S, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_9 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1210S, False)
            End If

        ElseIf cPanel(I).Type = cTLEPanel.PanelTypes.Non_Symmetric Then
            If cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_15 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1218, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_24 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1224, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_30 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1230, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_21 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1221, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_12 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1212, False)
            ElseIf cPanel(I).pHeight = cTLEPanel.PanelHeights.PHA_9 Then
                SetAddOnNumberInfo(OrderEntryDB.AddOnNumbers.oes1210, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole SIF import. It checks the file type and the catalog code, collects the type
    ''' names, lets the user choose in frmImporting, and rebuilds and saves each chosen type in
    ''' turn.
    ''' </summary>
    Private Sub mnuImport_OrderEntry_Sif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImport_SIF.Click
        Dim result As String

        ' An empty result means no file was chosen, and nothing is done.
        result = mImport.ImportFile("sif", "Select sif file for importing", "sif files (*. sif) |*.sif|All files (*.*)|*.*", False)

        If result <> "" Then

            If mImportTEKSIF.TypeExist(result) Then
                mImport.ImportPanelType = mImport.ImportInfo.TEKSif
                Dim tekSifFile As New StreamReader(result)
                Dim line As String
                Dim positionIndex As Integer
                Dim LineType As String
                Dim Text As String
                Dim CatalogCodeFound As Boolean = False

                ' The first pass reads the whole file and only records whether some TMC= line,
                ' trimmed, equals CatalogCode.
                While Not tekSifFile.EndOfStream
                    line = tekSifFile.ReadLine
                    positionIndex = InStr(line, "=")
                    LineType = line.Substring(0, positionIndex)
                    Text = line.Substring(positionIndex, line.Length - positionIndex)
                    If LineType = "TMC=" AndAlso Text.Trim = CatalogCode Then
                        CatalogCodeFound = True
                    End If
                End While
                tekSifFile.Close()

                If CatalogCodeFound Then

                    Dim fin As Boolean = False
                    ' TypesCounter starts at -1 so the first TP=TYPE line grows
                    ' mImport.PanelTypeName to one slot at index 0.
                    Dim TypesCounter As Integer = -1
                    tekSifFile = New StreamReader(result)
                    ' Stops at END=GR or at the end of the file.
                    While Not fin AndAlso Not tekSifFile.EndOfStream
                        line = tekSifFile.ReadLine
                        positionIndex = InStr(line, "=")
                        LineType = line.Substring(0, positionIndex)
                        Text = line.Substring(positionIndex, line.Length - positionIndex)
                        If LineType = "TP=" Then
                            If Text = "TYPE" Then
                                TypesCounter += 1
                                ' ReDim Preserve keeps the names already read. Each following TPN=
                                ' line writes into the newest slot.
                                ReDim Preserve mImport.PanelTypeName(TypesCounter)
                            End If
                        ElseIf LineType = "TPN=" Then
                            mImport.PanelTypeName(TypesCounter) = Text
                        ElseIf LineType = "END=" Then
                            If Text = "GR" Then
                                fin = True
                            End If
                        End If
                    End While
                    tekSifFile.Close()

                    importFileName = result
                    ' Without any TP=TYPE line the counter stays -1, and the import stops with a
                    ' message.
                    If TypesCounter >= 0 Then
                        Dim frmImporting As frmImporting = New frmImporting
                        frmImporting.ShowDialog()
                    Else
                        MsgBox("No panel type found in file - '" & importFileName & "'", vbCritical, "Importing panel types")
                        Exit Sub
                    End If

                    ' The dialog's outcome is read from ImportPanelTypeIndex and Cancel. Cancel is
                    ' reset here so that the next import starts clear.
                    If ImportPanelTypeIndex < 0 Or Cancel Then
                        Cancel = False
                        Exit Sub
                    End If

                    Status_Text_Icon(StatusBar, "Importing panel type from " & result, My.Resources.Button_Green)
                    Me.Cursor = Cursors.WaitCursor
                    ' Wait stays True for the whole import and is cleared at the end.
                    Wait = True


                    Dim i As Integer
                    ' A type is imported only where the name in ImportPanelTypeName(i) equals the
                    ' name read from the file at the same index.
                    For i = 0 To ImportPanelTypeIndex
                        If ImportPanelTypeName(i) = mImport.PanelTypeName(i) Then
                            ' ClearAll runs first so that each type starts from an empty form. The
                            ' base panel is imported before the add-ons because the add-on import
                            ' calls cPanel(0).AddOn_Add.
                            ClearAll()
                            ImportBasePanelFrameFromTEKSif(result, mImport.PanelTypeName(i))
                            If mImportTEKSIF.ToptrimExist(result, mImport.PanelTypeName(i)) Then
                                ImportToptrimFromTEKSif(result, mImport.PanelTypeName(i))
                            End If
                            If mImportTEKSIF.AddOnExist(result, mImport.PanelTypeName(i)) Then
                                ImportAddOnFromTEKSif(result, mImport.PanelTypeName(i))
                            End If
                            ImportElementFromTEKSif(result, mImport.PanelTypeName(i))

                            AssignAllPartNumber()

                            cboTypes.Text = cmm.ReplacePanelTypeName(mImport.PanelTypeName(i), STITLE)
                            ' Each type is saved under the combo text set just above before the
                            ' next type is cleared.
                            SaveFiles(True)
                        End If
                    Next

                    ' The shared import state is reset so that a later import does not see these
                    ' names or indices.
                    importFileName = Nothing
                    ImportPanelTypeIndex = -1
                    ImportPanelTypeName = Nothing

                    mImport.PanelTypeName = Nothing
                    Status_Text_Icon(StatusBar, "")
                    Me.Cursor = Cursors.Default
                    Wait = False

                Else
                    MsgBox("Invalid Sif file.", MsgBoxStyle.Information, "importing")
                    Exit Sub
                End If
            Else
                MsgBox("Panel Type Not Found.", MsgBoxStyle.Information, "Importing panel type")
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Records whether Ctrl-click insertion is allowed in Ctrl_Insert and shows the matching
    ''' status. It returns custom cursor 5 for a refused point and 7 for an accepted one.
    ''' </summary>
    Private Function InsertStatus(ByVal goodPoint As Boolean) As Cursor
        If goodPoint = False Then
            Ctrl_Insert = False
            Dim img As Image = My.Resources.Button_Red
            Status_Text_Icon(StatusBar, "Cannot insert tile.", img)
            Return cCursors.customCursors(5)
        Else
            Ctrl_Insert = True
            Dim img As Image = My.Resources.Button_Green
            Status_Text_Icon(StatusBar, "Click to insert tile.", img)
            Return cCursors.customCursors(7)
        End If
    End Function

    ''' <summary>
    ''' Marks tile Index as the one being placed. The move handlers only test insertion points while
    ''' Captured is True.
    ''' </summary>
    Public Sub CaptureTile(ByVal Index As Integer)
        Captured_Index = Index
        Captured = True
    End Sub

    ''' <summary>
    ''' While a tile is captured and Ctrl is held, this checks whether the captured tile can go
    ''' where the mouse is on inside panel index. It sets the level and the cursor to match.
    ''' </summary>
    Private Sub InsidePanelMouseMove(ByVal index As Integer, ByVal ex As Integer, ByVal ey As Integer)
        Insidepanel(index).Cursor = Cursors.Default
        Dim y1 As Integer
        Dim y2 As Integer
        Dim X1 As Integer
        Dim X2 As Integer

        If Captured Then
            Status_Text_Icon(StatusBar, "Inserting element...")
            Insidepanel(index).Focus()

            ' Mouse coordinates are made form-relative by adding the panel's offset and
            ' panelLeft/panelTop. The tile rectangle then extends by the captured tile's width and
            ' height.
            X1 = ex + Insidepanel(index).Left + panelLeft
            X2 = X1 + cTile(Captured_Index).Width
            y1 = ey + Insidepanel(index).Top + panelTop
            y2 = y1 + cTile(Captured_Index).Height

            Dim panelY1 As Integer
            Dim panelY2 As Integer

            panelY1 = Insidepanel(index).Top + panelTop
            panelY2 = panelY1 + Insidepanel(index).Height

            Dim panelX1 As Integer
            Dim panelX2 As Integer

            panelX1 = Insidepanel(index).Left + panelLeft
            panelX2 = panelX1 + Insidepanel(index).Width

            If CtrL_Down Then
                Insert_Level = CheckTileLevel(y1)
                Status_Text_Icon(StatusBar, CStr(Insert_Level))

                ' The tile must start strictly below the panel top and end at or above its bottom.
                ' For example, with panelY1=100 and height 200, panelY2 is 300; y1=150 with a tile
                ' height of 120 gives y2=270, which is inside.
                If y1 > panelY1 And y2 <= panelY2 Then
                    StatusBar.Items(2).Text = CStr(Insert_Level)
                    StatusBar.Items(1).Text = "Inside"
                    If BadInsertionPoint(X1, y1, y2) Then
                        Insidepanel(index).Cursor = InsertStatus(False)
                        Exit Sub
                    Else
                        Insidepanel(index).Cursor = InsertStatus(True)
                    End If
                Else
                    ' Outside the panel, the refusal cursor is put on the form rather than on the
                    ' panel.
                    Me.Cursor = InsertStatus(False)
                End If
            Else
                Me.Cursor = Cursors.Arrow
            End If
        Else
            Status_Text_Icon(StatusBar, "Right click for options.")
        End If

    End Sub

    Private Sub InsidePanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InsidePanel_0.MouseMove, InsidePanel_2.MouseMove, InsidePanel_1.MouseMove, InsidePanel_3.MouseMove
        ' Each panel's Tag holds its index as text, so one handler serves all four panels.
        Dim index As Integer = cmm.ConvertStrToInt(CType(sender, Panel).Tag.ToString)
        Dim ex As Integer = e.X
        Dim ey As Integer = e.Y

        InsidePanelMouseMove(index, ex, ey)

    End Sub

    Private Sub InsidePanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InsidePanel_0.MouseDown, InsidePanel_1.MouseDown, InsidePanel_2.MouseDown, InsidePanel_3.MouseDown

        ' The clicked panel is recorded for any button, but only a left click inserts a tile.
        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, Panel).Tag.ToString)
        If e.Button = MouseButtons.Left Then
            InsertTile(TLEPAD.PanelLocations.PanelInside)
            Exit Sub
        End If
    End Sub

    Private Sub OutPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OutsidePanel_0.MouseDown, OutsidePanel_1.MouseDown, OutsidePanel_2.MouseDown, OutsidePanel_3.MouseDown

        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, Panel).Tag.ToString)
        If e.Button = MouseButtons.Left Then
            InsertTile(TLEPAD.PanelLocations.PanelOutside)
            Exit Sub
        End If

    End Sub

    Private Sub outsidePic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles outsidePic_0.MouseMove, outsidePic_1.MouseMove, outsidePic_2.MouseMove, outsidePic_3.MouseMove, lblPanelPartnumber0.MouseMove, lblPanelPartnumber1.MouseMove, lblPanelPartnumber2.MouseMove, lblPanelPartnumber3.MouseMove
        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)
        ' The hint depends on the panel's Complete flag, which GetAddonOptionsFromTekSif sets to
        ' False for panels without frame options.
        If cPanel(selectedPanelIndex).Complete = True Then
            Status_Text_Icon(StatusBar, "Right click for changing options.")
        Else
            Status_Text_Icon(StatusBar, "Option incomplete. Right click for Options.")
        End If
    End Sub
    Private Sub mnuSIFOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSIFOptions.Click

    End Sub

    Private Sub outsidePic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles outsidePic_0.MouseHover, outsidePic_1.MouseHover, outsidePic_2.MouseHover, outsidePic_3.MouseHover, lblPanelPartnumber0.MouseHover, lblPanelPartnumber1.MouseHover, lblPanelPartnumber2.MouseHover, lblPanelPartnumber3.MouseHover
        selectedPanelIndex = cmm.ConvertStrToInt(CType(sender, Control).Tag.ToString)

        ' Colour options are only shown for panels that loaded at least one frame option.
        If cPanel(selectedPanelIndex).FrameON_Counter > 0 Then
            ShowPanelColorOption(selectedPanelIndex, sender, cPanel(selectedPanelIndex).PartNumber, False)
        End If

    End Sub

    ''' <summary>
    ''' Works like InsidePanelMouseMove for the outside panels. A failure in CheckTileLevel is shown
    ''' in a message, and Insert_Level then keeps its previous value.
    ''' </summary>
    Private Sub OutsidePanelMouseMove(ByVal index As Integer, ByVal ex As Integer, ByVal ey As Integer)
        Outsidepanel(index).Cursor = Cursors.Default
        Dim y1 As Integer
        Dim y2 As Integer
        Dim X1 As Integer
        Dim X2 As Integer

        If Captured Then
            Status_Text_Icon(StatusBar, "Inserting element...")
            Outsidepanel(index).Focus()

            X1 = ex + Outsidepanel(index).Left + panelLeft
            X2 = X1 + cTile(Captured_Index).Width
            y1 = ey + Outsidepanel(index).Top + panelTop
            y2 = y1 + cTile(Captured_Index).Height

            Dim panelY1 As Integer
            Dim panelY2 As Integer

            panelY1 = Outsidepanel(index).Top + panelTop
            panelY2 = panelY1 + Outsidepanel(index).Height

            Dim panelX1 As Integer = Outsidepanel(index).Left + panelLeft
            Dim panelX2 As Integer = panelX1 + Outsidepanel(index).Width

            If CtrL_Down Then
                Try
                    Insert_Level = CheckTileLevel(y1)
                Catch ex2 As Exception
                    MsgBox(ex2.ToString)
                End Try

                If y1 > panelY1 And y2 <= panelY2 Then
                    StatusBar.Items(2).Text = CStr(Insert_Level)
                    StatusBar.Items(1).Text = "Outside"
                    If BadInsertionPoint(X1, y1, y2) Then
                        Outsidepanel(index).Cursor = InsertStatus(False)
                        Exit Sub
                    Else
                        Outsidepanel(index).Cursor = InsertStatus(True)
                    End If
                Else
                    Me.Cursor = InsertStatus(False)
                End If
            Else
                Me.Cursor = Cursors.Arrow
            End If
        Else
            Status_Text_Icon(StatusBar, "Right click for options.")
        End If

    End Sub

    Private Sub OutsidePanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OutsidePanel_0.MouseMove, OutsidePanel_1.MouseMove, OutsidePanel_2.MouseMove, OutsidePanel_3.MouseMove
        Dim index As Integer = cmm.ConvertStrToInt(CType(sender, Panel).Tag.ToString)
        Dim ex As Integer = e.X
        Dim ey As Integer = e.Y

        OutsidePanelMouseMove(index, ex, ey)

    End Sub

    ''' <summary>
    ''' Ctrl only enables insertion while a tile is captured, and it also stops dragging. Any other
    ''' key turns insertion off.
    ''' </summary>
    Private Sub frmBuilder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ControlKey And Captured Then
            CtrL_Down = True
            Dragging = False
        Else
            CtrL_Down = False
        End If
    End Sub

    ''' <summary>
    ''' Releasing any key turns insertion off and clears the level and side shown in the status bar.
    ''' </summary>
    Private Sub frmBuilder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        CtrL_Down = False
        StatusBar.Items(2).Text = ""
        StatusBar.Items(1).Text = ""
    End Sub

    ''' <summary>
    ''' Returns True when the captured tile may not be placed at this point. It first checks for a
    ''' clash with placed tiles and then applies the rules for the tile's height and type. If no
    ''' rule rejects the point, the function ends and returns the VB default of False.
    ''' </summary>
    Private Function BadInsertionPoint(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal Y2 As Integer) As Boolean
        Dim i As Integer
        Dim Ty1 As Integer
        Dim Ty2 As Integer
        Dim Tx1 As Integer
        Dim Tx2 As Integer

        ' Only cTile slots 0 through 14 are checked.
        For i = 0 To 14
            If cTile(i).Placed Then

                Ty1 = cTile(i).Top
                Ty2 = cTile(i).Top + cTile(i).Height
                Tx1 = cTile(i).Left
                Tx2 = cTile(i).Left + cTile(i).Width

                ' A point clashes when X1 lies between 20 left of a placed tile and that tile's
                ' right edge, and the new tile starts at or above that tile's top while reaching
                ' more than 20 below it. For example, with Tx1=100, Tx2=300, Ty1=200, the values
                ' X1=90, Y1=180, Y2=240 clash because 240 > 220.
                If X1 <= Tx2 And X1 >= (Tx1 - 20) Then
                    If (Y1 <= Ty1) And (Y2 > Ty1 + 20) Then
                        Return True
                    End If
                End If

            End If
        Next

        ' Only TH_15 tiles can pass. Any other tile height is refused.
        Select Case cTile(Captured_Index).TileHeight
            Case TLEPAD.TileHeights.TH_15
                Select Case cTile(Captured_Index).Type
                    Case TLEPAD.TileTypes.Acoustic_PowerComm,
                         TLEPAD.TileTypes.Fabric_PowerComm,
                         TLEPAD.TileTypes.Wood_PowerComm,
                         TLEPAD.TileTypes.International_PowerComm,
                         TLEPAD.TileTypes.Glazed,
                         TLEPAD.TileTypes.Glazed_Corridor,
                         TLEPAD.TileTypes.Double_Glazed,
                         TLEPAD.TileTypes.Double_Glazed_Corridor,
                         TLEPAD.TileTypes.Architectural_Glazed,
                         TLEPAD.TileTypes.Architectural_Glazed_Corridor,
                         TLEPAD.TileTypes.Double_Architectural_Glazed,
                         TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor,
                         TLEPAD.TileTypes.Metal_PowerComm,
                         TLEPAD.TileTypes.Acoustic_PowerComm_CW,
                         TLEPAD.TileTypes.Laminate_PowerComm,
                         TLEPAD.TileTypes.Laminate_PowerComm_CW,
                         TLEPAD.TileTypes.Metal_PowerComm_CW
                        Return True
                    ' For TH_15 tiles outside the listed types, the base panel decides. Standard
                    ' panels refuse, semi-segmented panels refuse below level 2, and other types
                    ' refuse unless their height is at least PHA_60.
                    Case Else
                        Select Case cPanel(0).Type
                            Case cTLEPanel.PanelTypes.Standard
                                Return True
                            Case cTLEPanel.PanelTypes.Semi_Segmented
                                If Insert_Level < 2 Then
                                    Return True
                                End If
                            Case Else
                                Select Case cPanel(0).pHeight
                                    Case Is >= cTLEPanel.PanelHeights.PHA_60
                                    Case Else
                                        Return True
                                End Select
                        End Select

                End Select
            Case Else
                Return True
        End Select

    End Function


End Class
