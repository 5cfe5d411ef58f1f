' Lets a user load, create or open a panel project folder whose name ends in ".prj" and holds
' 3DSYM, DRAWINGS and SIFFILES subfolders, and browse the panel types stored in it. Project path,
' name and subfolder paths are kept in an INI file through cComm's INI_Read and INI_Write, so
' LoadProject must run first to set IniFileName, INIPath and the folder fields that every later
' step reads. The type list shows each "*.msb" file in 3DSYM. Selecting one fills the width list
' from that file's "PW=" lines and shows a same-named ".Jpeg" preview from SIFFILES.
' ClosePanelBuilder, set by the close button and read through PanelClose, is how the host learns
' that the user asked to close.
Option Explicit On
Option Strict Off
Imports PBComm = SelreBex

<Drawing.ToolboxBitmapAttribute(GetType(PBProject), "sif.bmp")> _
Public Class PBProject

#Region "Variable Declaration"

    Public ProjectLocation As String
    Public the3DSym_Dir As String
    Public Drawings_Dir As String
    Public SIFFiles_Dir As String
    Public INIPath As String
    Public IniFileName As String
    Public ClosePanelBuilder As Boolean
    ''' <summary>
    ''' User's documents folder, used as the browse start when no project is loaded and as the ChDir
    ''' target when the INI holds no project path.
    ''' </summary>
    Public myDocument As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public CurrentSelectedType As String
    ''' <summary>
    ''' Width text remembered from the width list's SelectedIndexChanged, so RefreshTypeWidthList
    ''' can reselect the same width after the list is rebuilt.
    ''' </summary>
    Public LastWidthSelected As String

    Private Design As Boolean
    Private bmpPanelType As Bitmap
    Private bAcad As Boolean
    Private theProjectName As String
    Private theProjectPath As String

#End Region

#Region "Function"

    ''' <summary>
    ''' Number of entries in the type list, which holds one name per "*.msb" file found in 3DSYM.
    ''' </summary>
    Public ReadOnly Property PanelTypes() As Integer
        Get
            PanelTypes = lstTypesBuilt.Items.Count
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> Public Property ACAD() As Boolean
        Get
            ACAD = bAcad
        End Get
        Set(ByVal Value As Boolean)
            bAcad = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property ProjectName() As String
        Get
            ProjectName = theProjectName
        End Get
        Set(ByVal Value As String)
            theProjectName = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property ProjectPath() As String
        Get
            ProjectPath = theProjectPath
        End Get
        Set(ByVal value As String)
            theProjectPath = value
        End Set
    End Property

    Function PanelClose() As Boolean
        PanelClose = ClosePanelBuilder
    End Function

    ''' <summary>
    ''' Only returns the caption text and does not assign it. Any code not matched falls to Case
    ''' Else and yields the bare "ProjectPanel" with no suffix, e.g. "TLE" gives "ProjectPanel for
    ''' TLE - Leverage" and "XYZ" gives "ProjectPanel".
    ''' </summary>
    Function SetFormCaption(ByVal CatalogCode As String) As String
        Dim sProjectPanel As String

        sProjectPanel = "ProjectPanel for "

        Select Case CatalogCode
            Case "TOS"
                SetFormCaption = sProjectPanel & "T/O/S"
            Case "TLE"
                SetFormCaption = sProjectPanel & "TLE - Leverage"
            Case "TQL"
                SetFormCaption = sProjectPanel & "TQL - Express Leverage"
            Case "TST"
                SetFormCaption = sProjectPanel & "Transit"
            Case "RIE"
                SetFormCaption = sProjectPanel & "IE"
            Case "TDI"
                SetFormCaption = sProjectPanel & "Deistrict"
            Case Else
                SetFormCaption = "ProjectPanel"
        End Select
    End Function

    ''' <summary>
    ''' Reads the project path and name saved in the INI, then uses ChDir to test that the folder
    ''' still exists. ChDir also changes the process's current directory as a side effect.
    ''' </summary>
    Sub LoadProject(ByVal strIniPath As String, ByVal strIniFileName As String, ByVal Iconn As System.Drawing.Icon)
        Dim m_PBComm As New PBComm.v8.cComm

        icon_icon = Iconn
        IniFileName = strIniFileName
        INIPath = strIniPath

        ProjectPath = m_PBComm.INI_Read(IniFileName, "Project Path", INIPath, "")
        ProjectName = m_PBComm.INI_Read(IniFileName, "Project Name", INIPath, "")

        ' CHECK FOR EXISTANCE OF CURRENT DIRECTORY
        Try
            If ProjectPath = "" Then
                ChDir(myDocument)
            Else
                ChDir(ProjectPath)
            End If
        Catch ex As Exception
            ProjectName = ""
            ProjectPath = ""
            the3DSym_Dir = ""
            Drawings_Dir = ""
            SIFFiles_Dir = ""
            m_PBComm.INI_Write(IniFileName, "Project Path", ProjectPath, INIPath)
            m_PBComm.INI_Write(IniFileName, "Project Name", ProjectName, INIPath)
            m_PBComm.INI_Write(IniFileName, "3DSym Path", the3DSym_Dir, INIPath)
            m_PBComm.INI_Write(IniFileName, "Drawing Path", Drawings_Dir, INIPath)
            m_PBComm.INI_Write(IniFileName, "SIF Path", SIFFiles_Dir, INIPath)
        End Try

        ' The subfolder fields are derived only when a path survives. With an empty path they keep
        ' their earlier values, which are blank after a failed ChDir and Nothing on a first load.
        If ProjectPath <> "" Then
            the3DSym_Dir = ProjectPath + "\3DSYM"
            Drawings_Dir = ProjectPath + "\DRAWINGS"
            SIFFiles_Dir = ProjectPath + "\SIFFILES"
        End If

    End Sub

    ''' <summary>
    ''' Clears both lists and relists the "*.msb" files from 3DSYM. Dir with a pattern starts the
    ''' scan, and each bare Dir() call returns the next match until it returns an empty string.
    ''' </summary>
    Public Sub UpdateTypeList()
        Dim strNewItem As String

        With lstTypeWidths
            .Items.Clear()
            .Refresh()
        End With

        With lstTypesBuilt
            .Items.Clear()
            .Refresh()
            ' Without this guard, an empty folder field would make the pattern "\*.msb" and scan
            ' the root of the current drive.
            strNewItem = If(String.IsNullOrEmpty(the3DSym_Dir), "", Dir(the3DSym_Dir + "\*.msb"))
            ' In VB a String compared with Nothing is also equal when it is "", so the loop stops
            ' at Dir's empty result. DoEvents keeps the UI responsive while long folders are read.
            Do While Not (strNewItem = Nothing)
                .Items.Add(strNewItem)
                strNewItem = Dir()
                Application.DoEvents()
            Loop
        End With

    End Sub

    ''' <summary>
    ''' Selects the first entry whose text equals LastWidthSelected. It does nothing if the list is
    ''' empty or no entry matches.
    ''' </summary>
    Private Sub RefreshTypeWidthList()
        Dim i As Integer

        With lstTypeWidths
            If .Items.Count > 0 Then
                For i = 0 To .Items.Count - 1
                    If CStr(.Items(i)) = LastWidthSelected Then
                        .SetSelected(i, True)
                        Exit For
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Re-highlights the named type through cComm, then restores the width that was selected
    ''' before, without reloading the width list.
    ''' </summary>
    Public Sub RestorPanelTypeList(ByVal strPanelTypeName As String)
        Dim PBComm As PBComm.v8.cComm

        PBComm = New PBComm.v8.cComm
        Call PBComm.HightlightPanelTypeList(lstTypesBuilt, ".msb", strPanelTypeName)

        ' setup back old width list
        Call RefreshTypeWidthList()

    End Sub

    ''' <summary>
    ''' Highlights the named type, then, for a non-empty name only, reloads its widths from
    ''' "&lt;name&gt;.msb", selects the first width and redraws the stored preview bitmap.
    ''' </summary>
    Public Sub UpdateUI(ByVal strPanelTypeName As String)
        Dim PBComm As PBComm.v8.cComm

        ' selected item change       
        PBComm = New PBComm.v8.cComm
        Call PBComm.HightlightPanelTypeList(lstTypesBuilt, ".msb", strPanelTypeName)

        Select Case strPanelTypeName
            ' "Is > """ matches any non-empty string, so an empty or Nothing name skips the reload
            ' and leaves the current width list in place.
            Case Is > ""
                'refresh width list

                Call UpdatePanelWidthList(strPanelTypeName + ".msb")
                If Me.lstTypeWidths.Items.Count > 0 Then
                    Me.lstTypeWidths.SetSelected(0, True)
                End If

                Call DisplayPanelTypeBitmap()

        End Select

        Call RefreshTypeWidthList()
        ' set project label
        Me.lblProjectName.Text = Me.ProjectName

    End Sub

#End Region

#Region "General Functions"

    ''' <summary>
    ''' Returns the chosen folder, or "" when the dialog is cancelled. Callers treat "" as "do
    ''' nothing".
    ''' </summary>
    Private Function BrowseForProjectFolder(ByVal Desc As String, ByVal SelectPath As String) As String

        With Me.FolderBrowser
            .Description = Desc
            .SelectedPath = SelectPath
            If .ShowDialog = DialogResult.OK Then
                BrowseForProjectFolder = .SelectedPath
            Else
                BrowseForProjectFolder = ""
            End If
        End With

    End Function

    ''' <summary>
    ''' Creates the project folder and its three subfolders with MkDir, one level at a time. This
    ''' relies on the parent chosen in the folder browser already existing.
    ''' </summary>
    Private Function CreateTheProjectFolders() As Boolean
        Dim m_PBComm As New PBComm.v8.cComm

        Try
            Call MkDir(ProjectPath) ' create directory project
            Call MkDir(ProjectPath + "\3DSYM") ' create subdirectory 3dsym
            Call MkDir(ProjectPath + "\DRAWINGS") ' create subdirectory drawing
            Call MkDir(ProjectPath + "\SIFFILES") ' create subdirectory 

        Catch ex As Exception When Err.Number = 75
            MsgBox("The Project  """ & ProjectName & """  already exist." & _
            vbCr & vbCr & "Please pick a location to place your new project that does not already" & _
            " contain a project, or select a different project name.", _
                    MsgBoxStyle.Exclamation, "  Invalid Project Location")
            ProjectName = ""
            ProjectPath = ""
            lblProjectName.Text = ProjectName
            CreateTheProjectFolders = False
            Exit Function
        Catch ex As Exception
            MsgBox(Err.Source & " caused an error while trying to create your project." & _
                    vbCr & vbCr & "Error Number  =  " & Err.Number & _
                    vbCr & "Error Description  =  " & Err.Description & _
                    vbCr & vbCr & "Would you like to try to continue create the project?", MsgBoxStyle.Information)
            CreateTheProjectFolders = False
            Exit Function
        End Try

        the3DSym_Dir = ProjectPath + "\3DSYM" '' C:\projectpanel\5add.prj\3DSYM
        Drawings_Dir = ProjectPath + "\DRAWINGS" ''C:\projectpanel\5add.prj\DRAWINGS
        SIFFiles_Dir = ProjectPath + "\SIFFILES" ''C:\projectpanel\5add.prj\SifFiles
        ' Only the path and name keys are written here. The caller follows with
        ' UpdateProject_INIFile to write all five keys.
        m_PBComm.INI_Write(IniFileName, "Project Path", ProjectPath, INIPath)
        m_PBComm.INI_Write(IniFileName, "Project Name", ProjectName, INIPath) ''ProjectName = 5add.prj, ProjectPath = C:\projectpanel\5add.prj

        CreateTheProjectFolders = True
    End Function

    ''' <summary>
    ''' Writes the current path, name and the three subfolder paths to the INI. Values are written
    ''' as they are, including blank ones.
    ''' </summary>
    Sub UpdateProject_INIFile()
        Dim m_PBComm As New PBComm.v8.cComm

        m_PBComm.INI_Write(IniFileName, "Project Path", ProjectPath, INIPath)
        m_PBComm.INI_Write(IniFileName, "Project Name", ProjectName, INIPath)
        m_PBComm.INI_Write(IniFileName, "3DSym Path", the3DSym_Dir, INIPath)
        m_PBComm.INI_Write(IniFileName, "Drawing Path", Drawings_Dir, INIPath)
        m_PBComm.INI_Write(IniFileName, "SIF Path", SIFFiles_Dir, INIPath)

    End Sub

    ''' <summary>
    ''' Resets both lists, the preview and the remembered type and width, so nothing from the
    ''' previous project stays visible. It does not clear bmpPanelType.
    ''' </summary>
    Private Sub ClearAll()
        With Me.lstTypesBuilt
            .Items.Clear()
            .Refresh()
        End With

        With Me.lstTypeWidths
            .Items.Clear()
            .Refresh()
        End With

        Call UpdatePicPanelType(Nothing)
        Me.CurrentSelectedType = ""
        Me.LastWidthSelected = ""

    End Sub

    ''' <summary>
    ''' Accepts a folder only if its name ends in ".PRJ" in any case and the folder and all three
    ''' subfolders exist. ByRef writes back the path with trailing separators removed, e.g.
    ''' "C:\Jobs\A.prj\" becomes "C:\Jobs\A.prj".
    ''' </summary>
    Private Function CheckTheProjectFolders(ByRef FolderPathToCheck As String) As Boolean
        If String.IsNullOrWhiteSpace(FolderPathToCheck) Then
            Return False
        End If

        Dim Path As String = FolderPathToCheck.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)

        If Not Path.EndsWith(".PRJ", StringComparison.OrdinalIgnoreCase) Then
            Return False
        End If

        ' The empty entry stands for the project folder itself, which is checked before its
        ' subfolders.
        Dim SubFolderArray As String() = {"", "3DSYM", "DRAWINGS", "SIFFILES"}

        For Each SubFolder As String In SubFolderArray

            Dim FullPath As String

            If SubFolder.Length = 0 Then
                FullPath = Path
            Else
                FullPath = IO.Path.Combine(Path, SubFolder)
            End If

            If Not IO.Directory.Exists(FullPath) Then
                Return False
            End If
        Next

        FolderPathToCheck = Path
        Return True
    End Function

    Public Sub UpdatePicPanelType(ByVal pic As Bitmap)
        If pic Is Nothing Then
            picPanelType.Image = Nothing
        Else
            picPanelType.Image = pic
        End If

        picPanelType.Refresh()
    End Sub

    ''' <summary>
    ''' Exits when no type is selected (Nothing or "") or no bitmap is stored, leaving whatever
    ''' image the picture box already shows.
    ''' </summary>
    Private Sub DisplayPanelTypeBitmap()
        If Me.CurrentSelectedType = Nothing Or bmpPanelType Is Nothing Then Exit Sub
        With picPanelType
            Me.pnlPicContainer.AutoScroll = False
            .Image = Nothing
            ' The box is reset to a fixed 310x255 frame before the size test. Image sizes are
            ' therefore compared with the frame and not with a size left behind by an earlier
            ' AutoSize.
            .Size = New System.Drawing.Size(310, 255)
            .Location = New System.Drawing.Point(4, 5)
            ' An image larger in either dimension is shown at full size with scroll bars, e.g.
            ' 400x200 scrolls because 400 > 310. A 300x250 image fits and is centred.
            If (Me.bmpPanelType.Height > .Height) Or (Me.bmpPanelType.Width > .Width) Then
                Me.pnlPicContainer.AutoScroll = True
                .SizeMode = PictureBoxSizeMode.AutoSize
            Else
                .SizeMode = PictureBoxSizeMode.CenterImage
            End If
            Call UpdatePicPanelType(Me.bmpPanelType)
        End With
    End Sub

#End Region

#Region "Control Event Processing"

    ''' <summary>
    ''' Creates a new project: the user picks a parent folder, enters a name, confirms, and then the
    ''' folders are built and the INI is written.
    ''' </summary>
    Private Sub cmdProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewProject.Click
        Dim strProjectPath As String
        Dim strProjectName As String
        Dim frmInputBox1 As New frmInputBox

        strProjectName = ""

        Try
            strProjectPath = BrowseForProjectFolder("Please select a folder to put new project in :" & vbCr & "(Folder should NOT end with "".PRJ"" )", Me.myDocument)

            If strProjectPath = "" Then Exit Sub

            ' A parent folder that itself ends in ".PRJ" would nest one project inside another, so
            ' it is refused. The inner Mid test checks the same last four characters as EndsWith.
            If UCase(strProjectPath).EndsWith(".PRJ") Then
                If UCase(Mid(strProjectPath, Len(strProjectPath) - 3, 4)) = ".PRJ" Then
                    MsgBox("Invalid folder was selected to locate the new project in." & vbCr & vbCr, MsgBoxStyle.Exclamation, "  Invalid Folder Selected")
                    Exit Sub
                End If
            Else

                ' m_ProjectName is read after each dialog, and the loop repeats while it is empty.
                ' On cancel, answering No to the confirmation blanks it so the dialog is shown
                ' again.
                Do Until strProjectName <> ""

                    If frmInputBox1.ShowDialog("Enter Project Name", _
                    "Please enter the name of your new project" & _
                    ":" & vbCr & vbCr & "(  i.e.  -  '" & _
                    "My Project' " & " )" & vbCr & "* NOTE - Project name" & _
                     " length limit = 75 characters", _
                    "MyProject", _
                     "My Project", False) = DialogResult.Cancel Then

                        If MsgBox("Are you sure you do not want to create new project?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Cancel Input New Project") = MsgBoxResult.Yes Then
                            m_ProjectName = ""
                            Exit Sub
                        Else
                            m_ProjectName = ""
                        End If
                    End If

                    strProjectName = m_ProjectName

                Loop


                If MsgBox("The selected Project Location  =  " & _
                            strProjectPath & vbCr & _
                            "The selected Project Name      =  " & _
                            strProjectName & vbCr & vbCr & _
                            "Create this project ?", _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                            "  Verify Information") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' Adds ".prj" unless the name already ends with it in any case. "abc" (under 4
                ' characters) becomes "abc.prj", "Plant" becomes "Plant.prj" because Mid gives
                ' "lant", and "Job.PRJ" is kept as it is.
                If Len(strProjectName) < 4 Then
                    strProjectName = strProjectName & ".prj"
                Else
                    If UCase(Mid(strProjectName, Len(strProjectName) - 3, 4)) <> ".PRJ" Then
                        strProjectName = strProjectName & ".prj"
                    End If
                End If

                ProjectName = strProjectName

                ' Avoids a doubled separator when the parent is a drive root, e.g. "C:\" with
                ' "Plant.prj" gives "C:\Plant.prj".
                If Mid(strProjectPath, Len(strProjectPath), 1) = "\" Then
                    ProjectPath = strProjectPath & ProjectName
                Else
                    ProjectPath = strProjectPath & "\" & ProjectName
                End If

                If CreateTheProjectFolders() = False Then
                    Exit Sub
                End If

                lblProjectName.Text = ProjectName

                Call UpdateProject_INIFile()
                Call ClearAll()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Create a new project")
        End Try

    End Sub

    ''' <summary>
    ''' Opens an existing project folder. It starts browsing at the current project when one is
    ''' loaded, otherwise at My Documents.
    ''' </summary>
    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenProject.Click
        Dim strProjectPath As String
        Dim strProjectName As String
        Dim strPath As String
        Dim intPosition As Integer

        If ProjectPath > "" Then
            strProjectPath = BrowseForProjectFolder("Please locate project folder to open :" _
                      & vbCr & "( Project folder name should end with "".PRJ"" )", ProjectPath)
        Else
            strProjectPath = BrowseForProjectFolder("Please locate project folder to open :" _
                      & vbCr & "( Project folder name should end with "".PRJ"" )", Me.myDocument)
        End If

        If strProjectPath <> "" Then

            If CheckTheProjectFolders(strProjectPath) Then

                ' Splits the validated path at its last separator. For "C:\Work\Job.PRJ" the
                ' separator is at position 8, so the name is "Job.PRJ" and Substring(0, 7) gives
                ' "C:\Work".
                intPosition = InStrRev(strProjectPath, IO.Path.DirectorySeparatorChar)
                strProjectName = Mid(strProjectPath, intPosition + 1)
                strPath = strProjectPath.Substring(0, intPosition - 1)

                If MsgBox("The selected Project Location  =  " & _
                            strPath & vbCr & _
                            "The selected Project Name      =  " & _
                            strProjectName & vbCr & vbCr & _
                            "Open this project ?", _
                            MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                            "  Verify Information") = MsgBoxResult.Yes Then

                    ProjectName = strProjectName
                    ProjectPath = strPath & "\" & ProjectName

                    the3DSym_Dir = ProjectPath + "\3DSYM"
                    Drawings_Dir = ProjectPath + "\DRAWINGS"
                    SIFFiles_Dir = ProjectPath + "\SIFFILES"
                    Call UpdateProject_INIFile()

                    lblProjectName.Text = ProjectName

                End If

                ' Runs whether or not the user confirmed. After a No, the3DSym_Dir still names the
                ' previously loaded project, so that project's types are relisted.
                ClearAll()

                With lstTypesBuilt
                    .Items.Clear()
                    .Refresh()

                    Dim strNewItem As String

                    strNewItem = If(String.IsNullOrEmpty(the3DSym_Dir), "", Dir(the3DSym_Dir + "\*.msb"))
                    Do While Not (strNewItem = Nothing)
                        .Items.Add(strNewItem)
                        strNewItem = Dir()
                        Application.DoEvents()
                    Loop
                End With
            Else
                MsgBox("Invalid project folder was selected.  Can not open the project.", _
                        MsgBoxStyle.Exclamation, "  Invalid Folder Selected")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Does not clear the project fields or lists. It sets the flag the host reads through
    ''' PanelClose and drops the preview bitmap.
    ''' </summary>
    Private Sub cmdCloseProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseProject.Click
        Design = False
        ClosePanelBuilder = True
        bmpPanelType = Nothing

        Call UpdatePicPanelType(Nothing)

    End Sub

    ''' <summary>
    ''' Stores the text of the chosen width, or "" when nothing is selected, for
    ''' RefreshTypeWidthList to restore later.
    ''' </summary>
    Private Sub lstTypeWidths_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTypeWidths.SelectedIndexChanged
        If Me.lstTypeWidths.SelectedItem IsNot Nothing Then
            Me.LastWidthSelected = Me.lstTypeWidths.SelectedItem
        Else
            Me.LastWidthSelected = ""
        End If
    End Sub

    Private Sub lstTypesBuilt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTypesBuilt.SelectedIndexChanged
        Dim strFileName As String = ""

        With Me.lstTypesBuilt
            ' A list cleared by ClearSelected or Items.Clear reports index -1 and lands in the
            ' Else branch, which blanks the selected type.
            If (.SelectedIndex >= 0) And (.Items.Count > 0) Then
                Me.CurrentSelectedType = .SelectedItem.ToString
                ' The type name is the text before the first dot, e.g. "Wall10.msb" becomes
                ' "Wall10". Entries come from a "*.msb" listing, so each one contains a dot.
                Me.CurrentSelectedType = Me.CurrentSelectedType.Substring(0, Me.CurrentSelectedType.IndexOf("."))
                strFileName = .SelectedItem
                Call UpdatePanelWidthList(strFileName)

                ' set first item list to selected
                With Me.lstTypeWidths
                    If .Items.Count > 0 Then .SetSelected(0, True)
                End With
                ' update the image
                strFileName = strFileName.Substring(0, strFileName.IndexOf("."))
                Me.CurrentSelectedType = strFileName
                ' The preview is looked up by type name in SIFFILES, e.g.
                ' "...\SIFFILES\Wall10.Jpeg". When the file is missing, bmpPanelType is cleared
                ' and DisplayPanelTypeBitmap exits early.
                Dim strImageName As String = Me.SIFFiles_Dir & "\" & strFileName & ".Jpeg"
                Dim bmp2 As Image
                If IO.File.Exists(strImageName) Then
                    bmp2 = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(strImageName)))
                Else
                    bmp2 = Nothing
                End If
                If bmp2 Is Nothing Then
                    Me.bmpPanelType = Nothing
                Else
                    ' The image is read from the file's bytes (a path with "\" reaches GDI+ only
                    ' through .NET's file calls), copied into a new Bitmap and the source disposed.
                    Me.bmpPanelType = New Bitmap(bmp2.Width, bmp2.Height)
                    ' Drawing at the source's own size with nearest-neighbour interpolation and no
                    ' smoothing copies the pixels unchanged.
                    Dim g2 As Graphics = Graphics.FromImage(bmpPanelType)
                    g2.SmoothingMode = Drawing2D.SmoothingMode.None
                    g2.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    g2.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
                    g2.DrawImage(bmp2, 0, 0, bmp2.Width, bmp2.Height)
                    g2.Dispose()
                    bmp2.Dispose()
                End If
                Call DisplayPanelTypeBitmap()
            Else
                Me.CurrentSelectedType = ""
            End If

        End With

    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderBrowser.HelpRequest

    End Sub

#End Region

#Region "Mouse Events"

    ''' <summary>
    ''' A click on empty space below the items (IndexFromPoint gives -1) while a type is selected
    ''' clears the selection, the widths and the preview.
    ''' </summary>
    Private Sub lstTypesBuilt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstTypesBuilt.MouseDown
        Dim i As Integer
        Dim iAmt As Integer
        Dim iGetSel As Integer

        iAmt = lstTypesBuilt.Items.Count
        iGetSel = lstTypesBuilt.IndexFromPoint(e.X, e.Y)

        ' The type name is taken from whichever item is selected when the handler runs, cut at its
        ' first dot the same way as in lstTypesBuilt_SelectedIndexChanged.
        If Not (lstTypesBuilt.SelectedItem Is Nothing) Then
            Me.CurrentSelectedType = lstTypesBuilt.SelectedItem.ToString
            Me.CurrentSelectedType = Me.CurrentSelectedType.Substring(0, Me.CurrentSelectedType.IndexOf("."))
        Else
            Me.CurrentSelectedType = ""
        End If

        If iGetSel = -1 And lstTypesBuilt.SelectedIndex >= 0 Then
            lstTypesBuilt.ClearSelected()
            Me.lstTypeWidths.Items.Clear()
            Call UpdatePicPanelType(Nothing)
            bmpPanelType = Nothing
            Exit Sub

        End If

        ' Each selected index is passed to INI_Write with "FileList" and "List".
        For i = 0 To iAmt - 1
            If lstTypesBuilt.GetSelected(i) = True Then
                Dim m_Pbcomm As New PBComm.v8.cComm
                Dim k As Integer
                k = k + 1
                m_Pbcomm.INI_Write("FileList", "List", i, INIPath)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the width list from lines beginning with "PW=" (case-sensitive) in the given .msb file
    ''' under 3DSYM. The text after the prefix is trimmed, so "PW= 36 " gives "36", and blank or
    ''' repeated values are skipped. A missing file leaves the list unchanged.
    ''' </summary>
    Private Sub UpdatePanelWidthList(ByVal FileString As String)
        Dim strEntry As String
        Dim strWidth As String
        Dim strPathFile As String

        strPathFile = Me.the3DSym_Dir & "\" & FileString

        If IO.File.Exists(strPathFile) Then
            ' Closes file number 1 first so FileOpen can reuse that number if an earlier read left
            ' it open.
            FileClose(1)
            Me.lstTypeWidths.BeginUpdate()
            Try
                FileOpen(1, strPathFile, OpenMode.Input)
                With Me.lstTypeWidths
                    .Items.Clear()

                    While Not EOF(1) ' Check for end of file.
                        strEntry = LineInput(1) ' Read line of to control array.
                        If strEntry > "" Then
                            If strEntry.StartsWith("PW=", StringComparison.Ordinal) Then
                                strWidth = Trim(strEntry.Substring(3))
                                If strWidth <> "" Then
                                    If OnList(strWidth) = False Then .Items.Add(strWidth)
                                End If
                            End If
                        End If
                    End While

                End With
                Application.DoEvents()
                FileClose(1)
            Catch ex As Exception
                MsgBox(ex.Message + vbCr + ex.ToString, MsgBoxStyle.Critical, "ProjectPanel - Error")
                ' Exit Sub still runs the Finally block, so EndUpdate and FileClose happen on
                ' errors too.
                Exit Sub
            Finally
                Me.lstTypeWidths.EndUpdate()
                FileClose(1)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Linear search of the width list for an exact text match. It returns the Function default of
    ''' False when nothing matches, including on an empty list.
    ''' </summary>
    Private Function OnList(ByRef sEntry As String) As Boolean
        Dim i As Integer
        With Me.lstTypeWidths
            For i = 0 To .Items.Count - 1
                If CStr(.Items(i)) = sEntry Then
                    OnList = True
                    Exit For
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' A click on the control's background outside the list clears the type selection.
    ''' </summary>
    Private Sub PBProject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.lstTypesBuilt.ClearSelected()
    End Sub

#End Region

End Class
