Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart16()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.ex_Metal_CW12.Tag = "12"
        Me.ex_Metal_CW0.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW0.Location = New System.Drawing.Point(10, 11)
        Me.ex_Metal_CW0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW0.Name = "ex_Metal_CW0"
        Me.ex_Metal_CW0.Size = New System.Drawing.Size(115, 18)
        Me.ex_Metal_CW0.TabIndex = 52
        Me.ex_Metal_CW0.TabStop = False
        Me.ex_Metal_CW0.Tag = "0"
        Me.ex_Metal_CW2.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW2.Location = New System.Drawing.Point(10, 187)
        Me.ex_Metal_CW2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW2.Name = "ex_Metal_CW2"
        Me.ex_Metal_CW2.Size = New System.Drawing.Size(115, 36)
        Me.ex_Metal_CW2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal_CW2.TabIndex = 74
        Me.ex_Metal_CW2.TabStop = False
        Me.ex_Metal_CW2.Tag = "2"
        Me.ex_Metal_CW3.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW3.Location = New System.Drawing.Point(10, 294)
        Me.ex_Metal_CW3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW3.Name = "ex_Metal_CW3"
        Me.ex_Metal_CW3.Size = New System.Drawing.Size(115, 45)
        Me.ex_Metal_CW3.TabIndex = 54
        Me.ex_Metal_CW3.TabStop = False
        Me.ex_Metal_CW3.Tag = "3"
        Me.Label291.AutoSize = True
        Me.Label291.BackColor = System.Drawing.Color.Transparent
        Me.Label291.Location = New System.Drawing.Point(52, 132)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(36, 15)
        Me.Label291.TabIndex = 73
        Me.Label291.Text = "9""  H "
        Me.Label298.AutoSize = True
        Me.Label298.BackColor = System.Drawing.Color.Transparent
        Me.Label298.Location = New System.Drawing.Point(50, 346)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(39, 15)
        Me.Label298.TabIndex = 55
        Me.Label298.Text = "15""  H"
        Me.ex_Metal_CW6.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW6.Location = New System.Drawing.Point(150, 119)
        Me.ex_Metal_CW6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW6.Name = "ex_Metal_CW6"
        Me.ex_Metal_CW6.Size = New System.Drawing.Size(115, 72)
        Me.ex_Metal_CW6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_CW6.TabIndex = 56
        Me.ex_Metal_CW6.TabStop = False
        Me.ex_Metal_CW6.Tag = "6"
        Me.ex_Metal_CW1.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW1.Location = New System.Drawing.Point(10, 94)
        Me.ex_Metal_CW1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW1.Name = "ex_Metal_CW1"
        Me.ex_Metal_CW1.Size = New System.Drawing.Size(115, 28)
        Me.ex_Metal_CW1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal_CW1.TabIndex = 72
        Me.ex_Metal_CW1.TabStop = False
        Me.ex_Metal_CW1.Tag = "1"
        Me.Label297.AutoSize = True
        Me.Label297.BackColor = System.Drawing.Color.Transparent
        Me.Label297.Location = New System.Drawing.Point(190, 212)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(39, 15)
        Me.Label297.TabIndex = 57
        Me.Label297.Text = "24""  H"
        Me.ex_Metal_CW8.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW8.Location = New System.Drawing.Point(150, 249)
        Me.ex_Metal_CW8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW8.Name = "ex_Metal_CW8"
        Me.ex_Metal_CW8.Size = New System.Drawing.Size(115, 90)
        Me.ex_Metal_CW8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_CW8.TabIndex = 58
        Me.ex_Metal_CW8.TabStop = False
        Me.ex_Metal_CW8.Tag = "8"
        Me.Label292.AutoSize = True
        Me.Label292.BackColor = System.Drawing.Color.Transparent
        Me.Label292.Location = New System.Drawing.Point(189, 78)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(39, 15)
        Me.Label292.TabIndex = 71
        Me.Label292.Text = "21""  H"
        Me.Label296.AutoSize = True
        Me.Label296.BackColor = System.Drawing.Color.Transparent
        Me.Label296.Location = New System.Drawing.Point(190, 346)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(39, 15)
        Me.Label296.TabIndex = 59
        Me.Label296.Text = "30""  H"
        Me.ex_Metal_CW10.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW10.Location = New System.Drawing.Point(289, 11)
        Me.ex_Metal_CW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW10.Name = "ex_Metal_CW10"
        Me.ex_Metal_CW10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Metal_CW10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_CW10.TabIndex = 60
        Me.ex_Metal_CW10.TabStop = False
        Me.ex_Metal_CW10.Tag = "10"
        Me.ex_Metal_CW5.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_CW5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_CW5.Location = New System.Drawing.Point(150, 11)
        Me.ex_Metal_CW5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_CW5.Name = "ex_Metal_CW5"
        Me.ex_Metal_CW5.Size = New System.Drawing.Size(115, 63)
        Me.ex_Metal_CW5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal_CW5.TabIndex = 70
        Me.ex_Metal_CW5.TabStop = False
        Me.ex_Metal_CW5.Tag = "5"
        Me.Label295.AutoSize = True
        Me.Label295.BackColor = System.Drawing.Color.Transparent
        Me.Label295.Location = New System.Drawing.Point(328, 124)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(39, 15)
        Me.Label295.TabIndex = 61
        Me.Label295.Text = "36""  H"
        Me.Label294.AutoSize = True
        Me.Label294.BackColor = System.Drawing.Color.Transparent
        Me.Label294.Location = New System.Drawing.Point(330, 346)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(39, 15)
        Me.Label294.TabIndex = 63
        Me.Label294.Text = "45""  H"
        Me.Label283.AutoSize = True
        Me.Label283.BackColor = System.Drawing.Color.Transparent
        Me.Label283.Location = New System.Drawing.Point(112, 6)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(83, 15)
        Me.Label283.TabIndex = 63
        Me.Label283.Text = "Metal Element"
        Me.TabPage46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage46.Controls.Add(Me.TabControl11)
        Me.TabPage46.Controls.Add(Me.Label308)
        Me.TabPage46.Location = New System.Drawing.Point(4, 24)
        Me.TabPage46.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage46.Name = "TabPage46"
        Me.TabPage46.Size = New System.Drawing.Size(306, 473)
        Me.TabPage46.TabIndex = 3
        Me.TabPage46.Text = "KEMF"
        Me.TabPage46.UseVisualStyleBackColor = True
        Me.TabControl11.Controls.Add(Me.TabPage77)
        Me.TabControl11.Controls.Add(Me.TabPage78)
        Me.TabControl11.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.Padding = New System.Drawing.Point(12, 3)
        Me.TabControl11.SelectedIndex = 0
        Me.TabControl11.Size = New System.Drawing.Size(314, 442)
        Me.TabControl11.TabIndex = 80
        Me.TabControl11.TabStop = False
        Me.TabControl11.Tag = "0"
        Me.TabPage77.AutoScroll = True
        Me.TabPage77.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage77.BackColor = System.Drawing.Color.White
        Me.TabPage77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage77.Controls.Add(Me.Label312)
        Me.TabPage77.Controls.Add(Me.ex_Metal_FS7)
        Me.TabPage77.Controls.Add(Me.Label302)
        Me.TabPage77.Controls.Add(Me.ex_Metal_FS4)
        Me.TabPage77.Controls.Add(Me.ex_Metal_FS14)
        Me.TabPage77.Controls.Add(Me.Label301)
        Me.TabPage77.Controls.Add(Me.Label304)
        Me.TabPage77.Controls.Add(Me.ex_Metal_FS11)
        Me.TabPage77.Controls.Add(Me.ex_Metal_FS9)
        Me.TabPage77.Controls.Add(Me.Label300)
        Me.TabPage77.Location = New System.Drawing.Point(4, 24)
        Me.TabPage77.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage77.Name = "TabPage77"
        Me.TabPage77.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage77.Size = New System.Drawing.Size(306, 414)
        Me.TabPage77.TabIndex = 0
        Me.TabPage77.Text = "Satandard Width - KEMFS"
        Me.TabPage77.UseVisualStyleBackColor = True
        Me.Label312.AutoSize = True
        Me.Label312.BackColor = System.Drawing.Color.Transparent
        Me.Label312.Location = New System.Drawing.Point(332, 167)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(39, 15)
        Me.Label312.TabIndex = 81
        Me.Label312.Text = "50""  H"
        Me.ex_Metal_FS7.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal_FS7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FS7.Location = New System.Drawing.Point(150, 11)
        Me.ex_Metal_FS7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FS7.Name = "ex_Metal_FS7"
        Me.ex_Metal_FS7.Size = New System.Drawing.Size(115, 88)
        Me.ex_Metal_FS7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal_FS7.TabIndex = 67
        Me.ex_Metal_FS7.TabStop = False
        Me.ex_Metal_FS7.Tag = "7"
        Me.Label302.AutoSize = True
        Me.Label302.BackColor = System.Drawing.Color.Transparent
        Me.Label302.Location = New System.Drawing.Point(55, 329)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(39, 15)
        Me.Label302.TabIndex = 63
        Me.Label302.Text = "35""  H"
        Me.ex_Metal_FS4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal_FS4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FS4.Location = New System.Drawing.Point(10, 11)
        Me.ex_Metal_FS4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FS4.Name = "ex_Metal_FS4"
        Me.ex_Metal_FS4.Size = New System.Drawing.Size(115, 60)
        Me.ex_Metal_FS4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FS4.TabIndex = 59
        Me.ex_Metal_FS4.TabStop = False
        Me.ex_Metal_FS4.Tag = "4"
        Me.ex_Metal_FS14.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal_FS14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FS14.Location = New System.Drawing.Point(289, 11)
        Me.ex_Metal_FS14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FS14.Name = "ex_Metal_FS14"
        Me.ex_Metal_FS14.Size = New System.Drawing.Size(115, 150)
        Me.ex_Metal_FS14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FS14.TabIndex = 80
        Me.ex_Metal_FS14.TabStop = False
        Me.ex_Metal_FS14.Tag = "14"
        Me.Label301.AutoSize = True
        Me.Label301.BackColor = System.Drawing.Color.Transparent
        Me.Label301.Location = New System.Drawing.Point(195, 329)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(39, 15)
        Me.Label301.TabIndex = 64
        Me.Label301.Text = "41""  H"
        Me.Label304.AutoSize = True
        Me.Label304.BackColor = System.Drawing.Color.Transparent
        Me.Label304.Location = New System.Drawing.Point(51, 78)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(39, 15)
        Me.Label304.TabIndex = 62
        Me.Label304.Text = "20""  H"
        Me.ex_Metal_FS11.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal_FS11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FS11.Location = New System.Drawing.Point(150, 202)
        Me.ex_Metal_FS11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FS11.Name = "ex_Metal_FS11"
        Me.ex_Metal_FS11.Size = New System.Drawing.Size(115, 123)
        Me.ex_Metal_FS11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FS11.TabIndex = 61
        Me.ex_Metal_FS11.TabStop = False
        Me.ex_Metal_FS11.Tag = "11"
        Me.ex_Metal_FS9.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ex_Metal_FS9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FS9.Location = New System.Drawing.Point(10, 220)
        Me.ex_Metal_FS9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FS9.Name = "ex_Metal_FS9"
        Me.ex_Metal_FS9.Size = New System.Drawing.Size(115, 105)
        Me.ex_Metal_FS9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FS9.TabIndex = 60
        Me.ex_Metal_FS9.TabStop = False
        Me.ex_Metal_FS9.Tag = "9"
        Me.Label300.AutoSize = True
        Me.Label300.BackColor = System.Drawing.Color.Transparent
        Me.Label300.Location = New System.Drawing.Point(190, 105)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(39, 15)
        Me.Label300.TabIndex = 68
        Me.Label300.Text = "29""  H"
        Me.TabPage78.AutoScroll = True
        Me.TabPage78.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage78.BackColor = System.Drawing.Color.White
        Me.TabPage78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage78.Controls.Add(Me.Label184)
        Me.TabPage78.Controls.Add(Me.ex_Metal_FC14)
        Me.TabPage78.Controls.Add(Me.Label305)
        Me.TabPage78.Controls.Add(Me.ex_Metal_FSC4)
        Me.TabPage78.Controls.Add(Me.ex_Metal_FSC7)
        Me.TabPage78.Controls.Add(Me.ex_Metal_FSC11)
        Me.TabPage78.Controls.Add(Me.Label306)
        Me.TabPage78.Controls.Add(Me.ex_Metal_FSC9)
        Me.TabPage78.Controls.Add(Me.Label309)
        Me.TabPage78.Controls.Add(Me.Label307)
        Me.TabPage78.Location = New System.Drawing.Point(4, 24)
        Me.TabPage78.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage78.Name = "TabPage78"
        Me.TabPage78.Size = New System.Drawing.Size(306, 414)
        Me.TabPage78.TabIndex = 1
        Me.TabPage78.Text = "Corridor Width - KEMFC"
        Me.Label184.AutoSize = True
        Me.Label184.BackColor = System.Drawing.Color.Transparent
        Me.Label184.Location = New System.Drawing.Point(328, 167)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(39, 15)
        Me.Label184.TabIndex = 83
        Me.Label184.Text = "50""  H"
        Me.ex_Metal_FC14.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_FC14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FC14.Location = New System.Drawing.Point(289, 11)
        Me.ex_Metal_FC14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FC14.Name = "ex_Metal_FC14"
        Me.ex_Metal_FC14.Size = New System.Drawing.Size(115, 150)
        Me.ex_Metal_FC14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FC14.TabIndex = 82
        Me.ex_Metal_FC14.TabStop = False
        Me.ex_Metal_FC14.Tag = "14"
        Me.Label305.AutoSize = True
        Me.Label305.BackColor = System.Drawing.Color.Transparent
        Me.Label305.Location = New System.Drawing.Point(191, 106)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(39, 15)
        Me.Label305.TabIndex = 73
        Me.Label305.Text = "29""  H"
        Me.ex_Metal_FSC4.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_FSC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FSC4.Location = New System.Drawing.Point(10, 11)
        Me.ex_Metal_FSC4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FSC4.Name = "ex_Metal_FSC4"
        Me.ex_Metal_FSC4.Size = New System.Drawing.Size(115, 60)
        Me.ex_Metal_FSC4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FSC4.TabIndex = 66
        Me.ex_Metal_FSC4.TabStop = False
        Me.ex_Metal_FSC4.Tag = "4"
        Me.ex_Metal_FSC7.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_FSC7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FSC7.Location = New System.Drawing.Point(150, 11)
        Me.ex_Metal_FSC7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FSC7.Name = "ex_Metal_FSC7"
        Me.ex_Metal_FSC7.Size = New System.Drawing.Size(115, 88)
        Me.ex_Metal_FSC7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ex_Metal_FSC7.TabIndex = 72
        Me.ex_Metal_FSC7.TabStop = False
        Me.ex_Metal_FSC7.Tag = "7"
        Me.ex_Metal_FSC11.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_FSC11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FSC11.Location = New System.Drawing.Point(150, 202)
        Me.ex_Metal_FSC11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FSC11.Name = "ex_Metal_FSC11"
        Me.ex_Metal_FSC11.Size = New System.Drawing.Size(115, 123)
        Me.ex_Metal_FSC11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FSC11.TabIndex = 68
        Me.ex_Metal_FSC11.TabStop = False
        Me.ex_Metal_FSC11.Tag = "11"
        Me.Label306.AutoSize = True
        Me.Label306.BackColor = System.Drawing.Color.Transparent
        Me.Label306.Location = New System.Drawing.Point(187, 331)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(39, 15)
        Me.Label306.TabIndex = 71
        Me.Label306.Text = "41""  H"
        Me.ex_Metal_FSC9.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_FSC9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_FSC9.Location = New System.Drawing.Point(10, 220)
        Me.ex_Metal_FSC9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_FSC9.Name = "ex_Metal_FSC9"
        Me.ex_Metal_FSC9.Size = New System.Drawing.Size(115, 105)
        Me.ex_Metal_FSC9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ex_Metal_FSC9.TabIndex = 67
        Me.ex_Metal_FSC9.TabStop = False
        Me.ex_Metal_FSC9.Tag = "9"
        Me.Label309.AutoSize = True
        Me.Label309.BackColor = System.Drawing.Color.Transparent
        Me.Label309.Location = New System.Drawing.Point(52, 78)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(39, 15)
        Me.Label309.TabIndex = 69
        Me.Label309.Text = "20""  H"
        Me.Label307.AutoSize = True
        Me.Label307.BackColor = System.Drawing.Color.Transparent
        Me.Label307.Location = New System.Drawing.Point(47, 331)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(39, 15)
        Me.Label307.TabIndex = 70
        Me.Label307.Text = "35""  H"
        Me.Label308.AutoSize = True
        Me.Label308.BackColor = System.Drawing.Color.Transparent
        Me.Label308.Location = New System.Drawing.Point(80, 6)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(152, 15)
        Me.Label308.TabIndex = 65
        Me.Label308.Text = "Metal Element - Floor Flush"
        Me.TabPage47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage47.Controls.Add(Me.TabControl19)
        Me.TabPage47.Controls.Add(Me.Label267)
        Me.TabPage47.Location = New System.Drawing.Point(4, 24)
        Me.TabPage47.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage47.Name = "TabPage47"
        Me.TabPage47.Size = New System.Drawing.Size(306, 473)
        Me.TabPage47.TabIndex = 4
        Me.TabPage47.Text = "KEMD"
        Me.TabPage47.UseVisualStyleBackColor = True
        Me.TabControl19.Controls.Add(Me.TabPage93)
        Me.TabControl19.Controls.Add(Me.TabPage94)
        Me.TabControl19.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl19.Name = "TabControl19"
        Me.TabControl19.Padding = New System.Drawing.Point(12, 3)
        Me.TabControl19.SelectedIndex = 0
        Me.TabControl19.Size = New System.Drawing.Size(314, 442)
        Me.TabControl19.TabIndex = 224
        Me.TabControl19.TabStop = False
        Me.TabControl19.Tag = "0"
        Me.TabPage93.AutoScroll = True
        Me.TabPage93.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage93.BackColor = System.Drawing.Color.White
        Me.TabPage93.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage93.Controls.Add(Me.Label385)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power1)
        Me.TabPage93.Controls.Add(Me.Label272)
        Me.TabPage93.Controls.Add(Me.Label265)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power2)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power5)
        Me.TabPage93.Controls.Add(Me.Label178)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power6)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power3)
        Me.TabPage93.Controls.Add(Me.Label264)
        Me.TabPage93.Controls.Add(Me.Label271)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power10)
        Me.TabPage93.Controls.Add(Me.ex_Metal_Power8)
        Me.TabPage93.Controls.Add(Me.Label179)
        Me.TabPage93.Location = New System.Drawing.Point(4, 24)
        Me.TabPage93.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage93.Name = "TabPage93"
        Me.TabPage93.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage93.Size = New System.Drawing.Size(306, 414)
        Me.TabPage93.TabIndex = 0
        Me.TabPage93.Text = "Standard Width - KEMDS"
        Me.TabPage93.UseVisualStyleBackColor = True
        Me.Label385.AutoSize = True
        Me.Label385.BackColor = System.Drawing.Color.Transparent
        Me.Label385.Location = New System.Drawing.Point(190, 338)
        Me.Label385.Name = "Label385"
        Me.Label385.Size = New System.Drawing.Size(39, 15)
        Me.Label385.TabIndex = 120
        Me.Label385.Text = "30""  H"
        Me.ex_Metal_Power1.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power1.Image = CType(resources.GetObject("ex_Metal_Power1.Image"), System.Drawing.Image)
        Me.ex_Metal_Power1.Location = New System.Drawing.Point(10, 11)
        Me.ex_Metal_Power1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power1.Name = "ex_Metal_Power1"
        Me.ex_Metal_Power1.Size = New System.Drawing.Size(115, 28)
        Me.ex_Metal_Power1.TabIndex = 114
        Me.ex_Metal_Power1.TabStop = False
        Me.ex_Metal_Power1.Tag = "1"
        Me.Label272.AutoSize = True
        Me.Label272.BackColor = System.Drawing.Color.Transparent
        Me.Label272.Location = New System.Drawing.Point(331, 124)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(39, 15)
        Me.Label272.TabIndex = 119
        Me.Label272.Text = "36""  H"
        Me.Label265.AutoSize = True
        Me.Label265.BackColor = System.Drawing.Color.Transparent
        Me.Label265.Location = New System.Drawing.Point(50, 338)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(39, 15)
        Me.Label265.TabIndex = 111
        Me.Label265.Text = "24""  H"
        Me.ex_Metal_Power2.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power2.Image = CType(resources.GetObject("ex_Metal_Power2.Image"), System.Drawing.Image)
        Me.ex_Metal_Power2.Location = New System.Drawing.Point(150, 11)
        Me.ex_Metal_Power2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power2.Name = "ex_Metal_Power2"
        Me.ex_Metal_Power2.Size = New System.Drawing.Size(115, 36)
        Me.ex_Metal_Power2.TabIndex = 116
        Me.ex_Metal_Power2.TabStop = False
        Me.ex_Metal_Power2.Tag = "2"
        Me.ex_Metal_Power5.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power5.Image = CType(resources.GetObject("ex_Metal_Power5.Image"), System.Drawing.Image)
        Me.ex_Metal_Power5.Location = New System.Drawing.Point(150, 108)
        Me.ex_Metal_Power5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power5.Name = "ex_Metal_Power5"
        Me.ex_Metal_Power5.Size = New System.Drawing.Size(115, 63)
        Me.ex_Metal_Power5.TabIndex = 112
        Me.ex_Metal_Power5.TabStop = False
        Me.ex_Metal_Power5.Tag = "5"
        Me.Label178.AutoSize = True
        Me.Label178.BackColor = System.Drawing.Color.Transparent
        Me.Label178.Location = New System.Drawing.Point(190, 51)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(39, 15)
        Me.Label178.TabIndex = 117
        Me.Label178.Text = "12""  H"
        Me.ex_Metal_Power6.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power6.Image = CType(resources.GetObject("ex_Metal_Power6.Image"), System.Drawing.Image)
        Me.ex_Metal_Power6.Location = New System.Drawing.Point(10, 261)
        Me.ex_Metal_Power6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power6.Name = "ex_Metal_Power6"
        Me.ex_Metal_Power6.Size = New System.Drawing.Size(115, 72)
        Me.ex_Metal_Power6.TabIndex = 110
        Me.ex_Metal_Power6.TabStop = False
        Me.ex_Metal_Power6.Tag = "6"
        Me.ex_Metal_Power3.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power3.Image = CType(resources.GetObject("ex_Metal_Power3.Image"), System.Drawing.Image)
        Me.ex_Metal_Power3.Location = New System.Drawing.Point(10, 108)
        Me.ex_Metal_Power3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power3.Name = "ex_Metal_Power3"
        Me.ex_Metal_Power3.Size = New System.Drawing.Size(115, 45)
        Me.ex_Metal_Power3.TabIndex = 105
        Me.ex_Metal_Power3.TabStop = False
        Me.ex_Metal_Power3.Tag = "3"
        Me.Label264.AutoSize = True
        Me.Label264.BackColor = System.Drawing.Color.Transparent
        Me.Label264.Location = New System.Drawing.Point(187, 176)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(39, 15)
        Me.Label264.TabIndex = 113
        Me.Label264.Text = "21""  H"
        Me.Label271.AutoSize = True
        Me.Label271.BackColor = System.Drawing.Color.Transparent
        Me.Label271.Location = New System.Drawing.Point(51, 159)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(39, 15)
        Me.Label271.TabIndex = 106
        Me.Label271.Text = "15""  H"
        Me.ex_Metal_Power10.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power10.Image = CType(resources.GetObject("ex_Metal_Power10.Image"), System.Drawing.Image)
        Me.ex_Metal_Power10.Location = New System.Drawing.Point(289, 11)
        Me.ex_Metal_Power10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power10.Name = "ex_Metal_Power10"
        Me.ex_Metal_Power10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Metal_Power10.TabIndex = 118
        Me.ex_Metal_Power10.TabStop = False
        Me.ex_Metal_Power10.Tag = "10"
        Me.ex_Metal_Power8.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power8.Image = CType(resources.GetObject("ex_Metal_Power8.Image"), System.Drawing.Image)
        Me.ex_Metal_Power8.Location = New System.Drawing.Point(150, 243)
        Me.ex_Metal_Power8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power8.Name = "ex_Metal_Power8"
        Me.ex_Metal_Power8.Size = New System.Drawing.Size(115, 90)
        Me.ex_Metal_Power8.TabIndex = 107
        Me.ex_Metal_Power8.TabStop = False
        Me.ex_Metal_Power8.Tag = "8"
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.Color.Transparent
        Me.Label179.Location = New System.Drawing.Point(52, 43)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(36, 15)
        Me.Label179.TabIndex = 115
        Me.Label179.Text = "9""  H "
        Me.TabPage94.AutoScroll = True
        Me.TabPage94.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage94.BackColor = System.Drawing.Color.White
        Me.TabPage94.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage94.Controls.Add(Me.Label386)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW1)
        Me.TabPage94.Controls.Add(Me.Label387)
        Me.TabPage94.Controls.Add(Me.Label388)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW2)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW5)
        Me.TabPage94.Controls.Add(Me.Label389)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW6)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW3)
        Me.TabPage94.Controls.Add(Me.Label394)
        Me.TabPage94.Controls.Add(Me.Label443)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW10)
        Me.TabPage94.Controls.Add(Me.ex_Metal_Power_CW8)
        Me.TabPage94.Controls.Add(Me.Label446)
        Me.TabPage94.Location = New System.Drawing.Point(4, 24)
        Me.TabPage94.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage94.Name = "TabPage94"
        Me.TabPage94.Size = New System.Drawing.Size(306, 414)
        Me.TabPage94.TabIndex = 1
        Me.TabPage94.Text = "Corridor Width - KEMDC"
        Me.Label386.AutoSize = True
        Me.Label386.BackColor = System.Drawing.Color.Transparent
        Me.Label386.Location = New System.Drawing.Point(190, 337)
        Me.Label386.Name = "Label386"
        Me.Label386.Size = New System.Drawing.Size(39, 15)
        Me.Label386.TabIndex = 136
        Me.Label386.Text = "30""  H"
        Me.ex_Metal_Power_CW1.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW1.Image = CType(resources.GetObject("ex_Metal_Power_CW1.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW1.Location = New System.Drawing.Point(10, 11)
        Me.ex_Metal_Power_CW1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW1.Name = "ex_Metal_Power_CW1"
        Me.ex_Metal_Power_CW1.Size = New System.Drawing.Size(115, 28)
        Me.ex_Metal_Power_CW1.TabIndex = 130
        Me.ex_Metal_Power_CW1.TabStop = False
        Me.ex_Metal_Power_CW1.Tag = "1"
        Me.Label387.AutoSize = True
        Me.Label387.BackColor = System.Drawing.Color.Transparent
        Me.Label387.Location = New System.Drawing.Point(333, 124)
        Me.Label387.Name = "Label387"
        Me.Label387.Size = New System.Drawing.Size(39, 15)
        Me.Label387.TabIndex = 135
        Me.Label387.Text = "36""  H"
        Me.Label388.AutoSize = True
        Me.Label388.BackColor = System.Drawing.Color.Transparent
        Me.Label388.Location = New System.Drawing.Point(50, 337)
        Me.Label388.Name = "Label388"
        Me.Label388.Size = New System.Drawing.Size(39, 15)
        Me.Label388.TabIndex = 127
        Me.Label388.Text = "24""  H"
        Me.ex_Metal_Power_CW2.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW2.Image = CType(resources.GetObject("ex_Metal_Power_CW2.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW2.Location = New System.Drawing.Point(150, 11)
        Me.ex_Metal_Power_CW2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW2.Name = "ex_Metal_Power_CW2"
        Me.ex_Metal_Power_CW2.Size = New System.Drawing.Size(115, 36)
        Me.ex_Metal_Power_CW2.TabIndex = 132
        Me.ex_Metal_Power_CW2.TabStop = False
        Me.ex_Metal_Power_CW2.Tag = "2"
        Me.ex_Metal_Power_CW5.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW5.Image = CType(resources.GetObject("ex_Metal_Power_CW5.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW5.Location = New System.Drawing.Point(150, 108)
        Me.ex_Metal_Power_CW5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW5.Name = "ex_Metal_Power_CW5"
        Me.ex_Metal_Power_CW5.Size = New System.Drawing.Size(115, 63)
        Me.ex_Metal_Power_CW5.TabIndex = 128
        Me.ex_Metal_Power_CW5.TabStop = False
        Me.ex_Metal_Power_CW5.Tag = "5"
        Me.Label389.AutoSize = True
        Me.Label389.BackColor = System.Drawing.Color.Transparent
        Me.Label389.Location = New System.Drawing.Point(191, 51)
        Me.Label389.Name = "Label389"
        Me.Label389.Size = New System.Drawing.Size(39, 15)
        Me.Label389.TabIndex = 133
        Me.Label389.Text = "12""  H"
        Me.ex_Metal_Power_CW6.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW6.Image = CType(resources.GetObject("ex_Metal_Power_CW6.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW6.Location = New System.Drawing.Point(10, 261)
        Me.ex_Metal_Power_CW6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW6.Name = "ex_Metal_Power_CW6"
        Me.ex_Metal_Power_CW6.Size = New System.Drawing.Size(115, 72)
        Me.ex_Metal_Power_CW6.TabIndex = 126
        Me.ex_Metal_Power_CW6.TabStop = False
        Me.ex_Metal_Power_CW6.Tag = "6"
        Me.ex_Metal_Power_CW3.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW3.Image = CType(resources.GetObject("ex_Metal_Power_CW3.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW3.Location = New System.Drawing.Point(10, 108)
        Me.ex_Metal_Power_CW3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW3.Name = "ex_Metal_Power_CW3"
        Me.ex_Metal_Power_CW3.Size = New System.Drawing.Size(115, 45)
        Me.ex_Metal_Power_CW3.TabIndex = 121
        Me.ex_Metal_Power_CW3.TabStop = False
        Me.ex_Metal_Power_CW3.Tag = "3"
        Me.Label394.AutoSize = True
        Me.Label394.BackColor = System.Drawing.Color.Transparent
        Me.Label394.Location = New System.Drawing.Point(190, 176)
        Me.Label394.Name = "Label394"
        Me.Label394.Size = New System.Drawing.Size(39, 15)
        Me.Label394.TabIndex = 129
        Me.Label394.Text = "21""  H"
        Me.Label443.AutoSize = True
        Me.Label443.BackColor = System.Drawing.Color.Transparent
        Me.Label443.Location = New System.Drawing.Point(49, 159)
        Me.Label443.Name = "Label443"
        Me.Label443.Size = New System.Drawing.Size(39, 15)
        Me.Label443.TabIndex = 122
        Me.Label443.Text = "15""  H"
        Me.ex_Metal_Power_CW10.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW10.Image = CType(resources.GetObject("ex_Metal_Power_CW10.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW10.Location = New System.Drawing.Point(289, 11)
        Me.ex_Metal_Power_CW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW10.Name = "ex_Metal_Power_CW10"
        Me.ex_Metal_Power_CW10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Metal_Power_CW10.TabIndex = 134
        Me.ex_Metal_Power_CW10.TabStop = False
        Me.ex_Metal_Power_CW10.Tag = "10"
        Me.ex_Metal_Power_CW8.BackColor = System.Drawing.Color.Silver
        Me.ex_Metal_Power_CW8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Metal_Power_CW8.Image = CType(resources.GetObject("ex_Metal_Power_CW8.Image"), System.Drawing.Image)
        Me.ex_Metal_Power_CW8.Location = New System.Drawing.Point(150, 243)
        Me.ex_Metal_Power_CW8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Metal_Power_CW8.Name = "ex_Metal_Power_CW8"
        Me.ex_Metal_Power_CW8.Size = New System.Drawing.Size(115, 90)
        Me.ex_Metal_Power_CW8.TabIndex = 123
        Me.ex_Metal_Power_CW8.TabStop = False
        Me.ex_Metal_Power_CW8.Tag = "8"
        Me.Label446.AutoSize = True
        Me.Label446.BackColor = System.Drawing.Color.Transparent
        Me.Label446.Location = New System.Drawing.Point(52, 43)
        Me.Label446.Name = "Label446"
        Me.Label446.Size = New System.Drawing.Size(36, 15)
        Me.Label446.TabIndex = 131
        Me.Label446.Text = "9""  H "
        Me.Label267.AutoSize = True
        Me.Label267.BackColor = System.Drawing.Color.Transparent
        Me.Label267.Location = New System.Drawing.Point(77, 6)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(161, 15)
        Me.Label267.TabIndex = 109
        Me.Label267.Text = "Metal Power/Comm Element"
        Me.TabPage48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage48.Controls.Add(Me.TabControl12)
        Me.TabPage48.Controls.Add(Me.Label329)
        Me.TabPage48.Location = New System.Drawing.Point(4, 24)
        Me.TabPage48.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage48.Name = "TabPage48"
        Me.TabPage48.Size = New System.Drawing.Size(306, 473)
        Me.TabPage48.TabIndex = 5
        Me.TabPage48.Text = "KEMDF"
        Me.TabPage48.UseVisualStyleBackColor = True
        Me.TabControl12.Controls.Add(Me.TabPage41)
        Me.TabControl12.Controls.Add(Me.TabPage79)
        Me.TabControl12.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl12.Name = "TabControl12"
        Me.TabControl12.Padding = New System.Drawing.Point(9, 3)
        Me.TabControl12.SelectedIndex = 0
        Me.TabControl12.Size = New System.Drawing.Size(314, 442)
        Me.TabControl12.TabIndex = 225
        Me.TabControl12.TabStop = False
        Me.TabControl12.Tag = "0"
        Me.TabPage41.AutoScroll = True
        Me.TabPage41.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage41.BackColor = System.Drawing.Color.White
        Me.TabPage41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage41.Controls.Add(Me.Ex_Metal_Power_Floorflush7)
        Me.TabPage41.Controls.Add(Me.Label330)
        Me.TabPage41.Controls.Add(Me.Label326)
        Me.TabPage41.Controls.Add(Me.Ex_Metal_Power_Floorflush4)
        Me.TabPage41.Controls.Add(Me.Ex_Metal_Power_Floorflush14)
        Me.TabPage41.Controls.Add(Me.Ex_Metal_Power_Floorflush11)
        Me.TabPage41.Controls.Add(Me.Label327)
        Me.TabPage41.Controls.Add(Me.Ex_Metal_Power_Floorflush9)
        Me.TabPage41.Controls.Add(Me.Label325)
        Me.TabPage41.Controls.Add(Me.Label328)
        Me.TabPage41.Location = New System.Drawing.Point(4, 24)
        Me.TabPage41.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage41.Name = "TabPage41"
        Me.TabPage41.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage41.Size = New System.Drawing.Size(306, 414)
        Me.TabPage41.TabIndex = 0
        Me.TabPage41.Text = "Standard Width - KEMDFS"
        Me.TabPage41.UseVisualStyleBackColor = True
        Me.Ex_Metal_Power_Floorflush7.BackColor = System.Drawing.Color.Silver
    End Sub

End Class
