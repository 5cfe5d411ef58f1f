' Opens a file dialog for imports and keeps the folder of the first chosen file, so later dialogs
' open there.
Imports VB = Microsoft.VisualBasic
Imports JalmeVo.v8


Module mImport
    Public Enum ImportInfo
        Xpress
        TEKSif
        ProjectPty

    End Enum

    Public ImportPanelType As ImportInfo
    Public PanelTypeName() As String

    Public PanelTypeInfo() As cTekTypeStructure.PanelType
    Public ElementInfo() As cTekTypeStructure.ItemType
    Private ImportDirectory As String

    Public MultiFileImport() As String

    Public Function ImportFile(ByVal defExt As String, ByVal Title As String, _
                               ByVal Filter As String, ByVal multiSel As Boolean) As String

        If ImportDirectory = "" Then
            ImportFile = mPanelBuilder.FileOpenDialog(defExt, Title, Filter, strTheProjectPath, multiSel)
            ' InStrRev gives the 1-based position of the last backslash, so Substring keeps the
            ' folder with its trailing slash. For C:\p\f.txt, x is 5 and the folder is C:\p\. With
            ' no backslash, x is 0 and the folder stays empty.
            Dim x As Integer = InStrRev(ImportFile, "\")
            ImportDirectory = ImportFile.Substring(0, x)
        Else
            ImportFile = mPanelBuilder.FileOpenDialog(defExt, Title, Filter, ImportDirectory, multiSel)
        End If
    End Function

End Module
