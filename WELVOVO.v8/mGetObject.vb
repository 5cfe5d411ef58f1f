' GetObject(, class) attaches to a running program through COM, which Mono lacks. With no path
' the class's own ProgId type is made instead (CreateObject finds it among the loaded assemblies);
' the AutoCAD that runs this builder answers as "AutoCAD.Application".
Friend Module mGetObject
    Friend Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If String.IsNullOrEmpty(PathName) Then Return CreateObject([Class])
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
