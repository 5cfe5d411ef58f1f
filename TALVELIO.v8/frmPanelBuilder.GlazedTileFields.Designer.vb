Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_FBaseFeedL0 As TDIPAD
    Friend WithEvents Tab_Page7 As TabControl
    Friend WithEvents Ex_SingleGlazedD2 As TDIPAD
    Friend WithEvents Ex_SingleGlazedD5 As TDIPAD
    Friend WithEvents Ex_SingleGlazedD4 As TDIPAD
    Friend WithEvents Ex_SingleGlazedD3 As TDIPAD
    Friend WithEvents Ex_SingleGlazedD1 As TDIPAD
    Friend WithEvents Ex_SingleGlazedD0 As TDIPAD
    Friend WithEvents Label87 As Label
    Friend WithEvents Ex_DoubleGlazedD2 As TDIPAD
    Friend WithEvents Ex_DoubleGlazedD5 As TDIPAD
    Friend WithEvents Ex_DoubleGlazedD4 As TDIPAD
    Friend WithEvents Ex_DoubleGlazedD3 As TDIPAD
    Friend WithEvents Ex_DoubleGlazedD1 As TDIPAD
    Friend WithEvents Ex_DoubleGlazedD0 As TDIPAD
    Friend WithEvents tabSingleGlazedL As TabPage
    Friend WithEvents Label181 As Label
    Friend WithEvents Ex_SingleGlazedL2 As TDIPAD
    Friend WithEvents Ex_SingleGlazedL5 As TDIPAD
    Friend WithEvents Ex_SingleGlazedL3 As TDIPAD
    Friend WithEvents Ex_SingleGlazedL1 As TDIPAD
End Class
