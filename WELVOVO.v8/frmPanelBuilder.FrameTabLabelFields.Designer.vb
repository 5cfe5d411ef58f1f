Partial Class frmPanelBuilder
	Inherits System.Windows.Forms.Form

	Public WithEvents Label268 As System.Windows.Forms.Label
	Public WithEvents _lblComm_20 As System.Windows.Forms.Label
	Public WithEvents _lblComm_17 As System.Windows.Forms.Label
	Public WithEvents _lblComm_18 As System.Windows.Forms.Label
	Public WithEvents _lblComm_3 As System.Windows.Forms.Label
	Public WithEvents Label108 As System.Windows.Forms.Label
	Public WithEvents Label101 As System.Windows.Forms.Label
	Public WithEvents Label106 As System.Windows.Forms.Label
	Public WithEvents Label252 As System.Windows.Forms.Label
	Public WithEvents Label102 As System.Windows.Forms.Label
	Public WithEvents Label104 As System.Windows.Forms.Label
	Public WithEvents Label105 As System.Windows.Forms.Label
	Public WithEvents Label107 As System.Windows.Forms.Label
	Public WithEvents Label97 As System.Windows.Forms.Label
	Public WithEvents Label182 As System.Windows.Forms.Label
End Class
