Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents btHelp As System.Windows.Forms.ToolStripButton
    Protected WithEvents MnuToolBar As System.Windows.Forms.ToolStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label14 As System.Windows.Forms.Label
End Class
