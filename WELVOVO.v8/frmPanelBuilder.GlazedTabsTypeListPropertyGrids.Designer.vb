Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.Label119.TabIndex = 69
        Me.Label119.Text = "12""  H"
        Me.Label156.AutoSize = True
        Me.Label156.BackColor = System.Drawing.Color.Transparent
        Me.Label156.Location = New System.Drawing.Point(55, 25)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(195, 15)
        Me.Label156.TabIndex = 67
        Me.Label156.Text = "Symmetric Glazed Elements (KETW)"
        Me.Ex_GlazedSymmetric15.Image = My.Resources.Resources.Glazed_Frost_15
        Me.Ex_GlazedSymmetric15.Location = New System.Drawing.Point(150, 66)
        Me.Ex_GlazedSymmetric15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedSymmetric15.Name = "Ex_GlazedSymmetric15"
        Me.Ex_GlazedSymmetric15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_GlazedSymmetric15.TabIndex = 60
        Me.Ex_GlazedSymmetric15.TabStop = False
        Me.Ex_GlazedSymmetric15.Tag = "3"
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(50, 387)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(39, 15)
        Me.Label56.TabIndex = 65
        Me.Label56.Text = "30""  H"
        Me.Label154.AutoSize = True
        Me.Label154.BackColor = System.Drawing.Color.Transparent
        Me.Label154.Location = New System.Drawing.Point(190, 118)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(39, 15)
        Me.Label154.TabIndex = 61
        Me.Label154.Text = "15""  H"
        Me.Ex_GlazedSymmetric30.Image = My.Resources.Resources.Glazed_Frost_30
        Me.Ex_GlazedSymmetric30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_GlazedSymmetric30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedSymmetric30.Name = "Ex_GlazedSymmetric30"
        Me.Ex_GlazedSymmetric30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_GlazedSymmetric30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_GlazedSymmetric30.TabIndex = 64
        Me.Ex_GlazedSymmetric30.TabStop = False
        Me.Ex_GlazedSymmetric30.Tag = "8"
        Me.Ex_GlazedSymmetric24.Image = My.Resources.Resources.Glazed_Frost_24
        Me.Ex_GlazedSymmetric24.Location = New System.Drawing.Point(150, 153)
        Me.Ex_GlazedSymmetric24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedSymmetric24.Name = "Ex_GlazedSymmetric24"
        Me.Ex_GlazedSymmetric24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_GlazedSymmetric24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_GlazedSymmetric24.TabIndex = 62
        Me.Ex_GlazedSymmetric24.TabStop = False
        Me.Ex_GlazedSymmetric24.Tag = "6"
        Me.Label153.AutoSize = True
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Location = New System.Drawing.Point(190, 232)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(39, 15)
        Me.Label153.TabIndex = 63
        Me.Label153.Text = "24""  H"
        Me.Ex_GlazedSymmetric21.Image = My.Resources.Resources.Glazed_Frost_21
        Me.Ex_GlazedSymmetric21.Location = New System.Drawing.Point(10, 162)
        Me.Ex_GlazedSymmetric21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedSymmetric21.Name = "Ex_GlazedSymmetric21"
        Me.Ex_GlazedSymmetric21.Size = New System.Drawing.Size(115, 63)
        Me.Ex_GlazedSymmetric21.TabIndex = 70
        Me.Ex_GlazedSymmetric21.TabStop = False
        Me.Ex_GlazedSymmetric21.Tag = "5"
        Me.tbpgKETCW.BackColor = System.Drawing.Color.White
        Me.tbpgKETCW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbpgKETCW.Controls.Add(Me.Label118)
        Me.tbpgKETCW.Controls.Add(Me.Ex_GlazedCorridor12)
        Me.tbpgKETCW.Controls.Add(Me.Label117)
        Me.tbpgKETCW.Controls.Add(Me.Ex_GlazedCorridor15)
        Me.tbpgKETCW.Controls.Add(Me.Label168)
        Me.tbpgKETCW.Controls.Add(Me.Ex_GlazedCorridor30)
        Me.tbpgKETCW.Controls.Add(Me.Label164)
        Me.tbpgKETCW.Controls.Add(Me.Label169)
        Me.tbpgKETCW.Controls.Add(Me.Ex_GlazedCorridor24)
        Me.tbpgKETCW.Controls.Add(Me.Label170)
        Me.tbpgKETCW.Controls.Add(Me.Ex_GlazedCorridor21)
        Me.tbpgKETCW.Location = New System.Drawing.Point(4, 24)
        Me.tbpgKETCW.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpgKETCW.Name = "tbpgKETCW"
        Me.tbpgKETCW.Size = New System.Drawing.Size(306, 473)
        Me.tbpgKETCW.TabIndex = 3
        Me.tbpgKETCW.Text = "KETCW"
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Location = New System.Drawing.Point(51, 232)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(39, 15)
        Me.Label118.TabIndex = 100
        Me.Label118.Text = "21""  H"
        Me.Ex_GlazedCorridor12.Image = My.Resources.Resources.Glazed_12
        Me.Ex_GlazedCorridor12.Location = New System.Drawing.Point(10, 66)
        Me.Ex_GlazedCorridor12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedCorridor12.Name = "Ex_GlazedCorridor12"
        Me.Ex_GlazedCorridor12.Size = New System.Drawing.Size(115, 36)
        Me.Ex_GlazedCorridor12.TabIndex = 97
        Me.Ex_GlazedCorridor12.TabStop = False
        Me.Ex_GlazedCorridor12.Tag = "2"
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Location = New System.Drawing.Point(50, 112)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(39, 15)
        Me.Label117.TabIndex = 98
        Me.Label117.Text = "12""  H"
        Me.Ex_GlazedCorridor15.Image = My.Resources.Resources.Glazed_15
        Me.Ex_GlazedCorridor15.Location = New System.Drawing.Point(150, 66)
        Me.Ex_GlazedCorridor15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedCorridor15.Name = "Ex_GlazedCorridor15"
        Me.Ex_GlazedCorridor15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_GlazedCorridor15.TabIndex = 84
        Me.Ex_GlazedCorridor15.TabStop = False
        Me.Ex_GlazedCorridor15.Tag = "3"
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Location = New System.Drawing.Point(51, 387)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(39, 15)
        Me.Label168.TabIndex = 89
        Me.Label168.Text = "30""  H"
        Me.Ex_GlazedCorridor30.Image = My.Resources.Resources.Glazed_30
        Me.Ex_GlazedCorridor30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_GlazedCorridor30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedCorridor30.Name = "Ex_GlazedCorridor30"
        Me.Ex_GlazedCorridor30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_GlazedCorridor30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_GlazedCorridor30.TabIndex = 88
        Me.Ex_GlazedCorridor30.TabStop = False
        Me.Ex_GlazedCorridor30.Tag = "8"
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Location = New System.Drawing.Point(28, 25)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(255, 15)
        Me.Label164.TabIndex = 96
        Me.Label164.Text = "Symmetric Glazed Elements,  Corridor (KETCW)"
        Me.Label169.AutoSize = True
        Me.Label169.BackColor = System.Drawing.Color.Transparent
        Me.Label169.Location = New System.Drawing.Point(189, 232)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(39, 15)
        Me.Label169.TabIndex = 87
        Me.Label169.Text = "24""  H"
        Me.Ex_GlazedCorridor24.Image = My.Resources.Resources.Glazed_24
        Me.Ex_GlazedCorridor24.Location = New System.Drawing.Point(150, 153)
        Me.Ex_GlazedCorridor24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedCorridor24.Name = "Ex_GlazedCorridor24"
        Me.Ex_GlazedCorridor24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_GlazedCorridor24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_GlazedCorridor24.TabIndex = 86
        Me.Ex_GlazedCorridor24.TabStop = False
        Me.Ex_GlazedCorridor24.Tag = "6"
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Location = New System.Drawing.Point(189, 118)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(39, 15)
        Me.Label170.TabIndex = 85
        Me.Label170.Text = "15""  H"
        Me.Ex_GlazedCorridor21.Image = My.Resources.Resources.Glazed_21
        Me.Ex_GlazedCorridor21.Location = New System.Drawing.Point(10, 162)
        Me.Ex_GlazedCorridor21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedCorridor21.Name = "Ex_GlazedCorridor21"
        Me.Ex_GlazedCorridor21.Size = New System.Drawing.Size(115, 63)
        Me.Ex_GlazedCorridor21.TabIndex = 99
        Me.Ex_GlazedCorridor21.TabStop = False
        Me.Ex_GlazedCorridor21.Tag = "5"
        Me.TabPage28.BackColor = System.Drawing.Color.White
        Me.TabPage28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage28.Controls.Add(Me.Ex_DoubleGlazed12)
        Me.TabPage28.Controls.Add(Me.Label121)
        Me.TabPage28.Controls.Add(Me.Ex_DoubleGlazed15)
        Me.TabPage28.Controls.Add(Me.Label16)
        Me.TabPage28.Controls.Add(Me.Label26)
        Me.TabPage28.Controls.Add(Me.Label48)
        Me.TabPage28.Controls.Add(Me.Ex_DoubleGlazed30)
        Me.TabPage28.Controls.Add(Me.Label94)
        Me.TabPage28.Controls.Add(Me.Label27)
        Me.TabPage28.Controls.Add(Me.Ex_DoubleGlazed21)
        Me.TabPage28.Controls.Add(Me.Ex_DoubleGlazed24)
        Me.TabPage28.Location = New System.Drawing.Point(4, 24)
        Me.TabPage28.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Size = New System.Drawing.Size(306, 473)
        Me.TabPage28.TabIndex = 4
        Me.TabPage28.Text = "KETDS"
        Me.Ex_DoubleGlazed12.Image = My.Resources.Resources.Glazed_Frost_12
        Me.Ex_DoubleGlazed12.Location = New System.Drawing.Point(10, 66)
        Me.Ex_DoubleGlazed12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazed12.Name = "Ex_DoubleGlazed12"
        Me.Ex_DoubleGlazed12.Size = New System.Drawing.Size(115, 36)
        Me.Ex_DoubleGlazed12.TabIndex = 105
        Me.Ex_DoubleGlazed12.TabStop = False
        Me.Ex_DoubleGlazed12.Tag = "2"
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Location = New System.Drawing.Point(54, 232)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(39, 15)
        Me.Label121.TabIndex = 108
        Me.Label121.Text = "21""  H"
        Me.Ex_DoubleGlazed15.Image = My.Resources.Resources.Glazed_Frost_15
        Me.Ex_DoubleGlazed15.Location = New System.Drawing.Point(150, 66)
        Me.Ex_DoubleGlazed15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazed15.Name = "Ex_DoubleGlazed15"
        Me.Ex_DoubleGlazed15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_DoubleGlazed15.TabIndex = 99
        Me.Ex_DoubleGlazed15.TabStop = False
        Me.Ex_DoubleGlazed15.Tag = "3"
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(50, 106)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 15)
        Me.Label16.TabIndex = 106
        Me.Label16.Text = "12""  H"
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(51, 390)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 15)
        Me.Label26.TabIndex = 104
        Me.Label26.Text = "30""  H"
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(61, 25)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(182, 15)
        Me.Label48.TabIndex = 98
        Me.Label48.Text = "Double Glazed Elements  (KETDS)"
        Me.Ex_DoubleGlazed30.Image = My.Resources.Resources.Glazed_Frost_30
        Me.Ex_DoubleGlazed30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_DoubleGlazed30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazed30.Name = "Ex_DoubleGlazed30"
        Me.Ex_DoubleGlazed30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_DoubleGlazed30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_DoubleGlazed30.TabIndex = 103
        Me.Ex_DoubleGlazed30.TabStop = False
        Me.Ex_DoubleGlazed30.Tag = "8"
        Me.Ex_DoubleGlazed21.Image = My.Resources.Resources.Glazed_Frost_21
        Me.Ex_DoubleGlazed21.Location = New System.Drawing.Point(10, 162)
        Me.Ex_DoubleGlazed21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazed21.Name = "Ex_DoubleGlazed21"
        Me.Ex_DoubleGlazed21.Size = New System.Drawing.Size(115, 63)
        Me.Ex_DoubleGlazed21.TabIndex = 107
        Me.Ex_DoubleGlazed21.TabStop = False
        Me.Ex_DoubleGlazed21.Tag = "5"
        Me.Ex_DoubleGlazed24.Image = My.Resources.Resources.Glazed_Frost_24
        Me.Ex_DoubleGlazed24.Location = New System.Drawing.Point(150, 153)
        Me.Ex_DoubleGlazed24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazed24.Name = "Ex_DoubleGlazed24"
        Me.Ex_DoubleGlazed24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_DoubleGlazed24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_DoubleGlazed24.TabIndex = 101
        Me.Ex_DoubleGlazed24.TabStop = False
        Me.Ex_DoubleGlazed24.Tag = "6"
        Me.Tab_Page0.Controls.Add(Me.TabPage21)
        Me.Tab_Page0.Controls.Add(Me.TabPage9)
        Me.Tab_Page0.Location = New System.Drawing.Point(1248, 10)
        Me.Tab_Page0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page0.Name = "Tab_Page0"
        Me.Tab_Page0.Padding = New System.Drawing.Point(55, 3)
        Me.Tab_Page0.SelectedIndex = 0
        Me.Tab_Page0.Size = New System.Drawing.Size(313, 462)
        Me.Tab_Page0.TabIndex = 79
        Me.Tab_Page0.TabStop = False
        Me.Tab_Page0.Tag = "0"
        Me.Tab_Page0.Visible = False
        Me.pnlGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGroup.BackColor = System.Drawing.Color.Transparent
        Me.pnlGroup.Controls.Add(Me.Tab_Page16)
        Me.pnlGroup.Controls.Add(Me.TabControl9)
        Me.pnlGroup.Controls.Add(Me.TabControl13)
        Me.pnlGroup.Controls.Add(Me.TabControl7)
        Me.pnlGroup.Controls.Add(Me.TabControl18)
        Me.pnlGroup.Controls.Add(Me.TabG_14)
        Me.pnlGroup.Controls.Add(Me.TabG_10)
        Me.pnlGroup.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlGroup.Controls.Add(Me.TabG_16)
        Me.pnlGroup.Controls.Add(Me.TabG_9)
        Me.pnlGroup.Controls.Add(Me.TabG_4)
        Me.pnlGroup.Controls.Add(Me.TabG_15)
        Me.pnlGroup.Controls.Add(Me.TabG_13)
        Me.pnlGroup.Controls.Add(Me.TabG_11)
        Me.pnlGroup.Controls.Add(Me.TabG_1)
        Me.pnlGroup.Controls.Add(Me.TabG_6)
        Me.pnlGroup.Controls.Add(Me.TabG_7)
        Me.pnlGroup.Controls.Add(Me.TabG_5)
        Me.pnlGroup.Controls.Add(Me.TabG_0)
        Me.pnlGroup.Controls.Add(Me.TabG_8)
        Me.pnlGroup.Controls.Add(Me.TabG_3)
        Me.pnlGroup.Controls.Add(Me.pnlDesign)
        Me.pnlGroup.Controls.Add(Me.Label1)
        Me.pnlGroup.Controls.Add(Me.TabG_17)
        Me.pnlGroup.Controls.Add(Me.TabG_12)
        Me.pnlGroup.Controls.Add(Me.TabG_2)
        Me.pnlGroup.Controls.Add(Me.Tab_Page0)
        Me.pnlGroup.Controls.Add(Me.Tab_Page2)
        Me.pnlGroup.Controls.Add(Me.Tab_Page12)
        Me.pnlGroup.Controls.Add(Me.Tab_Page17)
        Me.pnlGroup.Controls.Add(Me.Tab_Page13)
        Me.pnlGroup.Controls.Add(Me.TabControl21)
        Me.pnlGroup.Controls.Add(Me.TabControl17)
        Me.pnlGroup.Controls.Add(Me.TabControl8)
        Me.pnlGroup.Controls.Add(Me.Tab_Page5)
        Me.pnlGroup.Controls.Add(Me.Tab_Page1)
        Me.pnlGroup.Controls.Add(Me.Tab_Page9)
        Me.pnlGroup.Controls.Add(Me.Tab_Page4)
        Me.pnlGroup.Controls.Add(Me.Tab_Page10)
        Me.pnlGroup.Controls.Add(Me.Tab_Page15)
        Me.pnlGroup.Controls.Add(Me.Tab_Page14)
        Me.pnlGroup.Controls.Add(Me.Tab_Page3)
        Me.pnlGroup.Controls.Add(Me.Tab_Page8)
        Me.pnlGroup.Controls.Add(Me.Tab_Page11)
        Me.pnlGroup.Controls.Add(Me.Tab_Page6)
        Me.pnlGroup.Controls.Add(Me.Tab_Page7)
        Me.pnlGroup.Location = New System.Drawing.Point(0, 62)
        Me.pnlGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(954, 578)
        Me.pnlGroup.TabIndex = 146
        Me.TabControl13.Controls.Add(Me.TabPage80)
        Me.TabControl13.Controls.Add(Me.TabPage81)
        Me.TabControl13.Location = New System.Drawing.Point(1248, 10)
        Me.TabControl13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl13.Name = "TabControl13"
        Me.TabControl13.Padding = New System.Drawing.Point(14, 3)
        Me.TabControl13.SelectedIndex = 0
        Me.TabControl13.Size = New System.Drawing.Size(314, 471)
        Me.TabControl13.TabIndex = 225
        Me.TabControl13.TabStop = False
        Me.TabControl13.Tag = "0"
        Me.TabControl13.Visible = False
        Me.TabPage80.AutoScroll = True
        Me.TabPage80.BackColor = System.Drawing.Color.White
        Me.TabPage80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage80.Controls.Add(Me.ex_Monolithic_D12)
        Me.TabPage80.Controls.Add(Me.Label215)
        Me.TabPage80.Controls.Add(Me.ex_Monolithic_D10)
        Me.TabPage80.Controls.Add(Me.Label216)
        Me.TabPage80.Location = New System.Drawing.Point(4, 24)
        Me.TabPage80.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage80.Name = "TabPage80"
        Me.TabPage80.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage80.Size = New System.Drawing.Size(306, 443)
        Me.TabPage80.TabIndex = 0
        Me.TabPage80.Text = "Standard Width - KEUDS"
        Me.TabPage80.UseVisualStyleBackColor = True
        Me.TabPage81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage81.Controls.Add(Me.ex_Monolithic_D_CW12)
        Me.TabPage81.Controls.Add(Me.Label402)
        Me.TabPage81.Controls.Add(Me.ex_Monolithic_D_CW10)
        Me.TabPage81.Controls.Add(Me.Label405)
        Me.TabPage81.Location = New System.Drawing.Point(4, 24)
        Me.TabPage81.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage81.Name = "TabPage81"
        Me.TabPage81.Size = New System.Drawing.Size(306, 443)
        Me.TabPage81.TabIndex = 1
        Me.TabPage81.Text = "Corridor Width - KEUDC"
        Me.TabPage81.UseVisualStyleBackColor = True
        Me.ex_Monolithic_D_CW12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_D_CW12.Image = CType(resources.GetObject("ex_Monolithic_D_CW12.Image"), System.Drawing.Image)
        Me.ex_Monolithic_D_CW12.Location = New System.Drawing.Point(150, 11)
        Me.ex_Monolithic_D_CW12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_D_CW12.Name = "ex_Monolithic_D_CW12"
        Me.ex_Monolithic_D_CW12.Size = New System.Drawing.Size(123, 166)
        Me.ex_Monolithic_D_CW12.TabIndex = 111
        Me.ex_Monolithic_D_CW12.TabStop = False
        Me.ex_Monolithic_D_CW12.Tag = "12"
        Me.Label402.AutoSize = True
        Me.Label402.BackColor = System.Drawing.Color.Transparent
        Me.Label402.Location = New System.Drawing.Point(50, 149)
        Me.Label402.Name = "Label402"
        Me.Label402.Size = New System.Drawing.Size(39, 15)
        Me.Label402.TabIndex = 112
        Me.Label402.Text = "36""  H"
        Me.ex_Monolithic_D_CW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_D_CW10.Image = CType(resources.GetObject("ex_Monolithic_D_CW10.Image"), System.Drawing.Image)
        Me.ex_Monolithic_D_CW10.Location = New System.Drawing.Point(10, 11)
        Me.ex_Monolithic_D_CW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_D_CW10.Name = "ex_Monolithic_D_CW10"
        Me.ex_Monolithic_D_CW10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Monolithic_D_CW10.TabIndex = 109
        Me.ex_Monolithic_D_CW10.TabStop = False
        Me.ex_Monolithic_D_CW10.Tag = "10"
        Me.Label405.AutoSize = True
        Me.Label405.BackColor = System.Drawing.Color.Transparent
        Me.Label405.Location = New System.Drawing.Point(190, 183)
        Me.Label405.Name = "Label405"
        Me.Label405.Size = New System.Drawing.Size(39, 15)
        Me.Label405.TabIndex = 110
        Me.Label405.Text = "45""  H"
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel1.Controls.Add(Me.cboTypes)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label64)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtPanelTypeDescription)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelTypeTooBar)
        Me.FlowLayoutPanel1.Controls.Add(Me.C1DockingTab)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(762, 6)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(188, 566)
        Me.FlowLayoutPanel1.TabIndex = 222
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Panel Type Name:"
        Me.cboTypes.FormattingEnabled = True
        Me.cboTypes.Location = New System.Drawing.Point(3, 22)
        Me.cboTypes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboTypes.Name = "cboTypes"
        Me.cboTypes.Size = New System.Drawing.Size(182, 23)
        Me.cboTypes.TabIndex = 223
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(3, 49)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(169, 20)
        Me.Label64.TabIndex = 7
        Me.Label64.Text = "Panel Type Description:"
        Me.txtPanelTypeDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPanelTypeDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPanelTypeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPanelTypeDescription.Location = New System.Drawing.Point(3, 73)
        Me.txtPanelTypeDescription.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPanelTypeDescription.Name = "txtPanelTypeDescription"
        Me.txtPanelTypeDescription.Size = New System.Drawing.Size(182, 20)
        Me.txtPanelTypeDescription.TabIndex = 65
        Me.PanelTypeTooBar.AutoSize = False
        Me.PanelTypeTooBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelTypeTooBar.Dock = System.Windows.Forms.DockStyle.None
        Me.PanelTypeTooBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PanelTypeTooBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.PanelTypeTooBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpenPanelType, Me.btnSavePanelType, Me.btnPreviewPanelType, Me.mnuSelectAll, Me.mnuDeleteType, Me.mnuRefreshType})
        Me.PanelTypeTooBar.Location = New System.Drawing.Point(0, 97)
        Me.PanelTypeTooBar.Name = "PanelTypeTooBar"
        Me.PanelTypeTooBar.Size = New System.Drawing.Size(182, 27)
        Me.PanelTypeTooBar.TabIndex = 66
        Me.btnOpenPanelType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenPanelType.Image = CType(resources.GetObject("btnOpenPanelType.Image"), System.Drawing.Image)
        Me.btnOpenPanelType.ImageTransparentColor = System.Drawing.Color.Lime
        Me.btnOpenPanelType.Name = "btnOpenPanelType"
        Me.btnOpenPanelType.Size = New System.Drawing.Size(24, 24)
        Me.btnOpenPanelType.Tag = "Open"
        Me.btnOpenPanelType.ToolTipText = "Open selected panel type"
        Me.btnSavePanelType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSavePanelType.Image = CType(resources.GetObject("btnSavePanelType.Image"), System.Drawing.Image)
        Me.btnSavePanelType.ImageTransparentColor = System.Drawing.Color.Lime
        Me.btnSavePanelType.Name = "btnSavePanelType"
        Me.btnSavePanelType.Size = New System.Drawing.Size(24, 24)
        Me.btnSavePanelType.Tag = "Save"
        Me.btnSavePanelType.ToolTipText = "Save panel type"
        Me.btnPreviewPanelType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPreviewPanelType.Image = CType(resources.GetObject("btnPreviewPanelType.Image"), System.Drawing.Image)
        Me.btnPreviewPanelType.ImageTransparentColor = System.Drawing.Color.Lime
        Me.btnPreviewPanelType.Name = "btnPreviewPanelType"
        Me.btnPreviewPanelType.Size = New System.Drawing.Size(24, 24)
        Me.btnPreviewPanelType.Tag = "Preview"
        Me.btnPreviewPanelType.ToolTipText = "Preview Panel Type(s)"
        Me.mnuSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuSelectAll.Image = CType(resources.GetObject("mnuSelectAll.Image"), System.Drawing.Image)
        Me.mnuSelectAll.ImageTransparentColor = System.Drawing.Color.Lime
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(24, 24)
        Me.mnuSelectAll.Tag = "Select"
        Me.mnuSelectAll.ToolTipText = "Select all panel types"
        Me.mnuDeleteType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuDeleteType.Image = CType(resources.GetObject("mnuDeleteType.Image"), System.Drawing.Image)
        Me.mnuDeleteType.ImageTransparentColor = System.Drawing.Color.Lime
        Me.mnuDeleteType.Name = "mnuDeleteType"
        Me.mnuDeleteType.Size = New System.Drawing.Size(24, 24)
        Me.mnuDeleteType.Tag = "Delete"
        Me.mnuDeleteType.ToolTipText = "Delete selected panel type(s)"
        Me.mnuRefreshType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuRefreshType.Image = CType(resources.GetObject("mnuRefreshType.Image"), System.Drawing.Image)
        Me.mnuRefreshType.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuRefreshType.Name = "mnuRefreshType"
        Me.mnuRefreshType.Size = New System.Drawing.Size(24, 24)
        Me.mnuRefreshType.Tag = "Refresh"
        Me.mnuRefreshType.ToolTipText = "Refresh"
        Me.C1DockingTab.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.C1DockingTab.Controls.Add(Me.c1dtpPanelTypes)
        Me.C1DockingTab.Controls.Add(Me.c1dtpProperties)
        Me.C1DockingTab.Location = New System.Drawing.Point(3, 128)
        Me.C1DockingTab.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.C1DockingTab.Name = "C1DockingTab"
        Me.C1DockingTab.Size = New System.Drawing.Size(182, 430)
        Me.C1DockingTab.TabIndex = 226
        Me.C1DockingTab.TabsSpacing = 5
        Me.c1dtpPanelTypes.Controls.Add(Me.lstTypesList)
        Me.c1dtpPanelTypes.Location = New System.Drawing.Point(1, 1)
        Me.c1dtpPanelTypes.Name = "c1dtpPanelTypes"
        Me.c1dtpPanelTypes.Size = New System.Drawing.Size(180, 402)
        Me.c1dtpPanelTypes.TabIndex = 0
        Me.c1dtpPanelTypes.Text = "Panel Types"
        Me.lstTypesList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTypesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTypesList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTypesList.FormattingEnabled = True
        Me.lstTypesList.HorizontalScrollbar = True
        Me.lstTypesList.ItemHeight = 13
        Me.lstTypesList.Location = New System.Drawing.Point(0, 0)
        Me.lstTypesList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lstTypesList.Name = "lstTypesList"
        Me.lstTypesList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstTypesList.Size = New System.Drawing.Size(180, 402)
        Me.lstTypesList.TabIndex = 2
        Me.lstTypesList.TabStop = False
        Me.c1dtpProperties.Controls.Add(Me.PanelPropertyGrid)
        Me.c1dtpProperties.Controls.Add(Me.ElementPropertyGrid)
        Me.c1dtpProperties.Controls.Add(Me.ToptrimPropertyGrid)
        Me.c1dtpProperties.Controls.Add(Me.lblProperties)
        Me.c1dtpProperties.Location = New System.Drawing.Point(1, 1)
        Me.c1dtpProperties.Name = "c1dtpProperties"
        Me.c1dtpProperties.Size = New System.Drawing.Size(180, 402)
        Me.c1dtpProperties.TabIndex = 1
        Me.c1dtpProperties.Text = "Properties"
        Me.PanelPropertyGrid.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PanelPropertyGrid.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPropertyGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelPropertyGrid.LineColor = System.Drawing.SystemColors.ButtonFace
        Me.PanelPropertyGrid.Location = New System.Drawing.Point(0, 20)
        Me.PanelPropertyGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelPropertyGrid.Name = "PanelPropertyGrid"
        Me.PanelPropertyGrid.Size = New System.Drawing.Size(180, 382)
        Me.PanelPropertyGrid.TabIndex = 1
        Me.PanelPropertyGrid.ToolbarVisible = False
        Me.PanelPropertyGrid.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.ElementPropertyGrid.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ElementPropertyGrid.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ElementPropertyGrid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElementPropertyGrid.LineColor = System.Drawing.SystemColors.ButtonFace
        Me.ElementPropertyGrid.Location = New System.Drawing.Point(0, 20)
        Me.ElementPropertyGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ElementPropertyGrid.Name = "ElementPropertyGrid"
        Me.ElementPropertyGrid.Size = New System.Drawing.Size(180, 382)
        Me.ElementPropertyGrid.TabIndex = 215
        Me.ElementPropertyGrid.ToolbarVisible = False
        Me.ElementPropertyGrid.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.ToptrimPropertyGrid.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToptrimPropertyGrid.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToptrimPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToptrimPropertyGrid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToptrimPropertyGrid.LineColor = System.Drawing.SystemColors.ButtonFace
        Me.ToptrimPropertyGrid.Location = New System.Drawing.Point(0, 20)
        Me.ToptrimPropertyGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ToptrimPropertyGrid.Name = "ToptrimPropertyGrid"
        Me.ToptrimPropertyGrid.Size = New System.Drawing.Size(180, 382)
        Me.ToptrimPropertyGrid.TabIndex = 223
        Me.ToptrimPropertyGrid.ToolbarVisible = False
        Me.ToptrimPropertyGrid.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lblProperties.BackColor = System.Drawing.Color.Silver
        Me.lblProperties.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProperties.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblProperties.Location = New System.Drawing.Point(0, 0)
        Me.lblProperties.Name = "lblProperties"
        Me.lblProperties.Size = New System.Drawing.Size(180, 20)
        Me.lblProperties.TabIndex = 4
        Me.lblProperties.Text = "Panel Properties:"
        Me.lblProperties.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.TabG_7.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_7.BackColor = System.Drawing.SystemColors.Control
        Me.TabG_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_7.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_7.FlatAppearance.BorderSize = 2
        Me.TabG_7.Image = CType(resources.GetObject("TabG_7.Image"), System.Drawing.Image)
        Me.TabG_7.Location = New System.Drawing.Point(721, 487)
        Me.TabG_7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_7.Name = "TabG_7"
        Me.TabG_7.Size = New System.Drawing.Size(38, 89)
        Me.TabG_7.TabIndex = 15
        Me.TabG_7.Tag = "7"
        Me.TabG_7.UseVisualStyleBackColor = False
        Me.TabG_7.Visible = False
        Me.Label1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 574)
        Me.Label1.TabIndex = 0
        Me.Tab_Page12.Controls.Add(Me.TabPage6)
        Me.Tab_Page12.Controls.Add(Me.TabPage17)
        Me.Tab_Page12.Controls.Add(Me.TabPage16)
        Me.Tab_Page12.Controls.Add(Me.TabPage39)
        Me.Tab_Page12.Location = New System.Drawing.Point(1248, 10)
        Me.Tab_Page12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page12.Name = "Tab_Page12"
        Me.Tab_Page12.Padding = New System.Drawing.Point(21, 3)
        Me.Tab_Page12.SelectedIndex = 0
        Me.Tab_Page12.Size = New System.Drawing.Size(313, 462)
        Me.Tab_Page12.TabIndex = 73
        Me.Tab_Page12.TabStop = False
        Me.Tab_Page12.Tag = "12"
        Me.Tab_Page12.Visible = False
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.AutoScrollMargin = New System.Drawing.Size(17, 0)
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage6.Size = New System.Drawing.Size(305, 434)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "KEC"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage39.AutoScroll = True
        Me.TabPage39.AutoScrollMargin = New System.Drawing.Size(17, 0)
        Me.TabPage39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage39.Location = New System.Drawing.Point(4, 24)
        Me.TabPage39.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage39.Name = "TabPage39"
        Me.TabPage39.Size = New System.Drawing.Size(305, 434)
        Me.TabPage39.TabIndex = 4
        Me.TabPage39.Text = "KEMD"
        Me.TabPage39.UseVisualStyleBackColor = True
        Me.Tab_Page17.Controls.Add(Me.TabPage42)
        Me.Tab_Page17.Controls.Add(Me.TabPage43)
        Me.Tab_Page17.Location = New System.Drawing.Point(1248, 10)
        Me.Tab_Page17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page17.Name = "Tab_Page17"
        Me.Tab_Page17.Padding = New System.Drawing.Point(54, 3)
        Me.Tab_Page17.SelectedIndex = 0
        Me.Tab_Page17.Size = New System.Drawing.Size(313, 462)
        Me.Tab_Page17.TabIndex = 87
        Me.Tab_Page17.TabStop = False
        Me.Tab_Page17.Tag = "17"
        Me.Tab_Page17.Visible = False
        Me.TabPage42.AutoScroll = True
        Me.TabPage42.BackColor = System.Drawing.Color.White
        Me.TabPage42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage42.Location = New System.Drawing.Point(4, 24)
        Me.TabPage42.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage42.Name = "TabPage42"
        Me.TabPage42.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage42.Size = New System.Drawing.Size(305, 434)
        Me.TabPage42.TabIndex = 0
        Me.TabPage42.Text = "KEMFS"
        Me.TabPage42.UseVisualStyleBackColor = True
        Me.TabPage43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage43.Location = New System.Drawing.Point(4, 24)
        Me.TabPage43.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage43.Name = "TabPage43"
        Me.TabPage43.Size = New System.Drawing.Size(305, 434)
        Me.TabPage43.TabIndex = 1
        Me.TabPage43.Text = "KEMFC"
        Me.TabPage43.UseVisualStyleBackColor = True
        Me.Tab_Page5.Controls.Add(Me.Standard)
        Me.Tab_Page5.Controls.Add(Me.Semi_Segmented)
        Me.Tab_Page5.Controls.Add(Me.Segmented)
        Me.Tab_Page5.Controls.Add(Me.Segmented_Rail)
        Me.Tab_Page5.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page5.Name = "Tab_Page5"
        Me.Tab_Page5.Padding = New System.Drawing.Point(5, 3)
        Me.Tab_Page5.SelectedIndex = 0
        Me.Tab_Page5.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page5.TabIndex = 223
        Me.Tab_Page5.Tag = "5"
        Me.Standard.BackColor = System.Drawing.Color.White
        Me.Standard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub

End Class
