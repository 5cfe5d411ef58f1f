Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_MetalPowerA21 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntA28 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntA27 As TDIPAD
    Friend WithEvents Ex_MetalPowerL28 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL27 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL21 As TDIPAD
    Friend WithEvents Ex_MetalPowerL21 As TDIPAD
    Friend WithEvents Ex_Metal21 As TDIPAD
    Friend WithEvents Ex_TackL21 As TDIPAD
    Friend WithEvents Ex_SolidPowerD27 As TDIPAD
    Friend WithEvents Ex_SolidPowerD21 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntD27 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntD21 As TDIPAD
    Friend WithEvents Ex_Solid21 As TDIPAD
    Friend WithEvents Ex_TackPowerIntL27 As TDIPAD
    Friend WithEvents Ex_TackPowerIntL21 As TDIPAD
    Friend WithEvents Ex_TackPowerL21 As TDIPAD
    Friend WithEvents Ex_TackPowerL27 As TDIPAD
    Friend WithEvents Ex_TackPowerA22 As TDIPAD
End Class
