Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Protected WithEvents mnuMain As MenuStrip
End Class
