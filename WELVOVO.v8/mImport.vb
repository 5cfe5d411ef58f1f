''' <summary>
''' Opens import files through the shared dialog. The first dialog starts in the project path, and
''' later dialogs start in the folder of the first file picked.
''' </summary>
Module mImport
    Public Enum ImportInfo
        Xpress
        TEKSif
        ProjectPty
    End Enum
    Public ImportPanelType As ImportInfo
    Public PanelTypeName() As String
    Public PanelTypeInfo() As JalmeVo.v8.cTekTypeStructure.PanelType
    Public ElementInfo() As JalmeVo.v8.cTekTypeStructure.ItemType

    Public MultiFileImport() As String

    Public Function ImportFile(ByVal defExt As String, ByVal Title As String, ByVal Filter As String, ByVal multiSel As Boolean) As String
        Static sInitDir As String
        If sInitDir = "" Then
            ImportFile = FileOpenDialog(defExt, Title, Filter, strTheProjectPath, multiSel)
            Dim iLoc As Integer = InStrRev(ImportFile, "\")
            ' InStrRev is 1-based, so C:\p\a.sif gives 5 and keeps C:\p\. A cancelled first dialog
            ' gives "", so sInitDir stays empty and the project path is used again.
            sInitDir = ImportFile.Substring(0, iLoc)
        Else
            ImportFile = FileOpenDialog(defExt, Title, Filter, sInitDir, multiSel)
        End If


    End Function


End Module
