Imports System.Data.OleDb
Imports DragButtonLib
Imports WELVOVO.v8.Module1
Imports WELVOVO.v8.My.Resources

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form
#Region "WINDOWS CONTROLS"
#Region "Windows Control Code"
#End Region
#End Region
End Class
