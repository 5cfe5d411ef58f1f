Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_TackPowerIntL0 As TDIPAD
    Friend WithEvents Tab_Page2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_AccessoryD0 As TDIPAD
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Ex_AccessoryL2 As TDIPAD
    Friend WithEvents Ex_AccessoryL1 As TDIPAD
    Friend WithEvents Ex_AccessoryL0 As TDIPAD
    Friend WithEvents Tab_Page6 As System.Windows.Forms.TabControl
    Friend WithEvents Ex_SolidPowerD4 As TDIPAD
    Friend WithEvents Ex_SolidPowerD3 As TDIPAD
    Friend WithEvents Ex_SolidPowerD2 As TDIPAD
    Friend WithEvents Ex_SolidPowerD1 As TDIPAD
    Friend WithEvents Ex_SolidPowerD0 As TDIPAD
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_SolidPowerIntD4 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntD3 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntD2 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntD1 As TDIPAD
    Friend WithEvents Ex_SolidPowerIntD0 As TDIPAD
    Friend WithEvents Tab_Page12 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Ex_MBaseFeedL0 As TDIPAD
    Friend WithEvents Label158 As System.Windows.Forms.Label
End Class
