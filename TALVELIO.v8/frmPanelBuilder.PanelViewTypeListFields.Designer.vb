Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form


    Public WithEvents OutsidePanel_raceway As Panel
    Friend WithEvents InsidePanel_raceway As Panel
    Friend WithEvents lblInside As Label
    Public WithEvents InsidePanel_1 As Panel
    Friend WithEvents lblOutside As Label
    Friend WithEvents InsidePanel_0 As Panel
    Friend WithEvents MarkInside_3 As Label
    Friend WithEvents MarkInside_2 As Label
    Friend WithEvents MarkInside_1 As Label
    Friend WithEvents lblInMark3 As Label
    Friend WithEvents OutsidePanel_0 As Panel
    Friend WithEvents MarkOutside_1 As Label
    Friend WithEvents MarkOutside_3 As Label
    Friend WithEvents MarkOutside_2 As Label
    Friend WithEvents lblOutMark3 As Label
    Friend WithEvents lblPanelOut0 As Label
    Friend WithEvents lblTopTrimText As Label
    Friend WithEvents lblToptrim As Label
    Friend WithEvents picTopTrimOption As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPanelTypeDescription As TextBox
    Friend WithEvents lstTypesList As ListBox
    Friend WithEvents Label115 As Label
    Friend WithEvents tlbPanelType As ToolStrip
    Friend WithEvents btnSavePanelType As ToolStripButton
    Friend WithEvents btnOpenPanelType As ToolStripButton
    Friend WithEvents btnPreviewPanelType As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents mnuDeleteType As ToolStripButton
    Friend WithEvents mnuRefreshType As ToolStripButton
    Friend WithEvents Label146 As Label
    Public WithEvents Label100 As Label
    Friend WithEvents Ex_Elevated_Wall3 As PictureBox
    Public WithEvents Label2 As Label
    Friend WithEvents Ex_Elevated_Wall1 As PictureBox
    Public WithEvents Label96 As Label
    Friend WithEvents Ex_Elevated_Wall2 As PictureBox
    Friend WithEvents Ex_Elevated_Wall0 As PictureBox
    Public WithEvents Label101 As Label
    Public WithEvents Label103 As Label
End Class
