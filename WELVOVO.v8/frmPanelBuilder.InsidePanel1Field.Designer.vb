Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents InsidePanel_1 As Panel
End Class
