Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices

Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Public WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Ex_Flush_Wall3 As System.Windows.Forms.PictureBox
    Public WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Ex_Flush_Wall1 As System.Windows.Forms.PictureBox
    Public WithEvents Label120 As System.Windows.Forms.Label
    Public WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Ex_Flush_Wall0 As System.Windows.Forms.PictureBox
    Public WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Ex_Flush_Wall2 As System.Windows.Forms.PictureBox
    Public WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Ex_Convertible_Wall3 As System.Windows.Forms.PictureBox
    Public WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Ex_Convertible_Wall1 As System.Windows.Forms.PictureBox
    Public WithEvents Label105 As System.Windows.Forms.Label
    Public WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Ex_Convertible_Wall0 As System.Windows.Forms.PictureBox
    Public WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Ex_Convertible_Wall2 As System.Windows.Forms.PictureBox
    Friend WithEvents Tab_Page4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Ex_TackPowerL4 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerL3 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerL2 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerL1 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerL0 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerIntL4 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerIntL3 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerIntL2 As v8.TDIPAD
    Friend WithEvents Ex_TackPowerIntL1 As v8.TDIPAD
End Class
