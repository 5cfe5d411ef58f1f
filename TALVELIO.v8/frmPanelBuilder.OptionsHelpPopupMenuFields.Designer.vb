Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuSIFTag5Color As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSIFTag4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPanelOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRemoveTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProperties As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlattened As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPanelMatrix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents mnuPopupPanel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCPanel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCatalogView_Panel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCSpecial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCRemoveSpecial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCRemoveTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCRemoveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCClearAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCMatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Protected WithEvents mnuPopupTile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTileColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTileToDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDefaultToTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCatalogView_Tile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMakeSpecials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents munRemoveSpecials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteTile As System.Windows.Forms.ToolStripMenuItem
End Class
