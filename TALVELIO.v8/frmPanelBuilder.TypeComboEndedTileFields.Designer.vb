Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_SolidA41 As TDIPAD
    Friend WithEvents EX_SolidPowerUAE28 As TDIPAD
    Friend WithEvents EX_SolidPowerUAE22 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntA28 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntA22 As TDIPAD
    Friend WithEvents Tab_Page9 As TabControl
    Friend WithEvents cboTypes As ComboBox
    Friend WithEvents Label233 As Label
    Friend WithEvents Ex_Metal27 As TDIPAD
    Friend WithEvents Ex_MetalA35 As TDIPAD
    Friend WithEvents Label236 As Label
    Friend WithEvents Ex_Solid27 As TDIPAD
    Friend WithEvents Ex_SolidA35 As TDIPAD
    Friend WithEvents Ex_SolidA22 As TDIPAD
    Friend WithEvents Ex_TackA35 As TDIPAD
    Friend WithEvents Label239 As Label
    Friend WithEvents Ex_TackA22 As TDIPAD
    Friend WithEvents Ex_TackA21 As TDIPAD
    Friend WithEvents Ex_TackA6 As TDIPAD
    Friend WithEvents Ex_TackL27 As TDIPAD
    Friend WithEvents TabPage38 As TabPage
    Friend WithEvents Label240 As Label
End Class
