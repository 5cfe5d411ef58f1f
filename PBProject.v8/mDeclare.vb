Module mDeclare
    ''' <summary>
    ''' The builder's icon, handed to LoadProject and shown on this library's dialogs.
    ''' </summary>
    Public icon_icon As Drawing.Icon
    ''' <summary>
    ''' The name typed in frmInputBox; "" after Cancel.
    ''' </summary>
    Public m_ProjectName As String = ""
End Module
