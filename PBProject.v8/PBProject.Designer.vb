<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PBProject
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnOpenProject = New System.Windows.Forms.Button()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdCloseProject = New System.Windows.Forms.Button()
        Me.cmdNewProject = New System.Windows.Forms.Button()
        Me.lstTypesBuilt = New System.Windows.Forms.ListBox()
        Me.lstTypeWidths = New System.Windows.Forms.ListBox()
        Me.pnlPicContainer = New System.Windows.Forms.Panel()
        Me.picPanelType = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlPicContainer.SuspendLayout()
        CType(Me.picPanelType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOpenProject
        '
        Me.btnOpenProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.btnOpenProject.Location = New System.Drawing.Point(131, 60)
        Me.btnOpenProject.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenProject.Name = "btnOpenProject"
        Me.btnOpenProject.Size = New System.Drawing.Size(120, 31)
        Me.btnOpenProject.TabIndex = 44
        Me.btnOpenProject.Text = "Open Project"
        Me.ToolTip.SetToolTip(Me.btnOpenProject, "Open an Existing Project")
        Me.btnOpenProject.UseVisualStyleBackColor = True
        '
        'lblProjectName
        '
        Me.lblProjectName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProjectName.AutoSize = True
        Me.lblProjectName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.lblProjectName.ForeColor = System.Drawing.Color.Blue
        Me.lblProjectName.Location = New System.Drawing.Point(4, 23)
        Me.lblProjectName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(129, 16)
        Me.lblProjectName.TabIndex = 42
        Me.lblProjectName.Text = "ProjectPanel Builder"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 16)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Project Name:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label2.Location = New System.Drawing.Point(-3, 50)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(667, 2)
        Me.Label2.TabIndex = 43
        '
        'cmdCloseProject
        '
        Me.cmdCloseProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCloseProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.cmdCloseProject.Location = New System.Drawing.Point(333, 60)
        Me.cmdCloseProject.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCloseProject.Name = "cmdCloseProject"
        Me.cmdCloseProject.Size = New System.Drawing.Size(87, 31)
        Me.cmdCloseProject.TabIndex = 45
        Me.cmdCloseProject.Text = "&Close"
        Me.ToolTip.SetToolTip(Me.cmdCloseProject, "Close Panel Builder")
        Me.cmdCloseProject.UseVisualStyleBackColor = True
        '
        'cmdNewProject
        '
        Me.cmdNewProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.cmdNewProject.Location = New System.Drawing.Point(3, 60)
        Me.cmdNewProject.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNewProject.Name = "cmdNewProject"
        Me.cmdNewProject.Size = New System.Drawing.Size(120, 31)
        Me.cmdNewProject.TabIndex = 46
        Me.cmdNewProject.Text = "New Project"
        Me.ToolTip.SetToolTip(Me.cmdNewProject, "Create a New Project")
        Me.cmdNewProject.UseVisualStyleBackColor = True
        '
        'lstTypesBuilt
        '
        Me.lstTypesBuilt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTypesBuilt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTypesBuilt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.lstTypesBuilt.FormattingEnabled = True
        Me.lstTypesBuilt.ItemHeight = 16
        Me.lstTypesBuilt.Location = New System.Drawing.Point(3, 118)
        Me.lstTypesBuilt.Margin = New System.Windows.Forms.Padding(4)
        Me.lstTypesBuilt.Name = "lstTypesBuilt"
        Me.lstTypesBuilt.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstTypesBuilt.Size = New System.Drawing.Size(193, 178)
        Me.lstTypesBuilt.TabIndex = 53
        Me.lstTypesBuilt.TabStop = False
        '
        'lstTypeWidths
        '
        Me.lstTypeWidths.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTypeWidths.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTypeWidths.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.lstTypeWidths.FormattingEnabled = True
        Me.lstTypeWidths.ItemHeight = 16
        Me.lstTypeWidths.Location = New System.Drawing.Point(201, 118)
        Me.lstTypeWidths.Margin = New System.Windows.Forms.Padding(4)
        Me.lstTypeWidths.Name = "lstTypeWidths"
        Me.lstTypeWidths.Size = New System.Drawing.Size(118, 178)
        Me.lstTypeWidths.TabIndex = 54
        Me.lstTypeWidths.TabStop = False
        '
        'pnlPicContainer
        '
        Me.pnlPicContainer.AutoScroll = True
        Me.pnlPicContainer.BackColor = System.Drawing.Color.White
        Me.pnlPicContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPicContainer.Controls.Add(Me.picPanelType)
        Me.pnlPicContainer.Location = New System.Drawing.Point(3, 332)
        Me.pnlPicContainer.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPicContainer.Name = "pnlPicContainer"
        Me.pnlPicContainer.Size = New System.Drawing.Size(417, 292)
        Me.pnlPicContainer.TabIndex = 55
        '
        'picPanelType
        '
        Me.picPanelType.BackColor = System.Drawing.Color.White
        Me.picPanelType.Location = New System.Drawing.Point(4, 6)
        Me.picPanelType.Margin = New System.Windows.Forms.Padding(4)
        Me.picPanelType.Name = "picPanelType"
        Me.picPanelType.Size = New System.Drawing.Size(406, 279)
        Me.picPanelType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picPanelType.TabIndex = 14
        Me.picPanelType.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label5.Location = New System.Drawing.Point(3, 315)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Panel Preview:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label4.Location = New System.Drawing.Point(199, 98)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 16)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Available Widths:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Label3.Location = New System.Drawing.Point(3, 98)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Available Types:"
        '
        'FolderBrowser
        '
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label6.Location = New System.Drawing.Point(0, 310)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(429, 1)
        Me.Label6.TabIndex = 59
        '
        'PBProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lstTypesBuilt)
        Me.Controls.Add(Me.lstTypeWidths)
        Me.Controls.Add(Me.pnlPicContainer)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOpenProject)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCloseProject)
        Me.Controls.Add(Me.cmdNewProject)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PBProject"
        Me.Size = New System.Drawing.Size(429, 625)
        Me.pnlPicContainer.ResumeLayout(False)
        CType(Me.picPanelType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOpenProject As System.Windows.Forms.Button
    Friend WithEvents lblProjectName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdNewProject As System.Windows.Forms.Button
    Friend WithEvents pnlPicContainer As System.Windows.Forms.Panel
    Friend WithEvents picPanelType As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lstTypesBuilt As System.Windows.Forms.ListBox
    Public WithEvents lstTypeWidths As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents cmdCloseProject As System.Windows.Forms.Button
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
