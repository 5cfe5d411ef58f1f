Imports PBProject.v8

Public Class Part008_PBProjectTests

    <Fact>
    Public Sub NewProjectThenOpen_MakesTheFoldersAndListsItsTypes()
        Dim root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(root)
        Dim ini As String = Path.Combine(root, "WELVOVO.ini")
        Using host As New Form, project As New PBProject.v8.PBProject
            ' Button.PerformClick only clicks a button that can be selected, so the control is put
            ' on a form that is shown first.
            host.Controls.Add(project)
            host.Show()
            project.LoadProject(ini, "WELVOVO", Nothing)
            ' New projects are made under myDocument, as the folder checked below shows: root
            ' joined with MyProject.prj.
            project.myDocument = root
            ' Each responder picks forms by kind. Forms other than the host and the input box get
            ' OK and later Yes. The input box is accepted with its default text, which the asserts
            ' below expect to give MyProject.prj.
            Answer(Sub() CType(Field(project, "cmdNewProject"), Button).PerformClick(),
                   Function(f) Upon(f IsNot host AndAlso Not TypeOf f Is frmInputBox, Sub() Press(f, "OK")),
                   Function(f) Upon(TypeOf f Is frmInputBox, Sub() Press(f, "OK")),
                   Function(f) Upon(f IsNot host AndAlso Not TypeOf f Is frmInputBox, Sub() Press(f, "Yes")))

            Dim folder As String = Path.Combine(root, "MyProject.prj")
            ' GetDirectories returns folders in no set order, so the names are sorted before they
            ' are compared with exactly these three subfolders.
            Assert.Equal({"3DSYM", "DRAWINGS", "SIFFILES"}, Directory.GetDirectories(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
            Assert.Equal("MyProject.prj", New SelreBex.v8.cComm().INI_Read("WELVOVO", "Project Name", ini, ""))
            ' Backslashes in the stored path become slashes, so GetFullPath can normalise it into
            ' the same form as folder.
            Assert.Equal(folder, Path.GetFullPath(New SelreBex.v8.cComm().INI_Read("WELVOVO", "Project Path", ini, "").Replace("\", "/")))

            ' One type file in 3DSYM, so opening the project must count exactly one panel type.
            File.WriteAllText(Path.Combine(folder, "3DSYM", "P1.msb"), "PW=36" & vbCrLf)
            project.ProjectPath = folder
            Answer(Sub() CType(Field(project, "btnOpenProject"), Button).PerformClick(),
                   Function(f) Upon(f IsNot host, Sub() Press(f, "OK")),
                   Function(f) Upon(f IsNot host, Sub() Press(f, "Yes")))
            Assert.Equal(1, project.PanelTypes)
            Assert.Equal("MyProject.prj", project.ProjectName)
        End Using
    End Sub

    <Fact>
    Public Sub TypeWidths_SkipsAShortLineInTheTypeFile()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        ' The middle line X has no PW= entry, so only the two PW values, 36 and 42, should reach
        ' the width list.
        File.WriteAllText(Path.Combine(folder, "P1.msb"), "PW=36" & vbCrLf & "X" & vbCrLf & "PW=42" & vbCrLf)
        Using host As New Form, project As New PBProject.v8.PBProject
            host.Controls.Add(project)
            host.Show()
            ' The type folder is set directly, without loading a project, before the type list is
            ' rebuilt from it.
            project.the3DSym_Dir = folder
            project.UpdateTypeList()
            ' Selecting the first built type is what fills lstTypeWidths from its file.
            Answer(Sub() CType(Field(project, "lstTypesBuilt"), ListBox).SelectedIndex = 0)
            Assert.Equal({"36", "42"}, CType(Field(project, "lstTypeWidths"), ListBox).Items.Cast(Of String)())
        End Using
    End Sub
End Class
