Imports System.Windows.Forms
Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

End Class
