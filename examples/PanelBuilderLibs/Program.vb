Imports JalmeVo.v8

''' <summary>
''' "PanelBuilderLibs.exe INIFILE" shows ProjectPanel on the project that [WELVOVO] in INIFILE names;
''' "PanelBuilderLibs.exe specials" shows the specials dialog and prints what it hands back.
''' </summary>
Module Program
    Sub Main(args As String())
        If args.Length > 0 AndAlso args(0) = "specials" Then
            cSelriliaSpecials.ShowSpecialDialog(True, "36", "120.00", "Special panel", "SIF note", "Report note", "1001", "TLE")
            Console.WriteLine("Cancel=" & cSelriliaSpecials.Cancel & " Width=" & cSelriliaSpecials.specialWidth & " Request#=" & cSelriliaSpecials.specialPartnumber)
            Return
        End If
        Dim project As New PBProject.v8.PBProject
        project.LoadProject(args(0), "WELVOVO", Nothing)
        project.UpdateTypeList()
        project.UpdateUI("")
        Dim frm As New Form With {.Text = project.SetFormCaption("TLE"), .ClientSize = project.Size}
        frm.Controls.Add(project)
        Application.Run(frm)
    End Sub
End Module
