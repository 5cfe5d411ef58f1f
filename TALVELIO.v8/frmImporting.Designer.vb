<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImporting
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.chklstPanelType = New System.Windows.Forms.CheckedListBox()
		Me.mnuPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuClearAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuRefresh = New System.Windows.Forms.ToolStripMenuItem()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnImport = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.tmChecker = New System.Windows.Forms.Timer(Me.components)
		Me.mnuPopup.SuspendLayout()
		Me.SuspendLayout()
		'
		'chklstPanelType
		'
		Me.chklstPanelType.BackColor = System.Drawing.Color.White
		Me.chklstPanelType.CheckOnClick = True
		Me.chklstPanelType.ContextMenuStrip = Me.mnuPopup
		Me.chklstPanelType.FormattingEnabled = True
		Me.chklstPanelType.Location = New System.Drawing.Point(11, 48)
		Me.chklstPanelType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.chklstPanelType.Name = "chklstPanelType"
		Me.chklstPanelType.Size = New System.Drawing.Size(237, 202)
		Me.chklstPanelType.TabIndex = 12
		'
		'mnuPopup
		'
		Me.mnuPopup.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.mnuPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectAll, Me.mnuClearAll, Me.mnuRefresh})
		Me.mnuPopup.Name = "mnuPopup_File"
		Me.mnuPopup.Size = New System.Drawing.Size(140, 76)
		'
		'mnuSelectAll
		'
		Me.mnuSelectAll.ImageTransparentColor = System.Drawing.Color.White
		Me.mnuSelectAll.Name = "mnuSelectAll"
		Me.mnuSelectAll.Size = New System.Drawing.Size(139, 24)
		Me.mnuSelectAll.Text = "Check All"
		'
		'mnuClearAll
		'
		Me.mnuClearAll.Name = "mnuClearAll"
		Me.mnuClearAll.Size = New System.Drawing.Size(139, 24)
		Me.mnuClearAll.Text = "Clear All"
		'
		'mnuRefresh
		'
		Me.mnuRefresh.ImageTransparentColor = System.Drawing.Color.White
		Me.mnuRefresh.Name = "mnuRefresh"
		Me.mnuRefresh.Size = New System.Drawing.Size(139, 24)
		Me.mnuRefresh.Text = "Refresh"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(24, 260)
		Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(80, 38)
		Me.btnCancel.TabIndex = 10
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnImport
		'
		Me.btnImport.Location = New System.Drawing.Point(150, 260)
		Me.btnImport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.btnImport.Name = "btnImport"
		Me.btnImport.Size = New System.Drawing.Size(80, 38)
		Me.btnImport.TabIndex = 9
		Me.btnImport.Text = "Import"
		Me.btnImport.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(1, 14)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(154, 20)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Available Panel Types:"
		'
		'tmChecker
		'
		Me.tmChecker.Enabled = True
		'
		'frmImporting
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.ClientSize = New System.Drawing.Size(260, 305)
		Me.Controls.Add(Me.chklstPanelType)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnImport)
		Me.Controls.Add(Me.Label2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmImporting"
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Importing panel type"
		Me.TopMost = True
		Me.mnuPopup.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
	Friend WithEvents chklstPanelType As System.Windows.Forms.CheckedListBox
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnImport As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents tmChecker As System.Windows.Forms.Timer
	Protected WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuClearAll As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripMenuItem
End Class
