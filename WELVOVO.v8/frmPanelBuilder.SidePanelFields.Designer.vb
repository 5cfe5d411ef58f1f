Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents OutsidePanel_2 As Panel
    Public WithEvents OutsidePanel_3 As Panel
    Public WithEvents OutsidePanel_1 As Panel
    Public WithEvents InsidePanel_3 As Panel
    Public WithEvents OutsidePanel_raceway As Panel
    Public WithEvents InsidePanel_2 As Panel
    Public WithEvents picHeightBox As Panel
End Class
