''' <summary>
''' Sets up panel and tile records and the text shown around them, working on the shared arrays
''' cPanel and cTile. A TFR code is turned into a panel type and frame style. The print preview
''' joins the per-tile color labels and hands them, with other module-level values, to a preview
''' class, and any failure there closes the program through EndTheProgram. Part numbers get an x
''' placeholder at a fixed position, and the first XX pair is later replaced with a width. The rest
''' sets status bar text and icons and builds the fabric color legend.
''' </summary>
Module mPanelBuilder

    Public RunCatalog As Boolean
    ''' <summary>
    ''' Filled by other code and passed whole to LoadPrintPreview as the option list shown on the
    ''' preview.
    ''' </summary>
    Public PanelOptionPreview() As SelreBex.v8.cPanelBuilder.PanelOptionPreviewType

    Public Sub ConverteTFRtoPaneltypeFrameStyles(ByVal TFR As String, ByVal index As Integer)

        With cPanel(index)

            ' The TFR passed in picks the mapping. Codes not listed here leave Type and frame
            ' style unchanged.
            Select Case TFR
                Case "2"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.U
                Case "3"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.U
                Case "7"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.E
                Case "8"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.E
                Case "9"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.U
                Case "12"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                Case "16"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.E
                Case "17"
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                Case "18"
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.W
                Case "21" 'Half Round
                    .Type = cTLEPanel.PanelTypes.Standard
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.X
                Case "70"
                    .Type = cTLEPanel.PanelTypes.Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.X
                Case "71" 'half round
                    .Type = cTLEPanel.PanelTypes.Semi_Segmented
                    .panelFrameStyle = cTLEPanel.PanelFrameStyles.X
                ' From here on only Type is set, so codes 4, 19, 86 and 87 keep whatever frame
                ' style the panel already had.
                Case "4"
                    .Type = cTLEPanel.PanelTypes.Symmetric
                Case "86"
                    .Type = cTLEPanel.PanelTypes.Non_Symmetric
                Case "87"
                    .Type = cTLEPanel.PanelTypes.Non_Symmetric
                Case "19"
                    .Type = cTLEPanel.PanelTypes.Symmetric
            End Select
        End With

    End Sub

    Public Sub ShowPrintPreview(ByVal pnlIndex As Integer)


        Dim ctr, ctr2 As Integer
        Dim ColorLabel As String
        Dim ColorLabelTop As String
        Dim TheBitmp As System.Drawing.Bitmap = My.Resources.Surfaceledge

        Try

            ctr = pnlIndex

            'Gather the text for the if the frame is turned off and legend is turned off
            ColorLabel = ""
            ColorLabelTop = ""
            ' Joins labels 1 through pnlIndex with ";", so pnlIndex 3 gives "a;b;c". If pnlIndex
            ' is below 1 the loop does not run and both strings stay empty.
            For ctr2 = 1 To ctr
                If ctr2 = 1 Then
                    ColorLabel = TileColorTextLabel(ctr2)
                    ColorLabelTop = TileColorTextLabelTop(ctr2)
                Else
                    ColorLabel = ColorLabel & ";" & TileColorTextLabel(ctr2)
                    ColorLabelTop = ColorLabelTop & ";" & TileColorTextLabelTop(ctr2)
                End If
            Next

            Dim clsPP As New PBPrint.v8.cPanelTypePreview
            ' A False return only sounds a beep. An exception from this call ends the whole
            ' program through the Catch block.
            If Not clsPP.LoadPrintPreview(PanelTypeBitmap, ColorLabelTop, ColorLabel, PreviewPanelType, strFabricLegend, 801, TheBitmp, Text_Notes, 9, pnlIndex, PreviewPanelTypeDescription, PanelOptionPreview, My.Resources.WELVOVO, strPathINI, runInsideProjectSpec, 984, False) Then
                Beep()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, vbCritical, "Print Preview - Error")
            EndTheProgram()
        End Try

    End Sub

    Public Function StringSpace(ByVal index As Integer) As Integer

        Dim Count As Integer
        Dim maxSpace, frameSpace As Integer

        With cPanel(index)
            If .GTable_Counter > 0 Then
                If .FrameON_Counter > 0 Then
                    For Count = 1 To .FrameON_Counter
                        If frameSpace > maxSpace Then maxSpace = frameSpace
                    Next

                End If
            End If
        End With

        StringSpace = maxSpace

    End Function


    Public Sub IncompleteOptions_Tile(ByVal Index As Integer)

        With cTile(Index)
            ' Each call resets the counter to 1, whatever it held before.
            .TileON_Counter = 1

            'with whiteboard with no color change and Specials needs only 
            '1 instance and it would be completed, but the 2nd Choose's don't 
            'make text appear, so you need to click on the Specials one to 
            'make it complete in Build Sheet
            If .Type = TLEPAD.TileTypes.Whiteboard And .WhiteBoardOption = TLEPAD.WhiteBoardOptions.NN Or .Specials.special Then
                ' And binds tighter than Or, so this branch is taken for a whiteboard with option
                ' NN, and also for any tile with Specials.special set, whatever its type.
                .Complete = True
            Else
                .Complete = False
            End If
        End With

    End Sub


    Public Sub EndTheProgram()
        ' The shared arrays are released before the forms close, so form Close handlers that run
        ' after this see them as Nothing.
        ccolor = Nothing

        Dim Count As Integer

        cPanel = Nothing
        ' Goes from the last form to the first, because closing a form removes it from OpenForms
        ' and shifts the indexes of the forms after it.
        For Count = (Application.OpenForms.Count - 1) To 0 Step -1
            Application.OpenForms.Item(Count).Close()
        Next Count

    End Sub


    Public Function PartNumber_XXChange(ByVal PartNumberToChange As String) As String
        Dim TheWidth As String

        On Error Resume Next
        ' Any non-empty string sorts after "", so only an empty input returns "".
        If PartNumberToChange > "" Then
            'check for the width being already inserted
            'into the part number
            'check for the x being in the 6th position
            TheWidth = Mid(PartNumberToChange, 6, 1)
            PartNumber_XXChange = PartNumberToChange
            ' Position 6 is forced to a lowercase x, so "AB123Y45" becomes "AB123x45". A space
            ' there trims to "" and is replaced too. For input shorter than 6 characters the Mid
            ' assignment raises an error, On Error Resume Next skips it, and the input is returned
            ' unchanged.
            If Trim(TheWidth) <> "x" Then
                Mid(PartNumberToChange, 6, 1) = "x"
                PartNumber_XXChange = PartNumberToChange
            End If
        Else
            PartNumber_XXChange = ""
        End If
    End Function
    Public Function FindPartNumber_Full(ByVal PartNumberToChange As String, ByVal TheWidth As String) As String
        Dim SearchPos As Integer

        ' The search is case-insensitive, so "xx", "Xx" and "XX" all match, and only the first
        ' pair is used.
        SearchPos = InStr(UCase(PartNumberToChange), "XX")
        If SearchPos > 0 Then
            ' The Mid statement never changes the string's length. Width "36" turns "AB12xx9" into
            ' "AB12369", while a one-character width "5" replaces only the first x and gives
            ' "AB125x9".
            Mid(PartNumberToChange, SearchPos, 2) = TheWidth
            FindPartNumber_Full = PartNumberToChange
        Else
            FindPartNumber_Full = PartNumberToChange
        End If
    End Function

    Public Sub Status_Text_Icon(ByVal StatBar As StatusStrip, ByVal txt As String, Optional ByVal imgName As Image = Nothing, Optional ByVal i As Integer = 0)

        ' Index i picks the status strip item (the first one by default). With no image given, the
        ' default button icon is shown.
        With StatBar.Items(i)
            .Text = txt
            If imgName Is Nothing Then
                .Image = My.Resources.Button_Default
            Else
                .Image = imgName
            End If
        End With

    End Sub

    Public Function FabricColorLegend() As String

        Dim ctr As Integer
        FabricColorLegend = ""
        For ctr = 1 To 10
            ' The legend is non-empty after the first pass, so this branch only runs for color 1.
            If FabricColorLegend = "" Then
                FabricColorLegend = ColorText(ctr) & "=" & "Color" & ctr
            Else
                If ctr <= 5 Then
                    FabricColorLegend = FabricColorLegend & "    " & ColorText(ctr) & "=" & "Color" & ctr
                ElseIf ctr = 6 Then
                    FabricColorLegend = FabricColorLegend & "," & ColorText(ctr) & "=" & "Color" & ctr
                Else
                    FabricColorLegend = FabricColorLegend & "    " & ColorText(ctr) & "=" & "Color" & ctr
                End If
            End If
        Next ctr
    End Function

End Module
