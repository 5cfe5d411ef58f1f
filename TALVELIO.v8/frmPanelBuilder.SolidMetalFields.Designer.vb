Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_Solid1 As TDIPAD
    Friend WithEvents Ex_Solid0 As TDIPAD
    Friend WithEvents Label60 As Label
    Friend WithEvents TabPage20 As TabPage
    Friend WithEvents Label114 As Label
    Friend WithEvents Ex_FullHeightSolid1 As TDIPAD
    Friend WithEvents Ex_FullHeightSolid0 As TDIPAD
    Friend WithEvents Tab_Page5 As TabControl
    Friend WithEvents TabPage25 As TabPage
    Friend WithEvents Ex_Metal37 As TDIPAD
    Friend WithEvents Ex_Metal8 As TDIPAD
    Friend WithEvents Ex_Metal7 As TDIPAD
    Friend WithEvents Ex_Metal6 As TDIPAD
    Friend WithEvents Ex_Metal5 As TDIPAD
    Friend WithEvents Ex_Metal4 As TDIPAD
    Friend WithEvents Ex_Metal3 As TDIPAD
    Friend WithEvents Ex_Metal2 As TDIPAD
    Friend WithEvents Ex_Metal1 As TDIPAD
    Friend WithEvents Ex_Metal0 As TDIPAD
    Friend WithEvents Label12 As Label
    Friend WithEvents Tab_Page8 As TabControl
    Friend WithEvents TabPage14 As TabPage
    Friend WithEvents Ex_MetalPowerL4 As TDIPAD
    Friend WithEvents Ex_MetalPowerL27 As TDIPAD
    Friend WithEvents Ex_MetalPowerL2 As TDIPAD
End Class
