Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        '
        'Ex_Wood_FloorFlush_C4
        '
        Me.Ex_Wood_FloorFlush_C4.Name = "Ex_Wood_FloorFlush_C4"
        Me.Ex_Wood_FloorFlush_C4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Wood_FloorFlush_C4.TabIndex = 81
        Me.Ex_Wood_FloorFlush_C4.TabStop = False
        Me.Ex_Wood_FloorFlush_C4.Tag = "4"
        Me.ToolTip.SetToolTip(Me.Ex_Wood_FloorFlush_C4, "KEWFC")
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.BackColor = System.Drawing.Color.Transparent
        Me.Label187.Location = New System.Drawing.Point(50, 341)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(39, 15)
        Me.Label187.TabIndex = 26
        Me.Label187.Text = "15""  H"
        '
        'Ex_Wood3
        '
        Me.Ex_Wood3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood3.Image = CType(resources.GetObject("Ex_Wood3.Image"), System.Drawing.Image)
        Me.Ex_Wood3.Location = New System.Drawing.Point(10, 294)
        Me.Ex_Wood3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood3.Name = "Ex_Wood3"
        Me.Ex_Wood3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Wood3.TabIndex = 25
        Me.Ex_Wood3.TabStop = False
        Me.Ex_Wood3.Tag = "3"
        '
        'Ex_Wood0
        '
        Me.Ex_Wood0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood0.Image = CType(resources.GetObject("Ex_Wood0.Image"), System.Drawing.Image)
        Me.Ex_Wood0.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Wood0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood0.Name = "Ex_Wood0"
        Me.Ex_Wood0.Size = New System.Drawing.Size(115, 18)
        Me.Ex_Wood0.TabIndex = 23
        Me.Ex_Wood0.TabStop = False
        Me.Ex_Wood0.Tag = "0"
        '
        'TabPage5
        '
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage5.Controls.Add(Me.TabControl5)
        Me.TabPage5.Controls.Add(Me.Label185)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(306, 473)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "KEWD"
        Me.TabPage5.ToolTipText = "Standard Wood Element"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage69)
        Me.TabControl5.Controls.Add(Me.TabPage70)
        Me.TabControl5.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.Padding = New System.Drawing.Point(11, 3)
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(314, 442)
        Me.TabControl5.TabIndex = 225
        Me.TabControl5.TabStop = False
        Me.TabControl5.Tag = "0"
        '
        'TabPage69
        '
        Me.TabPage69.AutoScroll = True
        Me.TabPage69.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage69.BackColor = System.Drawing.Color.White
        Me.TabPage69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage69.Controls.Add(Me.Label231)
        Me.TabPage69.Controls.Add(Me.Ex_Wood6)
        Me.TabPage69.Controls.Add(Me.Label69)
        Me.TabPage69.Controls.Add(Me.Ex_Wood15)
        Me.TabPage69.Controls.Add(Me.Ex_Wood12)
        Me.TabPage69.Controls.Add(Me.Label188)
        Me.TabPage69.Controls.Add(Me.Label70)
        Me.TabPage69.Controls.Add(Me.Ex_Wood0)
        Me.TabPage69.Controls.Add(Me.Ex_Wood10)
        Me.TabPage69.Controls.Add(Me.Label187)
        Me.TabPage69.Controls.Add(Me.Label66)
        Me.TabPage69.Controls.Add(Me.Ex_Wood3)
        Me.TabPage69.Controls.Add(Me.Ex_Wood5)
        Me.TabPage69.Controls.Add(Me.Label67)
        Me.TabPage69.Controls.Add(Me.Ex_Wood9)
        Me.TabPage69.Controls.Add(Me.Ex_Wood8)
        Me.TabPage69.Controls.Add(Me.Label226)
        Me.TabPage69.Controls.Add(Me.Label68)
        Me.TabPage69.Controls.Add(Me.Ex_Wood2)
        Me.TabPage69.Controls.Add(Me.Label65)
        Me.TabPage69.Location = New System.Drawing.Point(4, 24)
        Me.TabPage69.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage69.Name = "TabPage69"
        Me.TabPage69.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage69.Size = New System.Drawing.Size(306, 414)
        Me.TabPage69.TabIndex = 0
        Me.TabPage69.Text = "Satandard Width - KEWDS"
        Me.TabPage69.UseVisualStyleBackColor = True
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.BackColor = System.Drawing.Color.Transparent
        Me.Label231.Location = New System.Drawing.Point(476, 194)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(39, 15)
        Me.Label231.TabIndex = 95
        Me.Label231.Text = "60""  H"
        '
        'Ex_Wood6
        '
        Me.Ex_Wood6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood6.Image = CType(resources.GetObject("Ex_Wood6.Image"), System.Drawing.Image)
        Me.Ex_Wood6.Location = New System.Drawing.Point(150, 119)
        Me.Ex_Wood6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood6.Name = "Ex_Wood6"
        Me.Ex_Wood6.Size = New System.Drawing.Size(115, 72)
        Me.Ex_Wood6.TabIndex = 85
        Me.Ex_Wood6.TabStop = False
        Me.Ex_Wood6.Tag = "6"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(326, 122)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(39, 15)
        Me.Label69.TabIndex = 94
        Me.Label69.Text = "36""  H"
        '
        'Ex_Wood15
        '
        Me.Ex_Wood15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood15.Image = CType(resources.GetObject("Ex_Wood15.Image"), System.Drawing.Image)
        Me.Ex_Wood15.Location = New System.Drawing.Point(429, 11)
        Me.Ex_Wood15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood15.Name = "Ex_Wood15"
        Me.Ex_Wood15.Size = New System.Drawing.Size(115, 180)
        Me.Ex_Wood15.TabIndex = 96
        Me.Ex_Wood15.TabStop = False
        Me.Ex_Wood15.Tag = "15"
        '
        'Ex_Wood12
        '
        Me.Ex_Wood12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood12.Image = CType(resources.GetObject("Ex_Wood12.Image"), System.Drawing.Image)
        Me.Ex_Wood12.Location = New System.Drawing.Point(289, 204)
        Me.Ex_Wood12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood12.Name = "Ex_Wood12"
        Me.Ex_Wood12.Size = New System.Drawing.Size(115, 135)
        Me.Ex_Wood12.TabIndex = 93
        Me.Ex_Wood12.TabStop = False
        Me.Ex_Wood12.Tag = "12"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.BackColor = System.Drawing.Color.Transparent
        Me.Label188.Location = New System.Drawing.Point(54, 30)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(33, 15)
        Me.Label188.TabIndex = 24
        Me.Label188.Text = "6""  H"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(330, 341)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(39, 15)
        Me.Label70.TabIndex = 92
        Me.Label70.Text = "45""  H"
        '
        'Ex_Wood10
        '
        Me.Ex_Wood10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood10.Image = CType(resources.GetObject("Ex_Wood10.Image"), System.Drawing.Image)
        Me.Ex_Wood10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Wood10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood10.Name = "Ex_Wood10"
        Me.Ex_Wood10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_Wood10.TabIndex = 91
        Me.Ex_Wood10.TabStop = False
        Me.Ex_Wood10.Tag = "10"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(187, 78)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(39, 15)
        Me.Label66.TabIndex = 90
        Me.Label66.Text = "21""  H"
        '
        'Ex_Wood5
        '
        Me.Ex_Wood5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood5.Image = CType(resources.GetObject("Ex_Wood5.Image"), System.Drawing.Image)
        Me.Ex_Wood5.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Wood5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood5.Name = "Ex_Wood5"
        Me.Ex_Wood5.Size = New System.Drawing.Size(115, 63)
        Me.Ex_Wood5.TabIndex = 89
        Me.Ex_Wood5.TabStop = False
        Me.Ex_Wood5.Tag = "5"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(190, 341)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(39, 15)
        Me.Label67.TabIndex = 88
        Me.Label67.Text = "30""  H"
        '
        'Ex_Wood8
        '
        Me.Ex_Wood8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood8.Image = CType(resources.GetObject("Ex_Wood8.Image"), System.Drawing.Image)
        Me.Ex_Wood8.Location = New System.Drawing.Point(150, 249)
        Me.Ex_Wood8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood8.Name = "Ex_Wood8"
        Me.Ex_Wood8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_Wood8.TabIndex = 87
        Me.Ex_Wood8.TabStop = False
        Me.Ex_Wood8.Tag = "8"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(190, 197)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(39, 15)
        Me.Label68.TabIndex = 86
        Me.Label68.Text = "24""  H"
        '
        'Ex_Wood2
        '
        Me.Ex_Wood2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood2.Image = CType(resources.GetObject("Ex_Wood2.Image"), System.Drawing.Image)
        Me.Ex_Wood2.Location = New System.Drawing.Point(10, 187)
        Me.Ex_Wood2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood2.Name = "Ex_Wood2"
        Me.Ex_Wood2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_Wood2.TabIndex = 83
        Me.Ex_Wood2.TabStop = False
        Me.Ex_Wood2.Tag = "2"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(50, 236)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(39, 15)
        Me.Label65.TabIndex = 84
        Me.Label65.Text = "12""  H"
        '
        'TabPage70
        '
        Me.TabPage70.AutoScroll = True
        Me.TabPage70.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage70.BackColor = System.Drawing.Color.White
        Me.TabPage70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage70.Controls.Add(Me.Label348)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor12)
        Me.TabPage70.Controls.Add(Me.Label349)
        Me.TabPage70.Controls.Add(Me.Label183)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor0)
        Me.TabPage70.Controls.Add(Me.Label350)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor3)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor10)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor1)
        Me.TabPage70.Controls.Add(Me.Label351)
        Me.TabPage70.Controls.Add(Me.Label186)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor5)
        Me.TabPage70.Controls.Add(Me.Label352)
        Me.TabPage70.Controls.Add(Me.Label227)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor8)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor2)
        Me.TabPage70.Controls.Add(Me.Label353)
        Me.TabPage70.Controls.Add(Me.Label347)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor6)
        Me.TabPage70.Controls.Add(Me.Ex_WoodCorridor15)
        Me.TabPage70.Location = New System.Drawing.Point(4, 24)
        Me.TabPage70.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage70.Name = "TabPage70"
        Me.TabPage70.Size = New System.Drawing.Size(306, 414)
        Me.TabPage70.TabIndex = 1
        Me.TabPage70.Text = "Corridor Width - KEWDC"
        '
        'Label348
        '
        Me.Label348.AutoSize = True
        Me.Label348.BackColor = System.Drawing.Color.Transparent
        Me.Label348.Location = New System.Drawing.Point(465, 198)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(39, 15)
        Me.Label348.TabIndex = 107
        Me.Label348.Text = "60""  H"
        '
        'Ex_WoodCorridor12
        '
        Me.Ex_WoodCorridor12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor12.Image = CType(resources.GetObject("Ex_WoodCorridor12.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor12.Location = New System.Drawing.Point(289, 204)
        Me.Ex_WoodCorridor12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor12.Name = "Ex_WoodCorridor12"
        Me.Ex_WoodCorridor12.Size = New System.Drawing.Size(115, 135)
        Me.Ex_WoodCorridor12.TabIndex = 105
        Me.Ex_WoodCorridor12.TabStop = False
        Me.Ex_WoodCorridor12.Tag = "12"
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.BackColor = System.Drawing.Color.Transparent
        Me.Label349.Location = New System.Drawing.Point(327, 122)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(39, 15)
        Me.Label349.TabIndex = 106
        Me.Label349.Text = "36""  H"
        '
        'Label350
        '
        Me.Label350.AutoSize = True
        Me.Label350.BackColor = System.Drawing.Color.Transparent
        Me.Label350.Location = New System.Drawing.Point(328, 338)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(39, 15)
        Me.Label350.TabIndex = 104
        Me.Label350.Text = "45""  H"
        '
        'Ex_WoodCorridor10
        '
        Me.Ex_WoodCorridor10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor10.Image = CType(resources.GetObject("Ex_WoodCorridor10.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_WoodCorridor10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor10.Name = "Ex_WoodCorridor10"
        Me.Ex_WoodCorridor10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_WoodCorridor10.TabIndex = 103
        Me.Ex_WoodCorridor10.TabStop = False
        Me.Ex_WoodCorridor10.Tag = "10"
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.BackColor = System.Drawing.Color.Transparent
        Me.Label351.Location = New System.Drawing.Point(190, 90)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(39, 15)
        Me.Label351.TabIndex = 102
        Me.Label351.Text = "21""  H"
        '
        'Ex_WoodCorridor5
        '
        Me.Ex_WoodCorridor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor5.Image = CType(resources.GetObject("Ex_WoodCorridor5.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor5.Location = New System.Drawing.Point(150, 11)
        Me.Ex_WoodCorridor5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor5.Name = "Ex_WoodCorridor5"
        Me.Ex_WoodCorridor5.Size = New System.Drawing.Size(115, 63)
        Me.Ex_WoodCorridor5.TabIndex = 101
        Me.Ex_WoodCorridor5.TabStop = False
        Me.Ex_WoodCorridor5.Tag = "5"
        '
        'Label352
        '
        Me.Label352.AutoSize = True
        Me.Label352.BackColor = System.Drawing.Color.Transparent
        Me.Label352.Location = New System.Drawing.Point(190, 341)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(39, 15)
        Me.Label352.TabIndex = 100
        Me.Label352.Text = "30""  H"
        '
        'Ex_WoodCorridor8
        '
        Me.Ex_WoodCorridor8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor8.Image = CType(resources.GetObject("Ex_WoodCorridor8.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor8.Location = New System.Drawing.Point(150, 249)
        Me.Ex_WoodCorridor8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor8.Name = "Ex_WoodCorridor8"
        Me.Ex_WoodCorridor8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_WoodCorridor8.TabIndex = 99
        Me.Ex_WoodCorridor8.TabStop = False
        Me.Ex_WoodCorridor8.Tag = "8"
        '
        'Ex_WoodCorridor2
        '
        Me.Ex_WoodCorridor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor2.Image = CType(resources.GetObject("Ex_WoodCorridor2.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor2.Location = New System.Drawing.Point(10, 187)
        Me.Ex_WoodCorridor2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor2.Name = "Ex_WoodCorridor2"
        Me.Ex_WoodCorridor2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_WoodCorridor2.TabIndex = 85
        Me.Ex_WoodCorridor2.TabStop = False
        Me.Ex_WoodCorridor2.Tag = "2"
        '
        'Label353
        '
        Me.Label353.AutoSize = True
        Me.Label353.BackColor = System.Drawing.Color.Transparent
        Me.Label353.Location = New System.Drawing.Point(190, 212)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(39, 15)
        Me.Label353.TabIndex = 98
        Me.Label353.Text = "24""  H"
        '
        'Label347
        '
        Me.Label347.AutoSize = True
        Me.Label347.BackColor = System.Drawing.Color.Transparent
        Me.Label347.Location = New System.Drawing.Point(50, 236)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(39, 15)
        Me.Label347.TabIndex = 86
        Me.Label347.Text = "12""  H"
        '
        'Ex_WoodCorridor6
        '
        Me.Ex_WoodCorridor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor6.Image = CType(resources.GetObject("Ex_WoodCorridor6.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor6.Location = New System.Drawing.Point(150, 119)
        Me.Ex_WoodCorridor6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor6.Name = "Ex_WoodCorridor6"
        Me.Ex_WoodCorridor6.Size = New System.Drawing.Size(115, 88)
        Me.Ex_WoodCorridor6.TabIndex = 97
        Me.Ex_WoodCorridor6.TabStop = False
        Me.Ex_WoodCorridor6.Tag = "6"
        '
        'Ex_WoodCorridor15
        '
        Me.Ex_WoodCorridor15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor15.Image = CType(resources.GetObject("Ex_WoodCorridor15.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor15.Location = New System.Drawing.Point(429, 11)
        Me.Ex_WoodCorridor15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor15.Name = "Ex_WoodCorridor15"
        Me.Ex_WoodCorridor15.Size = New System.Drawing.Size(115, 180)
        Me.Ex_WoodCorridor15.TabIndex = 108
        Me.Ex_WoodCorridor15.TabStop = False
        Me.Ex_WoodCorridor15.Tag = "15"
        '
        'Tab_Page4
        '
        Me.Tab_Page4.Controls.Add(Me.TabPage5)
        Me.Tab_Page4.Controls.Add(Me.TabPage7)
        Me.Tab_Page4.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page4.Name = "Tab_Page4"
        Me.Tab_Page4.Padding = New System.Drawing.Point(57, 3)
        Me.Tab_Page4.SelectedIndex = 0
        Me.Tab_Page4.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page4.TabIndex = 84
        Me.Tab_Page4.TabStop = False
        Me.Tab_Page4.Tag = "4"
        '
        'TabPage7
        '
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage7.Controls.Add(Me.TabControl6)
        Me.TabPage7.Controls.Add(Me.Label74)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(306, 473)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "KEWF"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabControl6
        '
        Me.TabControl6.Controls.Add(Me.TabPage3)
        Me.TabControl6.Controls.Add(Me.TabPage71)
        Me.TabControl6.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.Padding = New System.Drawing.Point(14, 3)
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(314, 442)
        Me.TabControl6.TabIndex = 225
        Me.TabControl6.TabStop = False
        Me.TabControl6.Tag = "0"
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.Label311)
        Me.TabPage3.Controls.Add(Me.Ex_Wood_FloorFlush7)
        Me.TabPage3.Controls.Add(Me.Ex_Wood_FloorFlush14)
        Me.TabPage3.Controls.Add(Me.Ex_Wood_FloorFlush11)
        Me.TabPage3.Controls.Add(Me.Label71)
        Me.TabPage3.Controls.Add(Me.Ex_Wood_FloorFlush9)
        Me.TabPage3.Controls.Add(Me.Label310)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.Ex_Wood_FloorFlush4)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage3.Size = New System.Drawing.Size(306, 414)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Standard Width - KEWFS"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.BackColor = System.Drawing.Color.Transparent
        Me.Label311.Location = New System.Drawing.Point(329, 166)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(39, 15)
        Me.Label311.TabIndex = 79
        Me.Label311.Text = "50""  H"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(190, 105)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(39, 15)
        Me.Label71.TabIndex = 77
        Me.Label71.Text = "29""  H"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.BackColor = System.Drawing.Color.Transparent
        Me.Label310.Location = New System.Drawing.Point(49, 75)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(39, 15)
        Me.Label310.TabIndex = 73
        Me.Label310.Text = "20""  H"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(187, 331)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(39, 15)
        Me.Label72.TabIndex = 75
        Me.Label72.Text = "41""  H"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(49, 330)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(39, 15)
        Me.Label73.TabIndex = 74
        Me.Label73.Text = "35""  H"
        '
        'TabPage71
        '
        Me.TabPage71.AutoScroll = True
        Me.TabPage71.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage71.BackColor = System.Drawing.Color.White
        Me.TabPage71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage71.Controls.Add(Me.Label354)
        Me.TabPage71.Controls.Add(Me.Ex_Wood_FloorFlush_C7)
        Me.TabPage71.Controls.Add(Me.Ex_Wood_FloorFlush_C14)
        Me.TabPage71.Controls.Add(Me.Ex_Wood_FloorFlush_C11)
        Me.TabPage71.Controls.Add(Me.Label355)
        Me.TabPage71.Controls.Add(Me.Ex_Wood_FloorFlush_C9)
        Me.TabPage71.Controls.Add(Me.Label359)
        Me.TabPage71.Controls.Add(Me.Label356)
        Me.TabPage71.Controls.Add(Me.Ex_Wood_FloorFlush_C4)
        Me.TabPage71.Controls.Add(Me.Label357)
        Me.TabPage71.Location = New System.Drawing.Point(4, 24)
        Me.TabPage71.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage71.Name = "TabPage71"
        Me.TabPage71.Size = New System.Drawing.Size(306, 414)
        Me.TabPage71.TabIndex = 1
        Me.TabPage71.Text = "Corridor Width - KEWFC"
        '
        'Label354
        '
        Me.Label354.AutoSize = True
        Me.Label354.BackColor = System.Drawing.Color.Transparent
        Me.Label354.Location = New System.Drawing.Point(337, 164)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(39, 15)
        Me.Label354.TabIndex = 90
        Me.Label354.Text = "50""  H"
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.BackColor = System.Drawing.Color.Transparent
        Me.Label355.Location = New System.Drawing.Point(182, 103)
        Me.Label355.Name = "Label355"
        Me.Label355.Size = New System.Drawing.Size(39, 15)
        Me.Label355.TabIndex = 88
        Me.Label355.Text = "29""  H"
        '
        'Label359
        '
        Me.Label359.AutoSize = True
        Me.Label359.BackColor = System.Drawing.Color.Transparent
        Me.Label359.Location = New System.Drawing.Point(50, 78)
        Me.Label359.Name = "Label359"
        Me.Label359.Size = New System.Drawing.Size(39, 15)
        Me.Label359.TabIndex = 84
        Me.Label359.Text = "20""  H"
        '
        'Label356
        '
        Me.Label356.AutoSize = True
        Me.Label356.BackColor = System.Drawing.Color.Transparent
        Me.Label356.Location = New System.Drawing.Point(195, 329)
        Me.Label356.Name = "Label356"
        Me.Label356.Size = New System.Drawing.Size(39, 15)
        Me.Label356.TabIndex = 86
        Me.Label356.Text = "41""  H"
        '
        'Label357
        '
        Me.Label357.AutoSize = True
        Me.Label357.BackColor = System.Drawing.Color.Transparent
        Me.Label357.Location = New System.Drawing.Point(52, 331)
        Me.Label357.Name = "Label357"
        Me.Label357.Size = New System.Drawing.Size(39, 15)
        Me.Label357.TabIndex = 85
        Me.Label357.Text = "35""  H"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(79, 6)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(154, 15)
        Me.Label74.TabIndex = 69
        Me.Label74.Text = "Wood Element - Floor Flush"
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage53)
        Me.TabControl8.Controls.Add(Me.TabPage73)
        Me.TabControl8.Location = New System.Drawing.Point(1248, 10)
        Me.TabControl8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(314, 471)
        Me.TabControl8.TabIndex = 225
        Me.TabControl8.TabStop = False
        Me.TabControl8.Tag = "0"
        Me.TabControl8.Visible = False
        '
        'TabPage53
        '
        Me.TabPage53.AutoScroll = True
        Me.TabPage53.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage53.BackColor = System.Drawing.Color.White
        Me.TabPage53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage53.Controls.Add(Me.Label317)
        Me.TabPage53.Controls.Add(Me.Label313)
        Me.TabPage53.Controls.Add(Me.Ex_Wood_Power_FloorFlush4)
        Me.TabPage53.Controls.Add(Me.Ex_Wood_Power_FloorFlush14)
        Me.TabPage53.Controls.Add(Me.Ex_Wood_Power_FloorFlush11)
        Me.TabPage53.Controls.Add(Me.Label314)
        Me.TabPage53.Controls.Add(Me.Ex_Wood_Power_FloorFlush9)
        Me.TabPage53.Controls.Add(Me.Ex_Wood_Power_FloorFlush7)
        Me.TabPage53.Controls.Add(Me.Label318)
        Me.TabPage53.Controls.Add(Me.Label315)
        Me.TabPage53.Controls.Add(Me.Label316)
        Me.TabPage53.Location = New System.Drawing.Point(4, 24)
        Me.TabPage53.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage53.Name = "TabPage53"
        Me.TabPage53.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage53.Size = New System.Drawing.Size(306, 443)
        Me.TabPage53.TabIndex = 0
        Me.TabPage53.Text = "Standard Width - KEWDFS"
        Me.TabPage53.UseVisualStyleBackColor = True
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.BackColor = System.Drawing.Color.Transparent
        Me.Label317.Location = New System.Drawing.Point(153, 375)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(232, 15)
        Me.Label317.TabIndex = 80
        Me.Label317.Text = "Wood Power/Comm Element - Floor Flush"
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.BackColor = System.Drawing.Color.Transparent
        Me.Label313.Location = New System.Drawing.Point(330, 201)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(39, 15)
        Me.Label313.TabIndex = 90
        Me.Label313.Text = "50""  H"
        '
        'Ex_Wood_Power_FloorFlush4
        '
        Me.Ex_Wood_Power_FloorFlush4.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush4.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush4.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Wood_Power_FloorFlush4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush4.Name = "Ex_Wood_Power_FloorFlush4"
        Me.Ex_Wood_Power_FloorFlush4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Wood_Power_FloorFlush4.TabIndex = 81
        Me.Ex_Wood_Power_FloorFlush4.TabStop = False
        Me.Ex_Wood_Power_FloorFlush4.Tag = "4"
        '
        'Ex_Wood_Power_FloorFlush14
        '
        Me.Ex_Wood_Power_FloorFlush14.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush14.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush14.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Wood_Power_FloorFlush14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush14.Name = "Ex_Wood_Power_FloorFlush14"
        Me.Ex_Wood_Power_FloorFlush14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_Wood_Power_FloorFlush14.TabIndex = 89
        Me.Ex_Wood_Power_FloorFlush14.TabStop = False
        Me.Ex_Wood_Power_FloorFlush14.Tag = "14"
        '
        'Ex_Wood_Power_FloorFlush11
        '
        Me.Ex_Wood_Power_FloorFlush11.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush11.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush11.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush11.Location = New System.Drawing.Point(150, 198)
        Me.Ex_Wood_Power_FloorFlush11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush11.Name = "Ex_Wood_Power_FloorFlush11"
        Me.Ex_Wood_Power_FloorFlush11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Wood_Power_FloorFlush11.TabIndex = 83
        Me.Ex_Wood_Power_FloorFlush11.TabStop = False
        Me.Ex_Wood_Power_FloorFlush11.Tag = "11"
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.BackColor = System.Drawing.Color.Transparent
        Me.Label314.Location = New System.Drawing.Point(190, 122)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(39, 15)
        Me.Label314.TabIndex = 88
        Me.Label314.Text = "29""  H"
        '
        'Ex_Wood_Power_FloorFlush9
        '
        Me.Ex_Wood_Power_FloorFlush9.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush9.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush9.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Wood_Power_FloorFlush9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush9.Name = "Ex_Wood_Power_FloorFlush9"
        Me.Ex_Wood_Power_FloorFlush9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Wood_Power_FloorFlush9.TabIndex = 82
        Me.Ex_Wood_Power_FloorFlush9.TabStop = False
        Me.Ex_Wood_Power_FloorFlush9.Tag = "9"
        '
        'Ex_Wood_Power_FloorFlush7
        '
        Me.Ex_Wood_Power_FloorFlush7.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush7.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush7.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Wood_Power_FloorFlush7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush7.Name = "Ex_Wood_Power_FloorFlush7"
        Me.Ex_Wood_Power_FloorFlush7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Wood_Power_FloorFlush7.TabIndex = 87
        Me.Ex_Wood_Power_FloorFlush7.TabStop = False
        Me.Ex_Wood_Power_FloorFlush7.Tag = "7"
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.BackColor = System.Drawing.Color.Transparent
        Me.Label318.Location = New System.Drawing.Point(50, 90)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(39, 15)
        Me.Label318.TabIndex = 84
        Me.Label318.Text = "20""  H"
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.BackColor = System.Drawing.Color.Transparent
        Me.Label315.Location = New System.Drawing.Point(190, 356)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(39, 15)
        Me.Label315.TabIndex = 86
        Me.Label315.Text = "41""  H"
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.BackColor = System.Drawing.Color.Transparent
        Me.Label316.Location = New System.Drawing.Point(50, 356)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(39, 15)
        Me.Label316.TabIndex = 85
        Me.Label316.Text = "35""  H"
        '
        'TabPage73
        '
        Me.TabPage73.AutoScroll = True
        Me.TabPage73.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage73.Controls.Add(Me.Label379)
        Me.TabPage73.Controls.Add(Me.Ex_Wood_Power_FloorFlush_CW4)
        Me.TabPage73.Controls.Add(Me.Ex_Wood_Power_FloorFlush_CW14)
        Me.TabPage73.Controls.Add(Me.Ex_Wood_Power_FloorFlush_CW11)
        Me.TabPage73.Controls.Add(Me.Label380)
        Me.TabPage73.Controls.Add(Me.Ex_Wood_Power_FloorFlush_CW9)
        Me.TabPage73.Controls.Add(Me.Ex_Wood_Power_FloorFlush_CW7)
        Me.TabPage73.Controls.Add(Me.Label381)
        Me.TabPage73.Controls.Add(Me.Label382)
        Me.TabPage73.Controls.Add(Me.Label384)
        Me.TabPage73.Location = New System.Drawing.Point(4, 24)
        Me.TabPage73.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage73.Name = "TabPage73"
        Me.TabPage73.Size = New System.Drawing.Size(306, 443)
        Me.TabPage73.TabIndex = 1
        Me.TabPage73.Text = "Corridor Width - KEWDFC"
        Me.TabPage73.UseVisualStyleBackColor = True
        '
        'Label379
        '
        Me.Label379.AutoSize = True
        Me.Label379.BackColor = System.Drawing.Color.Transparent
        Me.Label379.Location = New System.Drawing.Point(330, 201)
        Me.Label379.Name = "Label379"
        Me.Label379.Size = New System.Drawing.Size(39, 15)
        Me.Label379.TabIndex = 101
        Me.Label379.Text = "50""  H"
        '
        'Ex_Wood_Power_FloorFlush_CW4
        '
        Me.Ex_Wood_Power_FloorFlush_CW4.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush_CW4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush_CW4.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush_CW4.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush_CW4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Wood_Power_FloorFlush_CW4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush_CW4.Name = "Ex_Wood_Power_FloorFlush_CW4"
        Me.Ex_Wood_Power_FloorFlush_CW4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Wood_Power_FloorFlush_CW4.TabIndex = 92
        Me.Ex_Wood_Power_FloorFlush_CW4.TabStop = False
        Me.Ex_Wood_Power_FloorFlush_CW4.Tag = "4"
        '
        'Ex_Wood_Power_FloorFlush_CW14
        '
        Me.Ex_Wood_Power_FloorFlush_CW14.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush_CW14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush_CW14.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush_CW14.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush_CW14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Wood_Power_FloorFlush_CW14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush_CW14.Name = "Ex_Wood_Power_FloorFlush_CW14"
        Me.Ex_Wood_Power_FloorFlush_CW14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_Wood_Power_FloorFlush_CW14.TabIndex = 100
        Me.Ex_Wood_Power_FloorFlush_CW14.TabStop = False
        Me.Ex_Wood_Power_FloorFlush_CW14.Tag = "14"
        '
        'Ex_Wood_Power_FloorFlush_CW11
        '
        Me.Ex_Wood_Power_FloorFlush_CW11.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush_CW11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush_CW11.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush_CW11.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush_CW11.Location = New System.Drawing.Point(150, 198)
        Me.Ex_Wood_Power_FloorFlush_CW11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush_CW11.Name = "Ex_Wood_Power_FloorFlush_CW11"
        Me.Ex_Wood_Power_FloorFlush_CW11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Wood_Power_FloorFlush_CW11.TabIndex = 94
        Me.Ex_Wood_Power_FloorFlush_CW11.TabStop = False
        Me.Ex_Wood_Power_FloorFlush_CW11.Tag = "11"
        '
        'Label380
        '
        Me.Label380.AutoSize = True
        Me.Label380.BackColor = System.Drawing.Color.Transparent
        Me.Label380.Location = New System.Drawing.Point(190, 122)
        Me.Label380.Name = "Label380"
        Me.Label380.Size = New System.Drawing.Size(39, 15)
        Me.Label380.TabIndex = 99
        Me.Label380.Text = "29""  H"
        '
        'Ex_Wood_Power_FloorFlush_CW9
        '
        Me.Ex_Wood_Power_FloorFlush_CW9.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush_CW9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush_CW9.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush_CW9.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush_CW9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Wood_Power_FloorFlush_CW9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush_CW9.Name = "Ex_Wood_Power_FloorFlush_CW9"
        Me.Ex_Wood_Power_FloorFlush_CW9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Wood_Power_FloorFlush_CW9.TabIndex = 93
        Me.Ex_Wood_Power_FloorFlush_CW9.TabStop = False
        Me.Ex_Wood_Power_FloorFlush_CW9.Tag = "9"
        '
        'Ex_Wood_Power_FloorFlush_CW7
        '
        Me.Ex_Wood_Power_FloorFlush_CW7.BackColor = System.Drawing.Color.Silver
        Me.Ex_Wood_Power_FloorFlush_CW7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power_FloorFlush_CW7.Image = CType(resources.GetObject("Ex_Wood_Power_FloorFlush_CW7.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power_FloorFlush_CW7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Wood_Power_FloorFlush_CW7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power_FloorFlush_CW7.Name = "Ex_Wood_Power_FloorFlush_CW7"
        Me.Ex_Wood_Power_FloorFlush_CW7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Wood_Power_FloorFlush_CW7.TabIndex = 98
        Me.Ex_Wood_Power_FloorFlush_CW7.TabStop = False
        Me.Ex_Wood_Power_FloorFlush_CW7.Tag = "7"
        '
        'Label381
        '
        Me.Label381.AutoSize = True
        Me.Label381.BackColor = System.Drawing.Color.Transparent
        Me.Label381.Location = New System.Drawing.Point(50, 90)
        Me.Label381.Name = "Label381"
        Me.Label381.Size = New System.Drawing.Size(39, 15)
        Me.Label381.TabIndex = 95
        Me.Label381.Text = "20""  H"
        '
        'Label382
        '
        Me.Label382.AutoSize = True
        Me.Label382.BackColor = System.Drawing.Color.Transparent
        Me.Label382.Location = New System.Drawing.Point(190, 356)
        Me.Label382.Name = "Label382"
        Me.Label382.Size = New System.Drawing.Size(39, 15)
        Me.Label382.TabIndex = 97
        Me.Label382.Text = "41""  H"
    End Sub
End Class
