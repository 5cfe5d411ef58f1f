Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ex_FlushGlassInset_Panel2 As PictureBox
    Public WithEvents Label6 As Label
    Friend WithEvents Ex_FlushGlassInset_Panel1 As PictureBox
    Public WithEvents Label7 As Label
    Friend WithEvents Ex_FlushGlassInset_Panel0 As PictureBox
    Friend WithEvents Ex_ElevatedGlassInset_Panel1 As PictureBox
    Friend WithEvents Ex_ElevatedGlassInset_Panel2 As PictureBox
    Public WithEvents Label18 As Label
    Public WithEvents Label27 As Label
    Friend WithEvents Ex_ElevatedGlassInset_Panel0 As PictureBox
    Public WithEvents Label30 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents TabPage22 As TabPage
    Friend WithEvents Ex_StretchSolid41 As TDIPAD
    Friend WithEvents Ex_StretchSolid35 As TDIPAD
    Friend WithEvents Ex_StretchSolid21 As TDIPAD
    Friend WithEvents Ex_StretchSolid27 As TDIPAD
    Friend WithEvents Ex_StretchSolid28 As TDIPAD
    Friend WithEvents Ex_StretchSolid22 As TDIPAD
    Friend WithEvents Ex_StretchSolid6 As TDIPAD
    Friend WithEvents Label53 As Label
    Friend WithEvents TabPage23 As TabPage
    Friend WithEvents Ex_StretchSolidA35 As TDIPAD
    Friend WithEvents Ex_StretchSolidA41 As TDIPAD
End Class
