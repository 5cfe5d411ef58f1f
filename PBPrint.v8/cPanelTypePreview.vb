Option Explicit On
Imports System.Drawing.Printing
Imports SelreBex.v8

''' <summary>
''' Print and print preview of panel types: one page per panel type with its picture, colour
''' labels, fabric legend, notes and option rows, shown in the print preview window, which prints.
''' </summary>
Public Class cPanelTypePreview

    Private mTotalPanelType As Integer = -1
    Private mSelectedTypes() As String

    ''' <summary>
    ''' The last index of the list the types were chosen from (four files give 3).
    ''' </summary>
    Public ReadOnly Property TotalPanelTypeToPrint As Integer
        Get
            Return mTotalPanelType
        End Get
    End Property

    ''' <summary>
    ''' One slot per listed file; the chosen ones hold the file name.
    ''' </summary>
    Public ReadOnly Property SelectedTypesToPrint As String()
        Get
            Return mSelectedTypes
        End Get
    End Property

    ''' <summary>
    ''' Lets the user choose which panel types (.pty) of the project to print. Gives the number
    ''' chosen, or -1 when the choice was cancelled.
    ''' </summary>
    Public Function DoPrint(ByVal ProjectPath As String, ByVal FormIcon As Icon) As Integer
        If Not cPrint.ShowPrintSelection(ProjectPath, FormIcon) Then Return -1
        mTotalPanelType = cPrint.TotalPanelType
        mSelectedTypes = cPrint.SelectedTypes
        Return cPrint.SelectedListIndex
    End Function

    ''' <summary>
    ''' Shows the pages of PanelCount panel types (index i of each array is page i + 1) in the print
    ''' preview. Labels and LabelsTop hold one entry per page, separated by ";". ImageWidth and
    ''' ImageHeight bound the picture in hundredths of an inch. When the preview closes, [Print]
    ''' PrintClosed=True in IniPath tells the builder to show itself again. False when there is
    ''' nothing to show.
    ''' </summary>
    Public Function LoadPrintPreview(ByVal PanelBitmaps() As Bitmap, ByVal LabelsTop As String, ByVal Labels As String, ByVal PanelTypes() As String,
                                     ByVal FabricLegend(,) As String, ByVal ImageWidth As Integer, ByVal Logo As Bitmap, ByVal TextNotes(,) As String,
                                     ByVal FontSize As Single, ByVal PanelCount As Integer, ByVal Descriptions() As String,
                                     ByVal Options() As cPanelBuilder.PanelOptionPreviewType, ByVal FormIcon As Icon, ByVal IniPath As String,
                                     ByVal ShowModal As Boolean, ByVal ImageHeight As Integer, ByVal Landscape As Boolean) As Boolean
        If PanelCount < 1 OrElse PanelBitmaps Is Nothing OrElse PanelBitmaps.Length < PanelCount Then Return False

        Dim page As Integer = 0
        Dim doc As New PrintDocument
        doc.DocumentName = "Panel Types"
        doc.DefaultPageSettings.Landscape = Landscape
        AddHandler doc.BeginPrint, Sub() page = 0
        AddHandler doc.PrintPage,
            Sub(sender As Object, e As PrintPageEventArgs)
                DrawPage(e, page, PanelBitmaps(page), Part(LabelsTop, page), Part(Labels, page), Item(PanelTypes, page), FabricLegend, ImageWidth, Logo,
                         TextNotes, FontSize, Item(Descriptions, page), If(Options IsNot Nothing AndAlso page <= Options.GetUpperBound(0), Options(page), Nothing), ImageHeight)
                page += 1
                e.HasMorePages = page < PanelCount
            End Sub

        Dim preview As New PrintPreviewDialog
        preview.Document = doc
        preview.Text = "Panel Type Preview"
        preview.WindowState = FormWindowState.Maximized
        If FormIcon IsNot Nothing Then preview.Icon = FormIcon
        AddHandler preview.FormClosed,
            Sub()
                cComm.INI_Write("Print", "MeVisible", "True", IniPath)
                cComm.INI_Write("Print", "PrintClosed", "True", IniPath)
            End Sub
        If ShowModal Then preview.ShowDialog() Else preview.Show()
        Return True
    End Function

    Private Shared Function Part(ByVal list As String, ByVal index As Integer) As String
        Dim parts() As String = If(list, "").Split(";"c)
        Return If(index < parts.Length, parts(index), "")
    End Function

    Private Shared Function Item(ByVal list() As String, ByVal index As Integer) As String
        If list Is Nothing OrElse index > list.GetUpperBound(0) Then Return ""
        Return list(index)
    End Function

    Private Shared Function Cell(ByVal list(,) As String, ByVal row As Integer, ByVal column As Integer) As String
        If list Is Nothing OrElse row > list.GetUpperBound(0) OrElse column > list.GetUpperBound(1) Then Return ""
        Return list(row, column)
    End Function

    ''' <summary>
    ''' Page layout, top to bottom: description and type name (logo at the right), the picture
    ''' scaled to fit, the colour labels, fabric legend, notes, and the option rows.
    ''' </summary>
    Private Shared Sub DrawPage(ByVal e As PrintPageEventArgs, ByVal page As Integer, ByVal picture As Bitmap, ByVal labelTop As String, ByVal label As String,
                                ByVal panelType As String, ByVal fabricLegend(,) As String, ByVal imageWidth As Integer, ByVal logo As Bitmap,
                                ByVal textNotes(,) As String, ByVal fontSize As Single, ByVal description As String,
                                ByVal options As cPanelBuilder.PanelOptionPreviewType, ByVal imageHeight As Integer)
        Dim g As Graphics = e.Graphics
        Dim area As Rectangle = e.MarginBounds
        Using font As New Font("Arial", fontSize), bold As New Font("Arial", fontSize + 3, FontStyle.Bold)
            Dim lineHeight As Single = font.GetHeight(g)
            Dim y As Single = area.Top
            If logo IsNot Nothing Then
                Dim h As Integer = 50
                Dim w As Integer = CInt(logo.Width * h / Math.Max(1, logo.Height))
                g.DrawImage(logo, area.Right - w, area.Top, w, h)
            End If
            g.DrawString(description, bold, Brushes.Black, area.Left, y)
            y += bold.GetHeight(g)
            g.DrawString("Panel Type: " & IO.Path.GetFileNameWithoutExtension(panelType.Replace("\", "/")), font, Brushes.Black, area.Left, y)
            y += lineHeight * 2

            Dim textLines As New List(Of String)
            If labelTop <> "" Then textLines.Add(labelTop)
            If label <> "" Then textLines.Add(label)
            For column As Integer = 0 To 1
                If Cell(fabricLegend, page, column) <> "" AndAlso Not textLines.Contains(Cell(fabricLegend, page, column)) Then textLines.Add(Cell(fabricLegend, page, column))
            Next
            For column As Integer = 0 To 2
                If Cell(textNotes, page, column) <> "" Then textLines.Add(Cell(textNotes, page, column))
            Next
            Dim rows As Integer = If(options.PN Is Nothing, 0, options.ItemCount + 1)

            Dim boxWidth As Single = Math.Min(imageWidth, area.Width)
            Dim boxHeight As Single = Math.Min(imageHeight, area.Bottom - y - lineHeight * (textLines.Count + rows + 2))
            If picture IsNot Nothing AndAlso boxHeight > 0 Then
                Dim scale As Single = Math.Min(boxWidth / picture.Width, boxHeight / picture.Height)
                g.DrawImage(picture, area.Left, y, picture.Width * scale, picture.Height * scale)
                y += picture.Height * scale + lineHeight
            End If
            For Each line As String In textLines
                g.DrawString(line, font, Brushes.Black, area.Left, y)
                y += lineHeight
            Next
            y += lineHeight
            For row As Integer = 0 To rows - 1
                Dim x As Single = area.Left
                For Each column As String() In {options.Side, options.PN, options.OC, options.OD, options.UL}
                    Dim text As String = If(column IsNot Nothing AndAlso row <= column.GetUpperBound(0), column(row), "")
                    g.DrawString(text, font, Brushes.Black, x, y)
                    x += If(column Is options.OD, area.Width * 0.45F, area.Width * 0.12F)
                Next
                y += lineHeight
            Next
        End Using
    End Sub

End Class
