Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_TackL2 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_TackL1 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_TackL0 As TALVELIO.v8.TDIPAD
    Friend WithEvents pnlProperty As FlowLayoutPanel
    Friend WithEvents C1DockingTab As C1.Win.Command.C1DockingTab
    Friend WithEvents c1dtpPanelTypes As C1.Win.Command.C1DockingTabPage
    Friend WithEvents c1dtpProperties As C1.Win.Command.C1DockingTabPage
    Friend WithEvents lblProperties As Label
    Friend WithEvents PanelPropertyGrid As PropertyGrid
    Friend WithEvents ToptrimPropertyGrid As PropertyGrid
    Friend WithEvents ElementPropertyGrid As PropertyGrid
    Friend WithEvents mnuMatchOutToIn As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents mnuCMatchOutToIn As ToolStripMenuItem
    Public WithEvents Label43 As Label
    Friend WithEvents Ex_Elevated_Panel0 As PictureBox
    Public WithEvents Label65 As Label
    Public WithEvents Label66 As Label
    Friend WithEvents Ex_Flush_Panel0 As PictureBox
    Public WithEvents Label70 As Label
    Public WithEvents Label71 As Label
    Friend WithEvents Ex_Convertible_Panel0 As PictureBox
    Public WithEvents Label127 As Label
    Friend WithEvents TABG_14 As RadioButton
    Friend WithEvents TabPage30 As TabPage
    Friend WithEvents Ex_MetalA27 As TALVELIO.v8.TDIPAD
    Friend WithEvents TabPage27 As TabPage
    Friend WithEvents Ex_TackPowerIntA21 As TALVELIO.v8.TDIPAD
    Friend WithEvents TabPage28 As TabPage
    Friend WithEvents EX_SolidPowerUAE21 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_SolidPowerIntA21 As TALVELIO.v8.TDIPAD
    Friend WithEvents TabPage34 As TabPage
    Friend WithEvents TabPage35 As TabPage
    Friend WithEvents Ex_FBaseFeedA0 As TALVELIO.v8.TDIPAD
End Class
