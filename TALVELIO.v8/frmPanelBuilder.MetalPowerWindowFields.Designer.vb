Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_MetalPowerL1 As TDIPAD
    Friend WithEvents Ex_MetalPowerL0 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL4 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL3 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL2 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL1 As TDIPAD
    Friend WithEvents Ex_MetalPowerIntL0 As TDIPAD
    Friend WithEvents Tab_Page13 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_ElevatedWindow3 As System.Windows.Forms.PictureBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Ex_ElevatedWindow1 As System.Windows.Forms.PictureBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Ex_ElevatedWindow0 As System.Windows.Forms.PictureBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Ex_ElevatedWindow2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_ElevatedDblWindow3 As System.Windows.Forms.PictureBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Ex_ElevatedDblWindow1 As System.Windows.Forms.PictureBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Ex_ElevatedDblWindow0 As System.Windows.Forms.PictureBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Ex_ElevatedDblWindow2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Tab_Page11 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_FlushSglWindow3 As System.Windows.Forms.PictureBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Ex_FlushSglWindow1 As System.Windows.Forms.PictureBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Ex_FlushSglWindow0 As System.Windows.Forms.PictureBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Ex_FlushSglWindow2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
