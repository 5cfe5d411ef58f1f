Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_MetalA6 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntA22 As TDIPAD
    Friend WithEvents TabPage32 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_MetalPowerIntA21 As TDIPAD
    Friend WithEvents TabPage37 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_SolidA27 As TDIPAD
    Friend WithEvents Ex_SolidA6 As TDIPAD
    Friend WithEvents Ex_SolidA21 As TDIPAD
    Friend WithEvents Ex_MetalA21 As TDIPAD
    Friend WithEvents Ex_TackPowerInt35 As TDIPAD
    Friend WithEvents EX_SolidPowerUAE27 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntA27 As TDIPAD
    Friend WithEvents Ex_MetalPowerA27 As TDIPAD
    Friend WithEvents Ex_SolidA28 As TDIPAD
    Friend WithEvents Ex_MetalPowerA28 As TDIPAD
    Friend WithEvents Ex_MetalPowerA22 As TDIPAD
    Friend WithEvents Ex_TackPowerIntA28 As TDIPAD
    Friend WithEvents Ex_TackPowerIntA22 As TDIPAD
    Friend WithEvents Ex_MetalA28 As TDIPAD
    Friend WithEvents Ex_MetalA22 As TDIPAD
End Class
