''' <summary>
''' Shared panel-builder helpers: they build and show a print preview from shared label, bitmap and
''' text state, and shut the program down by closing its forms. They also substitute a width into a
''' part number, compose the color legend, show an open-file dialog and set a tile's completion
''' state.
''' </summary>
Module mPanelBuilder
    Public RunCatalog As Boolean
    ''' <summary>
    ''' Passed as a whole to LoadPrintPreview as the option data for the preview.
    ''' </summary>
    Public PanelOptionPreview() As SelreBex.v8.cPanelBuilder.PanelOptionPreviewType

    Public Sub ShowPrintPreview(ByVal pnlIndex As Integer)
        Dim i As Integer
        Dim SurfaceBitmap As System.Drawing.Bitmap

        SurfaceBitmap = My.Resources.Surface

        Try

            Dim strLabels As String = ""
            Dim strLabelsTop As String = ""

            ' Joins tile labels 1 to pnlIndex with ";", so pnlIndex 3 gives "L1;L2;L3"; pnlIndex 0
            ' leaves both strings empty.
            For i = 1 To pnlIndex
                If i = 1 Then
                    strLabels = TileColorTextLabel(i)
                    strLabelsTop = TileColorTextLabelTop(i)
                Else
                    strLabels = strLabels & ";" & TileColorTextLabel(i)
                    strLabelsTop = strLabelsTop & ";" & TileColorTextLabelTop(i)
                End If
            Next

            Dim tmpObj As New PBPrint.v8.cPanelTypePreview

            With tmpObj

                ' A False result only sounds a beep, whereas an exception shows the full error
                ' text and ends the program.
                If Not .LoadPrintPreview(PanelTypeBitmap, strLabelsTop, strLabels, PreviewPanelType, strFabricLegend, 775, SurfaceBitmap, Text_Notes, 9, pnlIndex, PreviewPanelTypeDescription, PanelOptionPreview, My.Resources.TALVELIO, strPathINI, Not runInsideACAD, 530, False) Then
                    Beep()
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Print Preview - Error")
            EndTheProgram()
        End Try
    End Sub
    Public Sub EndTheProgram()

        Dim i As Integer

        cColor = Nothing
        cPanel = Nothing

        ' Runs backwards because closing a form removes it from Application.OpenForms, which would
        ' shift later indexes and skip forms in a forward loop.
        For i = Application.OpenForms.Count - 1 To 0 Step -1
            Application.OpenForms(i).Close()
        Next i

    End Sub

    ''' <summary>
    ''' Replaces the first "xx", in any case, with TheWidth: "ABxx12" with "24" gives "AB2412". The
    ''' Mid statement writes at most two characters and no more than TheWidth has, so a
    ''' one-character width replaces only the first x. With no "xx" the input comes back unchanged.
    ''' </summary>
    Public Function FindPartNumber_Full(ByVal PartNumberToChange As String, ByVal TheWidth As String) As String
        Dim PositionOfCharacter As Short

        'Locate the character position of "xx" 
        PositionOfCharacter = InStr(LCase(PartNumberToChange), "xx")

        'Make the change to the new width
        If PositionOfCharacter > 0 Then
            Mid(PartNumberToChange, PositionOfCharacter, 2) = TheWidth
            FindPartNumber_Full = PartNumberToChange
        Else
            FindPartNumber_Full = PartNumberToChange
        End If
    End Function

    Public Function FabricColorLegend() As String
        Dim i As Integer = 1

        FabricColorLegend = ""
        Do
            If FabricColorLegend = "" Then
                ' After the first pass the legend is at least "=Color1" and never empty again, so
                ' colors 2 to 10 take the other branches.
                FabricColorLegend = ColorText(i) & "=" & "Color" & i
                'Code below added so the list would have more than 5 colors on
                'the screen when someone is making a selection to transfer into a tile
            ElseIf i <= 5 Then
                FabricColorLegend = FabricColorLegend & "    " & ColorText(i) & "=" & "Color" & i
            ElseIf i = 6 Then
                ' The comma before color 6 splits the ten entries into two groups of five, with
                ' four spaces between the other entries.
                FabricColorLegend = FabricColorLegend & "," & ColorText(i) & "=" & "Color" & i
            Else
                FabricColorLegend = FabricColorLegend & "    " & ColorText(i) & "=" & "Color" & i
            End If
            i = i + 1
        Loop While i <= 10
    End Function
    ''' <summary>
    ''' Returns the chosen path, or an empty string when the dialog is cancelled. With MultiSel, all
    ''' chosen paths go into the shared MultiFileImport and only the first is returned.
    ''' </summary>
    Public Function FileOpenDialog(ByVal defExt As String, ByVal Title As String, ByVal Filter As String, ByVal initialDir As String, ByVal MultiSel As Boolean) As String
        'Creates and Displays a Windows-style Open Dialog Box

        'Declare variables
        Dim FileOpenDiag As System.Windows.Forms.OpenFileDialog

        'Initialize variables
        FileOpenDiag = New System.Windows.Forms.OpenFileDialog

        'Set dialog window properties
        With FileOpenDiag
            .DefaultExt = defExt
            .Title = Title
            .FileName = ""
            .Filter = Filter
            .InitialDirectory = initialDir
            .Multiselect = MultiSel

            'Display the dialog and get the user's response
            If .ShowDialog() = DialogResult.OK Then
                'Return the path and file name
                If MultiSel Then
                    'Import the files
                    MultiFileImport = .FileNames
                    FileOpenDialog = .FileNames(0)
                Else
                    FileOpenDialog = .FileName
                End If
            Else
                'The user didn't click OK
                FileOpenDialog = ""
            End If
        End With

    End Function

    ''' <summary>
    ''' Sets the option counter to 1 and marks the tile complete for type WhiteboardL_UNEMB with
    ''' tray option N; otherwise it marks the tile incomplete unless Specials.special is set, which
    ''' leaves Complete as it was.
    ''' </summary>
    Public Sub IncompleteOptions_Tile(ByVal Index As Integer)
        With cTile(Index)
            .TileON_Counter = 1
            If .Type = TDIPAD.TileTypes.WhiteboardL_UNEMB And .WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N Then
                .Complete = True
            ElseIf Not .Specials.special Then
                .Complete = False
            End If
        End With
    End Sub

End Module
