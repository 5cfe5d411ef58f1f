Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPowerCommOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWhiteboardTrayOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents pnlGroup As Panel
    Friend WithEvents TabG_13 As RadioButton
    Friend WithEvents TabG_12 As RadioButton
    Friend WithEvents TabG_7 As RadioButton
    Friend WithEvents TabG_4 As RadioButton
    Friend WithEvents TabG_2 As RadioButton
    Friend WithEvents TabG_1 As RadioButton
    Friend WithEvents TabG_5 As RadioButton
    Friend WithEvents TabG_10 As RadioButton
    Friend WithEvents TabG_11 As RadioButton
    Friend WithEvents TabG_0 As RadioButton
    Friend WithEvents TabG_6 As RadioButton
    Friend WithEvents TabG_8 As RadioButton
    Friend WithEvents TabG_3 As RadioButton
    Friend WithEvents pnlDesign As Panel
    Public WithEvents picHeightBox As Panel
    Public WithEvents lblTotalHeight As Label
    Public WithEvents lblBaseHeight As Label
    Public WithEvents LabelBaseHeight As Label
    Friend WithEvents lblNumberOfAddOn As Label
    Public WithEvents lblAddOnHeight As Label
    Public WithEvents LabelTotalHeight As Label
    Public WithEvents LabelStackHeight As Label
    Friend WithEvents pnlType As Panel
    Public WithEvents outsidePic_0 As PictureBox
    Public WithEvents OutsidePanel_1 As Panel
    Public WithEvents outsidePic_1 As PictureBox
    Friend WithEvents lblPanelOut1 As Label

End Class
