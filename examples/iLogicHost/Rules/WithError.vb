' A rule with a mistake on line 4: the compiler's message names that line.
Dim sheet = ThisDrawing.ActiveSheet
Console.WriteLine(sheet.Name)
Dim width As Double = sheet.Widht
