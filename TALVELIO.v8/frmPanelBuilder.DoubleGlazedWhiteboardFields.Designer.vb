Partial Class frmPanelBuilder
	Inherits System.Windows.Forms.Form

	Friend WithEvents Ex_SingleGlazedL0 As TALVELIO.v8.TDIPAD
	Friend WithEvents tabDoubleGlazedL As System.Windows.Forms.TabPage
	Friend WithEvents Label191 As System.Windows.Forms.Label
	Friend WithEvents Ex_DoubleGlazedL2 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_DoubleGlazedL5 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_DoubleGlazedL4 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_DoubleGlazedL3 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_DoubleGlazedL1 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_DoubleGlazedL0 As TALVELIO.v8.TDIPAD
	Friend WithEvents Tab_Page3 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
	Friend WithEvents Ex_WhiteboardD3 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_WhiteboardD2 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_WhiteboardD1 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_WhiteboardD0 As TALVELIO.v8.TDIPAD
	Friend WithEvents Label88 As System.Windows.Forms.Label
	Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
	Friend WithEvents Label175 As System.Windows.Forms.Label
	Friend WithEvents Ex_WhiteboardL3 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_WhiteboardL2 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_WhiteboardL1 As TALVELIO.v8.TDIPAD
	Friend WithEvents Ex_WhiteboardL0 As TALVELIO.v8.TDIPAD
	Friend WithEvents Tab_Page10 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
	Friend WithEvents Label92 As System.Windows.Forms.Label
	Friend WithEvents lblAddOnSGNumber5 As System.Windows.Forms.Label
	Friend WithEvents lblAddOnSGNumber4 As System.Windows.Forms.Label
	Friend WithEvents lblAddOnSGNumber3 As System.Windows.Forms.Label
	Friend WithEvents lblAddOnSGNumber2 As System.Windows.Forms.Label
End Class
