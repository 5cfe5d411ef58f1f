<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTileOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTileOptions))
        Me.grpPattern = New System.Windows.Forms.GroupBox()
        Me.optLouveredSolo = New System.Windows.Forms.RadioButton()
        Me.picLargeDot = New System.Windows.Forms.PictureBox()
        Me.picDotSolo = New System.Windows.Forms.PictureBox()
        Me.picSquareSolo = New System.Windows.Forms.PictureBox()
        Me.picLouvered = New System.Windows.Forms.PictureBox()
        Me.optLargeDot = New System.Windows.Forms.RadioButton()
        Me.optDotSolo = New System.Windows.Forms.RadioButton()
        Me.optSquareSolo = New System.Windows.Forms.RadioButton()
        Me.optLouvered = New System.Windows.Forms.RadioButton()
        Me.picMetalSquareSolo1 = New System.Windows.Forms.PictureBox()
        Me.picMetalDotSolo1 = New System.Windows.Forms.PictureBox()
        Me.picMetalLouvered1 = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.picMetalLargeDot1 = New System.Windows.Forms.PictureBox()
        Me.picGlazeDotSolo1 = New System.Windows.Forms.PictureBox()
        Me.picGlazeSquareSolo1 = New System.Windows.Forms.PictureBox()
        Me.picGlazeLouvered1 = New System.Windows.Forms.PictureBox()
        Me.grpGlazedFinish = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.optFrost = New System.Windows.Forms.RadioButton()
        Me.optClear = New System.Windows.Forms.RadioButton()
        Me.grpPower = New System.Windows.Forms.GroupBox()
        Me.fraPowerloaction = New System.Windows.Forms.GroupBox()
        Me.OptUnderWKS = New System.Windows.Forms.RadioButton()
        Me.optAboverWKS = New System.Windows.Forms.RadioButton()
        Me.optBottom = New System.Windows.Forms.RadioButton()
        Me.optTop = New System.Windows.Forms.RadioButton()
        Me.internationalConfig = New System.Windows.Forms.Panel()
        Me.optInternationalCALA4Outlet = New System.Windows.Forms.RadioButton()
        Me.optInternationalCALA2Outlet = New System.Windows.Forms.RadioButton()
        Me.optInternationalPower1 = New System.Windows.Forms.RadioButton()
        Me.optInternationalPower4 = New System.Windows.Forms.RadioButton()
        Me.optInternationalPower3 = New System.Windows.Forms.RadioButton()
        Me.optInternationalPower2 = New System.Windows.Forms.RadioButton()
        Me.powerConfig = New System.Windows.Forms.Panel()
        Me.optCALA4Outlet = New System.Windows.Forms.RadioButton()
        Me.optCALA2Outlet = New System.Windows.Forms.RadioButton()
        Me.optPower = New System.Windows.Forms.RadioButton()
        Me.optComm = New System.Windows.Forms.RadioButton()
        Me.optPower_Comm = New System.Windows.Forms.RadioButton()
        Me.grpPattern.SuspendLayout()
        CType(Me.picLargeDot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDotSolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSquareSolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLouvered, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMetalSquareSolo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMetalDotSolo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMetalLouvered1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMetalLargeDot1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGlazeDotSolo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGlazeSquareSolo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGlazeLouvered1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGlazedFinish.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPower.SuspendLayout()
        Me.fraPowerloaction.SuspendLayout()
        Me.internationalConfig.SuspendLayout()
        Me.powerConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPattern
        '
        Me.grpPattern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpPattern.Controls.Add(Me.optLouveredSolo)
        Me.grpPattern.Controls.Add(Me.picLargeDot)
        Me.grpPattern.Controls.Add(Me.picDotSolo)
        Me.grpPattern.Controls.Add(Me.picSquareSolo)
        Me.grpPattern.Controls.Add(Me.picLouvered)
        Me.grpPattern.Controls.Add(Me.optLargeDot)
        Me.grpPattern.Controls.Add(Me.optDotSolo)
        Me.grpPattern.Controls.Add(Me.optSquareSolo)
        Me.grpPattern.Controls.Add(Me.optLouvered)
        Me.grpPattern.Location = New System.Drawing.Point(13, 11)
        Me.grpPattern.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpPattern.Name = "grpPattern"
        Me.grpPattern.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpPattern.Size = New System.Drawing.Size(266, 281)
        Me.grpPattern.TabIndex = 0
        Me.grpPattern.TabStop = False
        Me.grpPattern.Text = "Architectural Glazing Patterns"
        '
        'optLouveredSolo
        '
        Me.optLouveredSolo.AutoSize = True
        Me.optLouveredSolo.Location = New System.Drawing.Point(145, 41)
        Me.optLouveredSolo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optLouveredSolo.Name = "optLouveredSolo"
        Me.optLouveredSolo.Size = New System.Drawing.Size(72, 17)
        Me.optLouveredSolo.TabIndex = 10
        Me.optLouveredSolo.TabStop = True
        Me.optLouveredSolo.Text = "Louvered"
        Me.optLouveredSolo.UseVisualStyleBackColor = True
        '
        'picLargeDot
        '
        Me.picLargeDot.Image = CType(resources.GetObject("picLargeDot.Image"), System.Drawing.Image)
        Me.picLargeDot.Location = New System.Drawing.Point(12, 212)
        Me.picLargeDot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picLargeDot.Name = "picLargeDot"
        Me.picLargeDot.Size = New System.Drawing.Size(115, 45)
        Me.picLargeDot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLargeDot.TabIndex = 9
        Me.picLargeDot.TabStop = False
        '
        'picDotSolo
        '
        Me.picDotSolo.Image = CType(resources.GetObject("picDotSolo.Image"), System.Drawing.Image)
        Me.picDotSolo.Location = New System.Drawing.Point(12, 149)
        Me.picDotSolo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picDotSolo.Name = "picDotSolo"
        Me.picDotSolo.Size = New System.Drawing.Size(115, 45)
        Me.picDotSolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDotSolo.TabIndex = 5
        Me.picDotSolo.TabStop = False
        '
        'picSquareSolo
        '
        Me.picSquareSolo.Image = CType(resources.GetObject("picSquareSolo.Image"), System.Drawing.Image)
        Me.picSquareSolo.Location = New System.Drawing.Point(12, 86)
        Me.picSquareSolo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picSquareSolo.Name = "picSquareSolo"
        Me.picSquareSolo.Size = New System.Drawing.Size(115, 45)
        Me.picSquareSolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSquareSolo.TabIndex = 4
        Me.picSquareSolo.TabStop = False
        '
        'picLouvered
        '
        Me.picLouvered.Image = CType(resources.GetObject("picLouvered.Image"), System.Drawing.Image)
        Me.picLouvered.Location = New System.Drawing.Point(12, 23)
        Me.picLouvered.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picLouvered.Name = "picLouvered"
        Me.picLouvered.Size = New System.Drawing.Size(115, 45)
        Me.picLouvered.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLouvered.TabIndex = 3
        Me.picLouvered.TabStop = False
        '
        'optLargeDot
        '
        Me.optLargeDot.AutoSize = True
        Me.optLargeDot.Location = New System.Drawing.Point(145, 229)
        Me.optLargeDot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optLargeDot.Name = "optLargeDot"
        Me.optLargeDot.Size = New System.Drawing.Size(75, 17)
        Me.optLargeDot.TabIndex = 3
        Me.optLargeDot.TabStop = True
        Me.optLargeDot.Text = "Large Dot"
        Me.optLargeDot.UseVisualStyleBackColor = True
        '
        'optDotSolo
        '
        Me.optDotSolo.AutoSize = True
        Me.optDotSolo.Location = New System.Drawing.Point(145, 166)
        Me.optDotSolo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optDotSolo.Name = "optDotSolo"
        Me.optDotSolo.Size = New System.Drawing.Size(70, 17)
        Me.optDotSolo.TabIndex = 2
        Me.optDotSolo.TabStop = True
        Me.optDotSolo.Text = "Dot Solo"
        Me.optDotSolo.UseVisualStyleBackColor = True
        '
        'optSquareSolo
        '
        Me.optSquareSolo.AutoSize = True
        Me.optSquareSolo.Location = New System.Drawing.Point(145, 103)
        Me.optSquareSolo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optSquareSolo.Name = "optSquareSolo"
        Me.optSquareSolo.Size = New System.Drawing.Size(87, 17)
        Me.optSquareSolo.TabIndex = 1
        Me.optSquareSolo.TabStop = True
        Me.optSquareSolo.Text = "Square Solo"
        Me.optSquareSolo.UseVisualStyleBackColor = True
        '
        'optLouvered
        '
        Me.optLouvered.AutoSize = True
        Me.optLouvered.Location = New System.Drawing.Point(145, 41)
        Me.optLouvered.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optLouvered.Name = "optLouvered"
        Me.optLouvered.Size = New System.Drawing.Size(72, 17)
        Me.optLouvered.TabIndex = 0
        Me.optLouvered.TabStop = True
        Me.optLouvered.Text = "Louvered"
        Me.optLouvered.UseVisualStyleBackColor = True
        '
        'picMetalSquareSolo1
        '
        Me.picMetalSquareSolo1.Image = CType(resources.GetObject("picMetalSquareSolo1.Image"), System.Drawing.Image)
        Me.picMetalSquareSolo1.Location = New System.Drawing.Point(489, 148)
        Me.picMetalSquareSolo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picMetalSquareSolo1.Name = "picMetalSquareSolo1"
        Me.picMetalSquareSolo1.Size = New System.Drawing.Size(115, 45)
        Me.picMetalSquareSolo1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMetalSquareSolo1.TabIndex = 8
        Me.picMetalSquareSolo1.TabStop = False
        '
        'picMetalDotSolo1
        '
        Me.picMetalDotSolo1.Image = CType(resources.GetObject("picMetalDotSolo1.Image"), System.Drawing.Image)
        Me.picMetalDotSolo1.Location = New System.Drawing.Point(489, 85)
        Me.picMetalDotSolo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picMetalDotSolo1.Name = "picMetalDotSolo1"
        Me.picMetalDotSolo1.Size = New System.Drawing.Size(115, 45)
        Me.picMetalDotSolo1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMetalDotSolo1.TabIndex = 7
        Me.picMetalDotSolo1.TabStop = False
        '
        'picMetalLouvered1
        '
        Me.picMetalLouvered1.Image = CType(resources.GetObject("picMetalLouvered1.Image"), System.Drawing.Image)
        Me.picMetalLouvered1.Location = New System.Drawing.Point(489, 22)
        Me.picMetalLouvered1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picMetalLouvered1.Name = "picMetalLouvered1"
        Me.picMetalLouvered1.Size = New System.Drawing.Size(115, 45)
        Me.picMetalLouvered1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMetalLouvered1.TabIndex = 6
        Me.picMetalLouvered1.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(52, 299)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(71, 32)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(163, 299)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 32)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'picMetalLargeDot1
        '
        Me.picMetalLargeDot1.Image = CType(resources.GetObject("picMetalLargeDot1.Image"), System.Drawing.Image)
        Me.picMetalLargeDot1.Location = New System.Drawing.Point(489, 210)
        Me.picMetalLargeDot1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picMetalLargeDot1.Name = "picMetalLargeDot1"
        Me.picMetalLargeDot1.Size = New System.Drawing.Size(115, 45)
        Me.picMetalLargeDot1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMetalLargeDot1.TabIndex = 10
        Me.picMetalLargeDot1.TabStop = False
        '
        'picGlazeDotSolo1
        '
        Me.picGlazeDotSolo1.Image = CType(resources.GetObject("picGlazeDotSolo1.Image"), System.Drawing.Image)
        Me.picGlazeDotSolo1.Location = New System.Drawing.Point(630, 148)
        Me.picGlazeDotSolo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picGlazeDotSolo1.Name = "picGlazeDotSolo1"
        Me.picGlazeDotSolo1.Size = New System.Drawing.Size(115, 45)
        Me.picGlazeDotSolo1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGlazeDotSolo1.TabIndex = 13
        Me.picGlazeDotSolo1.TabStop = False
        '
        'picGlazeSquareSolo1
        '
        Me.picGlazeSquareSolo1.Image = CType(resources.GetObject("picGlazeSquareSolo1.Image"), System.Drawing.Image)
        Me.picGlazeSquareSolo1.Location = New System.Drawing.Point(630, 85)
        Me.picGlazeSquareSolo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picGlazeSquareSolo1.Name = "picGlazeSquareSolo1"
        Me.picGlazeSquareSolo1.Size = New System.Drawing.Size(115, 45)
        Me.picGlazeSquareSolo1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGlazeSquareSolo1.TabIndex = 12
        Me.picGlazeSquareSolo1.TabStop = False
        '
        'picGlazeLouvered1
        '
        Me.picGlazeLouvered1.Image = CType(resources.GetObject("picGlazeLouvered1.Image"), System.Drawing.Image)
        Me.picGlazeLouvered1.Location = New System.Drawing.Point(630, 22)
        Me.picGlazeLouvered1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picGlazeLouvered1.Name = "picGlazeLouvered1"
        Me.picGlazeLouvered1.Size = New System.Drawing.Size(115, 45)
        Me.picGlazeLouvered1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGlazeLouvered1.TabIndex = 11
        Me.picGlazeLouvered1.TabStop = False
        '
        'grpGlazedFinish
        '
        Me.grpGlazedFinish.Controls.Add(Me.PictureBox3)
        Me.grpGlazedFinish.Controls.Add(Me.PictureBox4)
        Me.grpGlazedFinish.Controls.Add(Me.optFrost)
        Me.grpGlazedFinish.Controls.Add(Me.optClear)
        Me.grpGlazedFinish.Location = New System.Drawing.Point(13, 11)
        Me.grpGlazedFinish.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpGlazedFinish.Name = "grpGlazedFinish"
        Me.grpGlazedFinish.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpGlazedFinish.Size = New System.Drawing.Size(266, 148)
        Me.grpGlazedFinish.TabIndex = 14
        Me.grpGlazedFinish.TabStop = False
        Me.grpGlazedFinish.Text = "Glazing Finish"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(12, 86)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(115, 45)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(12, 23)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(115, 45)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'optFrost
        '
        Me.optFrost.AutoSize = True
        Me.optFrost.Location = New System.Drawing.Point(145, 103)
        Me.optFrost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optFrost.Name = "optFrost"
        Me.optFrost.Size = New System.Drawing.Size(51, 17)
        Me.optFrost.TabIndex = 1
        Me.optFrost.TabStop = True
        Me.optFrost.Text = "Frost"
        Me.optFrost.UseVisualStyleBackColor = True
        '
        'optClear
        '
        Me.optClear.AutoSize = True
        Me.optClear.Location = New System.Drawing.Point(145, 41)
        Me.optClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optClear.Name = "optClear"
        Me.optClear.Size = New System.Drawing.Size(51, 17)
        Me.optClear.TabIndex = 0
        Me.optClear.TabStop = True
        Me.optClear.Text = "Clear"
        Me.optClear.UseVisualStyleBackColor = True
        '
        'grpPower
        '
        Me.grpPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpPower.Controls.Add(Me.fraPowerloaction)
        Me.grpPower.Controls.Add(Me.internationalConfig)
        Me.grpPower.Controls.Add(Me.powerConfig)
        Me.grpPower.Location = New System.Drawing.Point(13, 11)
        Me.grpPower.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpPower.Name = "grpPower"
        Me.grpPower.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpPower.Size = New System.Drawing.Size(266, 281)
        Me.grpPower.TabIndex = 15
        Me.grpPower.TabStop = False
        Me.grpPower.Text = "Power Configurations"
        '
        'fraPowerloaction
        '
        Me.fraPowerloaction.Controls.Add(Me.OptUnderWKS)
        Me.fraPowerloaction.Controls.Add(Me.optAboverWKS)
        Me.fraPowerloaction.Controls.Add(Me.optBottom)
        Me.fraPowerloaction.Controls.Add(Me.optTop)
        Me.fraPowerloaction.Location = New System.Drawing.Point(6, 188)
        Me.fraPowerloaction.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.fraPowerloaction.Name = "fraPowerloaction"
        Me.fraPowerloaction.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.fraPowerloaction.Size = New System.Drawing.Size(253, 90)
        Me.fraPowerloaction.TabIndex = 16
        Me.fraPowerloaction.TabStop = False
        Me.fraPowerloaction.Text = "Power Location"
        Me.fraPowerloaction.Visible = False
        '
        'OptUnderWKS
        '
        Me.OptUnderWKS.AutoSize = True
        Me.OptUnderWKS.Location = New System.Drawing.Point(95, 55)
        Me.OptUnderWKS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptUnderWKS.Name = "OptUnderWKS"
        Me.OptUnderWKS.Size = New System.Drawing.Size(125, 17)
        Me.OptUnderWKS.TabIndex = 15
        Me.OptUnderWKS.Text = "Under Worksurface"
        Me.OptUnderWKS.UseVisualStyleBackColor = True
        '
        'optAboverWKS
        '
        Me.optAboverWKS.AutoSize = True
        Me.optAboverWKS.Location = New System.Drawing.Point(95, 25)
        Me.optAboverWKS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optAboverWKS.Name = "optAboverWKS"
        Me.optAboverWKS.Size = New System.Drawing.Size(125, 17)
        Me.optAboverWKS.TabIndex = 14
        Me.optAboverWKS.Text = "Above Worksurface"
        Me.optAboverWKS.UseVisualStyleBackColor = True
        '
        'optBottom
        '
        Me.optBottom.AutoSize = True
        Me.optBottom.Checked = True
        Me.optBottom.Location = New System.Drawing.Point(6, 55)
        Me.optBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optBottom.Name = "optBottom"
        Me.optBottom.Size = New System.Drawing.Size(63, 17)
        Me.optBottom.TabIndex = 11
        Me.optBottom.TabStop = True
        Me.optBottom.Text = "Bottom"
        Me.optBottom.UseVisualStyleBackColor = True
        '
        'optTop
        '
        Me.optTop.AutoSize = True
        Me.optTop.Location = New System.Drawing.Point(6, 25)
        Me.optTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optTop.Name = "optTop"
        Me.optTop.Size = New System.Drawing.Size(43, 17)
        Me.optTop.TabIndex = 12
        Me.optTop.Text = "Top"
        Me.optTop.UseVisualStyleBackColor = True
        '
        'internationalConfig
        '
        Me.internationalConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.internationalConfig.Controls.Add(Me.optInternationalCALA4Outlet)
        Me.internationalConfig.Controls.Add(Me.optInternationalCALA2Outlet)
        Me.internationalConfig.Controls.Add(Me.optInternationalPower1)
        Me.internationalConfig.Controls.Add(Me.optInternationalPower4)
        Me.internationalConfig.Controls.Add(Me.optInternationalPower3)
        Me.internationalConfig.Controls.Add(Me.optInternationalPower2)
        Me.internationalConfig.Location = New System.Drawing.Point(2, 23)
        Me.internationalConfig.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.internationalConfig.Name = "internationalConfig"
        Me.internationalConfig.Size = New System.Drawing.Size(257, 164)
        Me.internationalConfig.TabIndex = 1
        '
        'optInternationalCALA4Outlet
        '
        Me.optInternationalCALA4Outlet.AutoSize = True
        Me.optInternationalCALA4Outlet.Location = New System.Drawing.Point(6, 135)
        Me.optInternationalCALA4Outlet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalCALA4Outlet.Name = "optInternationalCALA4Outlet"
        Me.optInternationalCALA4Outlet.Size = New System.Drawing.Size(230, 17)
        Me.optInternationalCALA4Outlet.TabIndex = 18
        Me.optInternationalCALA4Outlet.Text = "CALA Power && Communication 4 Outlet "
        Me.optInternationalCALA4Outlet.UseVisualStyleBackColor = True
        '
        'optInternationalCALA2Outlet
        '
        Me.optInternationalCALA2Outlet.AutoSize = True
        Me.optInternationalCALA2Outlet.Location = New System.Drawing.Point(6, 110)
        Me.optInternationalCALA2Outlet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalCALA2Outlet.Name = "optInternationalCALA2Outlet"
        Me.optInternationalCALA2Outlet.Size = New System.Drawing.Size(230, 17)
        Me.optInternationalCALA2Outlet.TabIndex = 17
        Me.optInternationalCALA2Outlet.Text = "CALA Power && Communication 2 Outlet "
        Me.optInternationalCALA2Outlet.UseVisualStyleBackColor = True
        '
        'optInternationalPower1
        '
        Me.optInternationalPower1.AutoSize = True
        Me.optInternationalPower1.Location = New System.Drawing.Point(6, 6)
        Me.optInternationalPower1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalPower1.Name = "optInternationalPower1"
        Me.optInternationalPower1.Size = New System.Drawing.Size(218, 17)
        Me.optInternationalPower1.TabIndex = 14
        Me.optInternationalPower1.TabStop = True
        Me.optInternationalPower1.Text = "4 Power Cut-Out,No Communications"
        Me.optInternationalPower1.UseVisualStyleBackColor = True
        '
        'optInternationalPower4
        '
        Me.optInternationalPower4.AutoSize = True
        Me.optInternationalPower4.Location = New System.Drawing.Point(6, 84)
        Me.optInternationalPower4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalPower4.Name = "optInternationalPower4"
        Me.optInternationalPower4.Size = New System.Drawing.Size(111, 17)
        Me.optInternationalPower4.TabIndex = 13
        Me.optInternationalPower4.TabStop = True
        Me.optInternationalPower4.Text = "2 Power Cut-Out"
        Me.optInternationalPower4.UseVisualStyleBackColor = True
        '
        'optInternationalPower3
        '
        Me.optInternationalPower3.AutoSize = True
        Me.optInternationalPower3.Location = New System.Drawing.Point(6, 58)
        Me.optInternationalPower3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalPower3.Name = "optInternationalPower3"
        Me.optInternationalPower3.Size = New System.Drawing.Size(160, 17)
        Me.optInternationalPower3.TabIndex = 12
        Me.optInternationalPower3.TabStop = True
        Me.optInternationalPower3.Text = "1 Communication Cut-Out"
        Me.optInternationalPower3.UseVisualStyleBackColor = True
        '
        'optInternationalPower2
        '
        Me.optInternationalPower2.AutoSize = True
        Me.optInternationalPower2.Location = New System.Drawing.Point(6, 32)
        Me.optInternationalPower2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optInternationalPower2.Name = "optInternationalPower2"
        Me.optInternationalPower2.Size = New System.Drawing.Size(252, 17)
        Me.optInternationalPower2.TabIndex = 11
        Me.optInternationalPower2.TabStop = True
        Me.optInternationalPower2.Text = "4 Power Cut-Out, 1 Communication Cut-Out"
        Me.optInternationalPower2.UseVisualStyleBackColor = True
        '
        'powerConfig
        '
        Me.powerConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.powerConfig.Controls.Add(Me.optCALA4Outlet)
        Me.powerConfig.Controls.Add(Me.optCALA2Outlet)
        Me.powerConfig.Controls.Add(Me.optPower)
        Me.powerConfig.Controls.Add(Me.optComm)
        Me.powerConfig.Controls.Add(Me.optPower_Comm)
        Me.powerConfig.Location = New System.Drawing.Point(2, 23)
        Me.powerConfig.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.powerConfig.Name = "powerConfig"
        Me.powerConfig.Size = New System.Drawing.Size(257, 164)
        Me.powerConfig.TabIndex = 0
        '
        'optCALA4Outlet
        '
        Me.optCALA4Outlet.AutoSize = True
        Me.optCALA4Outlet.Location = New System.Drawing.Point(6, 110)
        Me.optCALA4Outlet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCALA4Outlet.Name = "optCALA4Outlet"
        Me.optCALA4Outlet.Size = New System.Drawing.Size(230, 17)
        Me.optCALA4Outlet.TabIndex = 16
        Me.optCALA4Outlet.Text = "CALA Power && Communication 4 Outlet "
        Me.optCALA4Outlet.UseVisualStyleBackColor = True
        '
        'optCALA2Outlet
        '
        Me.optCALA2Outlet.AutoSize = True
        Me.optCALA2Outlet.Location = New System.Drawing.Point(6, 84)
        Me.optCALA2Outlet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optCALA2Outlet.Name = "optCALA2Outlet"
        Me.optCALA2Outlet.Size = New System.Drawing.Size(230, 17)
        Me.optCALA2Outlet.TabIndex = 15
        Me.optCALA2Outlet.Text = "CALA Power && Communication 2 Outlet "
        Me.optCALA2Outlet.UseVisualStyleBackColor = True
        '
        'optPower
        '
        Me.optPower.AutoSize = True
        Me.optPower.Checked = True
        Me.optPower.Location = New System.Drawing.Point(6, 6)
        Me.optPower.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optPower.Name = "optPower"
        Me.optPower.Size = New System.Drawing.Size(84, 17)
        Me.optPower.TabIndex = 14
        Me.optPower.TabStop = True
        Me.optPower.Text = "Power Only"
        Me.optPower.UseVisualStyleBackColor = True
        '
        'optComm
        '
        Me.optComm.AutoSize = True
        Me.optComm.Location = New System.Drawing.Point(6, 58)
        Me.optComm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optComm.Name = "optComm"
        Me.optComm.Size = New System.Drawing.Size(138, 17)
        Me.optComm.TabIndex = 12
        Me.optComm.Text = "Communications Only"
        Me.optComm.UseVisualStyleBackColor = True
        '
        'optPower_Comm
        '
        Me.optPower_Comm.AutoSize = True
        Me.optPower_Comm.Location = New System.Drawing.Point(6, 32)
        Me.optPower_Comm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optPower_Comm.Name = "optPower_Comm"
        Me.optPower_Comm.Size = New System.Drawing.Size(169, 17)
        Me.optPower_Comm.TabIndex = 11
        Me.optPower_Comm.Text = "Power and Communications"
        Me.optPower_Comm.UseVisualStyleBackColor = True
        '
        'frmTileOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(288, 346)
        Me.Controls.Add(Me.grpPower)
        Me.Controls.Add(Me.picGlazeDotSolo1)
        Me.Controls.Add(Me.picGlazeSquareSolo1)
        Me.Controls.Add(Me.picGlazeLouvered1)
        Me.Controls.Add(Me.picMetalLargeDot1)
        Me.Controls.Add(Me.picMetalSquareSolo1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.picMetalDotSolo1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.picMetalLouvered1)
        Me.Controls.Add(Me.grpGlazedFinish)
        Me.Controls.Add(Me.grpPattern)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(303, 381)
        Me.Name = "frmTileOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Element Options"
        Me.TopMost = True
        Me.grpPattern.ResumeLayout(False)
        Me.grpPattern.PerformLayout()
        CType(Me.picLargeDot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDotSolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSquareSolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLouvered, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMetalSquareSolo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMetalDotSolo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMetalLouvered1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMetalLargeDot1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGlazeDotSolo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGlazeSquareSolo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGlazeLouvered1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGlazedFinish.ResumeLayout(False)
        Me.grpGlazedFinish.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPower.ResumeLayout(False)
        Me.fraPowerloaction.ResumeLayout(False)
        Me.fraPowerloaction.PerformLayout()
        Me.internationalConfig.ResumeLayout(False)
        Me.internationalConfig.PerformLayout()
        Me.powerConfig.ResumeLayout(False)
        Me.powerConfig.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpPattern As System.Windows.Forms.GroupBox
    Friend WithEvents optDotSolo As System.Windows.Forms.RadioButton
    Friend WithEvents optSquareSolo As System.Windows.Forms.RadioButton
    Friend WithEvents optLouvered As System.Windows.Forms.RadioButton
    Friend WithEvents picSquareSolo As System.Windows.Forms.PictureBox
    Friend WithEvents picLouvered As System.Windows.Forms.PictureBox
    Friend WithEvents optLargeDot As System.Windows.Forms.RadioButton
    Friend WithEvents picDotSolo As System.Windows.Forms.PictureBox
    Friend WithEvents picLargeDot As System.Windows.Forms.PictureBox
    Friend WithEvents picMetalSquareSolo1 As System.Windows.Forms.PictureBox
    Friend WithEvents picMetalDotSolo1 As System.Windows.Forms.PictureBox
    Friend WithEvents picMetalLouvered1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picMetalLargeDot1 As System.Windows.Forms.PictureBox
    Friend WithEvents picGlazeDotSolo1 As System.Windows.Forms.PictureBox
    Friend WithEvents picGlazeSquareSolo1 As System.Windows.Forms.PictureBox
    Friend WithEvents picGlazeLouvered1 As System.Windows.Forms.PictureBox
    Friend WithEvents grpGlazedFinish As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents optFrost As System.Windows.Forms.RadioButton
    Friend WithEvents optClear As System.Windows.Forms.RadioButton
    Friend WithEvents optLouveredSolo As System.Windows.Forms.RadioButton
    Friend WithEvents grpPower As System.Windows.Forms.GroupBox
    Friend WithEvents internationalConfig As System.Windows.Forms.Panel
    Friend WithEvents optInternationalPower1 As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalPower4 As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalPower3 As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalPower2 As System.Windows.Forms.RadioButton
    Friend WithEvents powerConfig As System.Windows.Forms.Panel
    Friend WithEvents optPower As System.Windows.Forms.RadioButton
    Friend WithEvents optComm As System.Windows.Forms.RadioButton
    Friend WithEvents optPower_Comm As System.Windows.Forms.RadioButton
    Friend WithEvents fraPowerloaction As System.Windows.Forms.GroupBox
    Friend WithEvents OptUnderWKS As System.Windows.Forms.RadioButton
    Friend WithEvents optAboverWKS As System.Windows.Forms.RadioButton
    Friend WithEvents optBottom As System.Windows.Forms.RadioButton
    Friend WithEvents optTop As System.Windows.Forms.RadioButton
    Friend WithEvents optCALA4Outlet As System.Windows.Forms.RadioButton
    Friend WithEvents optCALA2Outlet As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalCALA4Outlet As System.Windows.Forms.RadioButton
    Friend WithEvents optInternationalCALA2Outlet As System.Windows.Forms.RadioButton
End Class
