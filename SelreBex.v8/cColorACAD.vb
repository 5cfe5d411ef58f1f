Option Explicit On

''' <summary>
''' The AutoCAD colour index palette (ACAD_Color in mDeclare), the default tile and fabric colours,
''' and the colour picker of the panel builders.
''' </summary>
Public Class cColorACAD

    Public panelColordefault As Color
    Public tileColorFabric As Color
    Public tileColorGlazed As Color
    Public tileColorSteel As Color
    Public tileColorWood As Color
    Public tileColorLaminate As Color
    Public tileColorWhiteboard As Color
    Public tileColorFundation As Color
    Public tileColorPerforated As Color
    ''' <summary>
    ''' The ten fabric colours FB1 to FB10.
    ''' </summary>
    Public Color_1, Color_2, Color_3, Color_4, Color_5, Color_6, Color_7, Color_8, Color_9, Color_10 As Color

    ''' <summary>
    ''' Filled by LoadColorPicker, indexes 1 to 10.
    ''' </summary>
    Public ColorPal_Color(10) As Color
    Public ColorPal_Label(10) As String
    Public Property OkToChangeColor As Boolean
    Public Property PreviouseColor As Color
    Public Property ColorToChangeTo As Color

    ''' <summary>
    ''' Builds the 256 index colours: 1 to 9 fixed, 10 to 249 in 24 hues 15 degrees apart, each in
    ''' five brightness steps (255, 204, 153, 127, 76) at full and half saturation, and 250 to 255 grey.
    ''' </summary>
    Public Sub New()
        Dim fixed() As Integer = {&H0, &HFF0000, &HFFFF00, &HFF00, &HFFFF, &HFF, &HFF00FF, &HFFFFFF, &H808080, &HC0C0C0}
        For i As Integer = 0 To 9
            ACAD_Color(i) = Color.FromArgb(255, Color.FromArgb(fixed(i)))
        Next
        Dim steps() As Integer = {255, 204, 153, 127, 76}
        For i As Integer = 10 To 249
            Dim hue As Double = ((i - 10) \ 10) * 15
            Dim v As Double = steps(((i - 10) Mod 10) \ 2)
            Dim half As Boolean = ((i - 10) Mod 2) = 1
            Dim rgb(2) As Double
            For c As Integer = 0 To 2
                ' channel level of the pure hue: red at 0, green at 120 and blue at 240 degrees
                Dim d As Double = Math.Abs(((hue - c * 120 + 540) Mod 360) - 180)
                rgb(c) = Math.Min(1, Math.Max(0, (120 - d) / 60))
                If half Then rgb(c) = 0.5 + rgb(c) / 2
            Next
            ACAD_Color(i) = Color.FromArgb(CInt(rgb(0) * v), CInt(rgb(1) * v), CInt(rgb(2) * v))
        Next
        For i As Integer = 250 To 255
            Dim g As Integer = 51 + CInt((i - 250) * 40.8)
            ACAD_Color(i) = Color.FromArgb(g, g, g)
        Next
        ACAD_Color_Red = ACAD_Color(1) : ACAD_Color_Yellow = ACAD_Color(2) : ACAD_Color_Green = ACAD_Color(3)
        ACAD_Color_Cyan = ACAD_Color(4) : ACAD_Color_Blue = ACAD_Color(5) : ACAD_Color_Magenta = ACAD_Color(6)
        ACAD_Color_White = ACAD_Color(7)

        panelColordefault = ACAD_Color(8)
        tileColorFabric = ACAD_Color(51)
        tileColorGlazed = ACAD_Color(131)
        tileColorSteel = ACAD_Color(9)
        tileColorWood = ACAD_Color(33)
        tileColorLaminate = ACAD_Color(41)
        tileColorWhiteboard = ACAD_Color(7)
        tileColorFundation = ACAD_Color(253)
        tileColorPerforated = ACAD_Color(252)
        Color_1 = tileColorFabric : Color_2 = ACAD_Color(11) : Color_3 = ACAD_Color(31) : Color_4 = ACAD_Color(71)
        Color_5 = ACAD_Color(91) : Color_6 = ACAD_Color(151) : Color_7 = ACAD_Color(171) : Color_8 = ACAD_Color(191)
        Color_9 = ACAD_Color(211) : Color_10 = ACAD_Color(231)
    End Sub

    ''' <summary>
    ''' The index (1 to 255, three digits, e.g. "001" for red) of the palette colour nearest to c.
    ''' </summary>
    Public Function FindACAD_Color(ByVal c As Color) As String
        Dim best As Integer = 1, bestDistance As Integer = Integer.MaxValue
        For i As Integer = 1 To 255
            Dim dr As Integer = CInt(c.R) - ACAD_Color(i).R, dg As Integer = CInt(c.G) - ACAD_Color(i).G, db As Integer = CInt(c.B) - ACAD_Color(i).B
            Dim d As Integer = dr * dr + dg * dg + db * db
            If d < bestDistance Then best = i : bestDistance = d
        Next
        Return Format(best, "000")
    End Function

    ''' <summary>
    ''' Lets the user pick a colour, starting at LoadColor, with the ten palette colours (OLE values)
    ''' as custom colours. On OK the choice and the palette, as edited in the dialog, are kept.
    ''' </summary>
    Public Sub LoadColorPicker(ByVal LoadColor As Color, ByVal ColorList As String, ByVal LabelList As String)
        Dim colors() As String = ColorList.Split(" "c)
        Dim labels() As String = LabelList.Split(" "c)
        Using dlg As New ColorDialog
            dlg.FullOpen = True
            dlg.Color = LoadColor
            dlg.CustomColors = colors.Select(Function(s) CInt(cComm.ConvertStrToDbl(s))).ToArray()
            OkToChangeColor = (dlg.ShowDialog() = DialogResult.OK)
            If Not OkToChangeColor Then Exit Sub
            PreviouseColor = LoadColor
            ColorToChangeTo = dlg.Color
            For i As Integer = 1 To 10
                If i <= dlg.CustomColors.Length Then ColorPal_Color(i) = ColorTranslator.FromOle(dlg.CustomColors(i - 1))
                If i <= labels.Length Then ColorPal_Label(i) = labels(i - 1)
            Next
        End Using
    End Sub

End Class
