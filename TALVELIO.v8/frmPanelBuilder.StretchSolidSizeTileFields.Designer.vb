Imports DragButtonLib.v8

Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_StretchSolidA22 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_StretchSolidA28 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_StretchSolidA21 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_StretchSolidA27 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_StretchSolidA6 As TALVELIO.v8.TDIPAD
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents mnuSolidStretch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ex_SolidPowerD35 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_TackPowerL35 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_TackPowerL41 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_MetalPowerL35 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_SolidPowerD41 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_Metal35 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_TackL35 As TALVELIO.v8.TDIPAD
    Friend WithEvents Ex_TackL41 As TALVELIO.v8.TDIPAD
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Ex_SingleGlazedL4_1 As TALVELIO.v8.TDIPAD
    Dim WithEvents _TDIPAd As TALVELIO.v8.TDIPAD

End Class
