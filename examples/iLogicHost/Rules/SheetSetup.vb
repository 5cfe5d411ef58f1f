' Puts the drawing on an A2 sheet and the view VIEW1 at half scale, centred at 200 x 150 mm.
Dim sheet = ThisDrawing.ActiveSheet
Console.WriteLine("Document " & ThisDoc.FileName(True) & " (" & ThisDoc.PathAndFileName(False) & ")")
Console.WriteLine("Sheet " & sheet.Name & ": " & sheet.Size & ", " & sheet.Width & " x " & sheet.Height & " mm")
sheet.ChangeSize("A2", MoveBorderItems := True)
Console.WriteLine("Changed to " & sheet.Size & ", " & sheet.Width & " x " & sheet.Height & " mm")
Dim view = sheet.View("VIEW1")
view.Scale = 0.5
view.SetCenter(200, 150)
Console.WriteLine("View " & view.Name & " of " & view.ModelDocument.DisplayName & ": scale " & view.ScaleString & ", centre " & view.Center.X & ", " & view.Center.Y & " mm")
ThisDoc.Save()
Console.WriteLine("Saved " & ThisDoc.FileName(True))
