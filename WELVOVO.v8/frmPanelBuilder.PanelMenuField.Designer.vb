Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Protected WithEvents mnuPopupPanel As ContextMenuStrip
End Class
