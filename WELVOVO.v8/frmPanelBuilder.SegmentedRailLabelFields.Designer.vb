Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents Label189 As Label
    Public WithEvents Label190 As Label
    Public WithEvents Label191 As Label
    Public WithEvents Label181 As Label
End Class
