Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnuPopupTile As System.Windows.Forms.ContextMenuStrip

End Class
