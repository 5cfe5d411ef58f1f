Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents lblTotalHeight As Label
    Public WithEvents lblBaseHeight As Label
    Public WithEvents LabelBaseHeight As Label
    Public WithEvents lblAddOnHeight As Label
    Public WithEvents LabelTotalHeight As Label
    Public WithEvents LabelStackHeight As Label
End Class
