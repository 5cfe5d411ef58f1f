Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents Ex_FlushDblWindow3 As PictureBox
    Public WithEvents Label20 As Label
    Friend WithEvents Ex_FlushDblWindow1 As PictureBox
    Public WithEvents Label21 As Label
    Public WithEvents Label22 As Label
    Friend WithEvents Ex_FlushDblWindow0 As PictureBox
    Public WithEvents Label23 As Label
    Friend WithEvents Ex_FlushDblWindow2 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Tab_Page1 As TabControl
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Ex_TackD6 As TDIPAD
    Friend WithEvents Ex_TackD5 As TDIPAD
    Friend WithEvents Ex_TackD4 As TDIPAD
    Friend WithEvents Ex_TackD3 As TDIPAD
    Friend WithEvents Ex_TackD2 As TDIPAD
    Friend WithEvents Ex_TackD1 As TDIPAD
    Friend WithEvents Ex_TackD0 As TDIPAD
    Friend WithEvents Label83 As Label
    Friend WithEvents TabPage19 As TabPage
    Friend WithEvents Label136 As Label
    Friend WithEvents Ex_TackL9 As TDIPAD
    Friend WithEvents Ex_TackL8 As TDIPAD
    Friend WithEvents Ex_TackL7 As TDIPAD
    Friend WithEvents Ex_TackL6 As TDIPAD
    Friend WithEvents Ex_TackL5 As TDIPAD
    Friend WithEvents Ex_TackL4 As TDIPAD
    Friend WithEvents Ex_TackL3 As TDIPAD
End Class
