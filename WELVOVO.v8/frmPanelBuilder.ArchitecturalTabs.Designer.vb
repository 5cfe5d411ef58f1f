Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.ex_Monolithic_ACW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_ACW10.Image = CType(resources.GetObject("ex_Monolithic_ACW10.Image"), System.Drawing.Image)
        Me.ex_Monolithic_ACW10.Location = New System.Drawing.Point(10, 11)
        Me.ex_Monolithic_ACW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_ACW10.Name = "ex_Monolithic_ACW10"
        Me.ex_Monolithic_ACW10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Monolithic_ACW10.TabIndex = 111
        Me.ex_Monolithic_ACW10.TabStop = False
        Me.ex_Monolithic_ACW10.Tag = "10"
        '
        'ex_Monolithic_ACW12
        '
        Me.ex_Monolithic_ACW12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_ACW12.Image = CType(resources.GetObject("ex_Monolithic_ACW12.Image"), System.Drawing.Image)
        Me.ex_Monolithic_ACW12.Location = New System.Drawing.Point(150, 11)
        Me.ex_Monolithic_ACW12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_ACW12.Name = "ex_Monolithic_ACW12"
        Me.ex_Monolithic_ACW12.Size = New System.Drawing.Size(123, 166)
        Me.ex_Monolithic_ACW12.TabIndex = 113
        Me.ex_Monolithic_ACW12.TabStop = False
        Me.ex_Monolithic_ACW12.Tag = "12"
        '
        'Label440
        '
        Me.Label440.AutoSize = True
        Me.Label440.BackColor = System.Drawing.Color.Transparent
        Me.Label440.Location = New System.Drawing.Point(50, 149)
        Me.Label440.Name = "Label440"
        Me.Label440.Size = New System.Drawing.Size(39, 15)
        Me.Label440.TabIndex = 114
        Me.Label440.Text = "36""  H"
        '
        'Label442
        '
        Me.Label442.AutoSize = True
        Me.Label442.BackColor = System.Drawing.Color.Transparent
        Me.Label442.Location = New System.Drawing.Point(190, 183)
        Me.Label442.Name = "Label442"
        Me.Label442.Size = New System.Drawing.Size(39, 15)
        Me.Label442.TabIndex = 112
        Me.Label442.Text = "45""  H"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        Me.Label149.Location = New System.Drawing.Point(42, 6)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(238, 15)
        Me.Label149.TabIndex = 104
        Me.Label149.Text = "Monolithic Acoustic Power/Comm Element"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        Me.Label150.Location = New System.Drawing.Point(48, 124)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(39, 15)
        Me.Label150.TabIndex = 103
        Me.Label150.Text = "36""  H"
        '
        'ex_Monolithic_S12
        '
        Me.ex_Monolithic_S12.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ex_Monolithic_S12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_S12.Image = CType(resources.GetObject("ex_Monolithic_S12.Image"), System.Drawing.Image)
        Me.ex_Monolithic_S12.Location = New System.Drawing.Point(150, 11)
        Me.ex_Monolithic_S12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_S12.Name = "ex_Monolithic_S12"
        Me.ex_Monolithic_S12.Size = New System.Drawing.Size(115, 135)
        Me.ex_Monolithic_S12.TabIndex = 102
        Me.ex_Monolithic_S12.TabStop = False
        Me.ex_Monolithic_S12.Tag = "12"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.Color.Transparent
        Me.Label151.Location = New System.Drawing.Point(188, 151)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(39, 15)
        Me.Label151.TabIndex = 101
        Me.Label151.Text = "45""  H"
        '
        'ex_Monolithic_S10
        '
        Me.ex_Monolithic_S10.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ex_Monolithic_S10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_S10.Image = CType(resources.GetObject("ex_Monolithic_S10.Image"), System.Drawing.Image)
        Me.ex_Monolithic_S10.Location = New System.Drawing.Point(10, 11)
        Me.ex_Monolithic_S10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_S10.Name = "ex_Monolithic_S10"
        Me.ex_Monolithic_S10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Monolithic_S10.TabIndex = 100
        Me.ex_Monolithic_S10.TabStop = False
        Me.ex_Monolithic_S10.Tag = "10"
        '
        'Ex_Architectural1
        '
        Me.Ex_Architectural1.Image = CType(resources.GetObject("Ex_Architectural1.Image"), System.Drawing.Image)
        Me.Ex_Architectural1.Location = New System.Drawing.Point(10, 94)
        Me.Ex_Architectural1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural1.Name = "Ex_Architectural1"
        Me.Ex_Architectural1.Size = New System.Drawing.Size(115, 28)
        Me.Ex_Architectural1.TabIndex = 92
        Me.Ex_Architectural1.TabStop = False
        Me.Ex_Architectural1.Tag = "1"
        '
        'Tab_Page14
        '
        Me.Tab_Page14.Controls.Add(Me.TabPage54)
        Me.Tab_Page14.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page14.Name = "Tab_Page14"
        Me.Tab_Page14.Padding = New System.Drawing.Point(129, 3)
        Me.Tab_Page14.SelectedIndex = 0
        Me.Tab_Page14.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page14.TabIndex = 83
        Me.Tab_Page14.TabStop = False
        Me.Tab_Page14.Tag = "14"
        '
        'TabPage54
        '
        Me.TabPage54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage54.Controls.Add(Me.TabControl28)
        Me.TabPage54.Controls.Add(Me.Label257)
        Me.TabPage54.Location = New System.Drawing.Point(4, 24)
        Me.TabPage54.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage54.Name = "TabPage54"
        Me.TabPage54.Size = New System.Drawing.Size(306, 473)
        Me.TabPage54.TabIndex = 3
        Me.TabPage54.Text = "KEL"
        Me.TabPage54.UseVisualStyleBackColor = True
        '
        'TabControl28
        '
        Me.TabControl28.Controls.Add(Me.TabPage106)
        Me.TabControl28.Controls.Add(Me.TabPage107)
        Me.TabControl28.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl28.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl28.Name = "TabControl28"
        Me.TabControl28.Padding = New System.Drawing.Point(19, 3)
        Me.TabControl28.SelectedIndex = 0
        Me.TabControl28.Size = New System.Drawing.Size(314, 442)
        Me.TabControl28.TabIndex = 224
        Me.TabControl28.TabStop = False
        Me.TabControl28.Tag = "0"
        '
        'TabPage106
        '
        Me.TabPage106.AutoScroll = True
        Me.TabPage106.BackColor = System.Drawing.Color.White
        Me.TabPage106.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage106.Controls.Add(Me.Ex_Accessory0)
        Me.TabPage106.Controls.Add(Me.Ex_Accessory2)
        Me.TabPage106.Controls.Add(Me.Ex_Accessory3)
        Me.TabPage106.Controls.Add(Me.Label177)
        Me.TabPage106.Controls.Add(Me.Label11)
        Me.TabPage106.Controls.Add(Me.Label237)
        Me.TabPage106.Location = New System.Drawing.Point(4, 24)
        Me.TabPage106.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage106.Name = "TabPage106"
        Me.TabPage106.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage106.Size = New System.Drawing.Size(306, 414)
        Me.TabPage106.TabIndex = 0
        Me.TabPage106.Text = "Standard Width - KELS"
        Me.TabPage106.UseVisualStyleBackColor = True
        '
        'TabPage107
        '
        Me.TabPage107.BackColor = System.Drawing.Color.White
        Me.TabPage107.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage107.Controls.Add(Me.Ex_Accessory_CW0)
        Me.TabPage107.Controls.Add(Me.Ex_Accessory_CW2)
        Me.TabPage107.Controls.Add(Me.Ex_Accessory_CW3)
        Me.TabPage107.Controls.Add(Me.Label152)
        Me.TabPage107.Controls.Add(Me.Label206)
        Me.TabPage107.Controls.Add(Me.Label221)
        Me.TabPage107.Location = New System.Drawing.Point(4, 24)
        Me.TabPage107.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage107.Name = "TabPage107"
        Me.TabPage107.Size = New System.Drawing.Size(306, 414)
        Me.TabPage107.TabIndex = 1
        Me.TabPage107.Text = "Corridor Width - KELC"
        '
        'Ex_Accessory_CW0
        '
        Me.Ex_Accessory_CW0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Accessory_CW0.Image = CType(resources.GetObject("Ex_Accessory_CW0.Image"), System.Drawing.Image)
        Me.Ex_Accessory_CW0.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Accessory_CW0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Accessory_CW0.Name = "Ex_Accessory_CW0"
        Me.Ex_Accessory_CW0.Size = New System.Drawing.Size(115, 18)
        Me.Ex_Accessory_CW0.TabIndex = 98
        Me.Ex_Accessory_CW0.TabStop = False
        Me.Ex_Accessory_CW0.Tag = "0"
        '
        'Ex_Accessory_CW2
        '
        Me.Ex_Accessory_CW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Accessory_CW2.Image = CType(resources.GetObject("Ex_Accessory_CW2.Image"), System.Drawing.Image)
        Me.Ex_Accessory_CW2.Location = New System.Drawing.Point(10, 94)
        Me.Ex_Accessory_CW2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Accessory_CW2.Name = "Ex_Accessory_CW2"
        Me.Ex_Accessory_CW2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_Accessory_CW2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Accessory_CW2.TabIndex = 100
        Me.Ex_Accessory_CW2.TabStop = False
        Me.Ex_Accessory_CW2.Tag = "2"
        '
        'Ex_Accessory_CW3
        '
        Me.Ex_Accessory_CW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Accessory_CW3.Image = CType(resources.GetObject("Ex_Accessory_CW3.Image"), System.Drawing.Image)
        Me.Ex_Accessory_CW3.Location = New System.Drawing.Point(10, 210)
        Me.Ex_Accessory_CW3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Accessory_CW3.Name = "Ex_Accessory_CW3"
        Me.Ex_Accessory_CW3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Accessory_CW3.TabIndex = 96
        Me.Ex_Accessory_CW3.TabStop = False
        Me.Ex_Accessory_CW3.Tag = "3"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.Color.Transparent
        Me.Label152.Location = New System.Drawing.Point(50, 261)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(39, 15)
        Me.Label152.TabIndex = 97
        Me.Label152.Text = "15""  H"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.Color.Transparent
        Me.Label206.Location = New System.Drawing.Point(52, 37)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(36, 15)
        Me.Label206.TabIndex = 99
        Me.Label206.Text = "6""  H "
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.BackColor = System.Drawing.Color.Transparent
        Me.Label221.Location = New System.Drawing.Point(50, 137)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(39, 15)
        Me.Label221.TabIndex = 101
        Me.Label221.Text = "12""  H"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.BackColor = System.Drawing.Color.Transparent
        Me.Label217.Location = New System.Drawing.Point(50, 149)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(39, 15)
        Me.Label217.TabIndex = 103
        Me.Label217.Text = "36""  H"
        '
        'EX_Monolithic_W_CW12
        '
        Me.EX_Monolithic_W_CW12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EX_Monolithic_W_CW12.Image = CType(resources.GetObject("EX_Monolithic_W_CW12.Image"), System.Drawing.Image)
        Me.EX_Monolithic_W_CW12.Location = New System.Drawing.Point(150, 11)
        Me.EX_Monolithic_W_CW12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EX_Monolithic_W_CW12.Name = "EX_Monolithic_W_CW12"
        Me.EX_Monolithic_W_CW12.Size = New System.Drawing.Size(123, 166)
        Me.EX_Monolithic_W_CW12.TabIndex = 102
        Me.EX_Monolithic_W_CW12.TabStop = False
        Me.EX_Monolithic_W_CW12.Tag = "12"
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.BackColor = System.Drawing.Color.Transparent
        Me.Label224.Location = New System.Drawing.Point(190, 183)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(39, 15)
        Me.Label224.TabIndex = 101
        Me.Label224.Text = "45""  H"
        '
        'EX_Monolithic_W_CW10
        '
        Me.EX_Monolithic_W_CW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EX_Monolithic_W_CW10.Image = CType(resources.GetObject("EX_Monolithic_W_CW10.Image"), System.Drawing.Image)
        Me.EX_Monolithic_W_CW10.Location = New System.Drawing.Point(10, 11)
        Me.EX_Monolithic_W_CW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EX_Monolithic_W_CW10.Name = "EX_Monolithic_W_CW10"
        Me.EX_Monolithic_W_CW10.Size = New System.Drawing.Size(115, 108)
        Me.EX_Monolithic_W_CW10.TabIndex = 100
        Me.EX_Monolithic_W_CW10.TabStop = False
        Me.EX_Monolithic_W_CW10.Tag = "10"
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.Transparent
        Me.Label244.Location = New System.Drawing.Point(190, 80)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(39, 15)
        Me.Label244.TabIndex = 91
        Me.Label244.Text = "21""  H"
        '
        'Ex_Architectural5
        '
        Me.Ex_Architectural5.Image = CType(resources.GetObject("Ex_Architectural5.Image"), System.Drawing.Image)
        Me.Ex_Architectural5.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Architectural5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural5.Name = "Ex_Architectural5"
        Me.Ex_Architectural5.Size = New System.Drawing.Size(115, 63)
        Me.Ex_Architectural5.TabIndex = 90
        Me.Ex_Architectural5.TabStop = False
        Me.Ex_Architectural5.Tag = "5"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(95, 6)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(121, 15)
        Me.Label76.TabIndex = 89
        Me.Label76.Text = "Architectural Element"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(330, 122)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(39, 15)
        Me.Label77.TabIndex = 88
        Me.Label77.Text = "36""  H"
        '
        'Ex_Architectural11
        '
        Me.Ex_Architectural11.Image = CType(resources.GetObject("Ex_Architectural11.Image"), System.Drawing.Image)
        Me.Ex_Architectural11.Location = New System.Drawing.Point(289, 204)
        Me.Ex_Architectural11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural11.Name = "Ex_Architectural11"
        Me.Ex_Architectural11.Size = New System.Drawing.Size(115, 135)
        Me.Ex_Architectural11.TabIndex = 87
        Me.Ex_Architectural11.TabStop = False
        Me.Ex_Architectural11.Tag = "12"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(330, 340)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(39, 15)
        Me.Label78.TabIndex = 86
        Me.Label78.Text = "45""  H"
        '
        'Ex_Architectural10
        '
        Me.Ex_Architectural10.Image = CType(resources.GetObject("Ex_Architectural10.Image"), System.Drawing.Image)
        Me.Ex_Architectural10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Architectural10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural10.Name = "Ex_Architectural10"
        Me.Ex_Architectural10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_Architectural10.TabIndex = 85
        Me.Ex_Architectural10.TabStop = False
        Me.Ex_Architectural10.Tag = "10"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(190, 340)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(39, 15)
        Me.Label79.TabIndex = 84
        Me.Label79.Text = "30""  H"
        '
        'Ex_Architectural3
        '
        Me.Ex_Architectural3.Image = CType(resources.GetObject("Ex_Architectural3.Image"), System.Drawing.Image)
        Me.Ex_Architectural3.Location = New System.Drawing.Point(10, 294)
        Me.Ex_Architectural3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural3.Name = "Ex_Architectural3"
        Me.Ex_Architectural3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Architectural3.TabIndex = 79
        Me.Ex_Architectural3.TabStop = False
        Me.Ex_Architectural3.Tag = "3"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Location = New System.Drawing.Point(52, 30)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(36, 15)
        Me.Label82.TabIndex = 78
        Me.Label82.Text = "6""  H "
        '
        'Ex_Architectural0
        '
        Me.Ex_Architectural0.Image = CType(resources.GetObject("Ex_Architectural0.Image"), System.Drawing.Image)
        Me.Ex_Architectural0.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Architectural0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural0.Name = "Ex_Architectural0"
        Me.Ex_Architectural0.Size = New System.Drawing.Size(115, 18)
        Me.Ex_Architectural0.TabIndex = 77
        Me.Ex_Architectural0.TabStop = False
        Me.Ex_Architectural0.Tag = "0"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(50, 340)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(39, 15)
        Me.Label81.TabIndex = 80
        Me.Label81.Text = "15""  H"
        '
        'Ex_Architectural8
        '
        Me.Ex_Architectural8.Image = CType(resources.GetObject("Ex_Architectural8.Image"), System.Drawing.Image)
        Me.Ex_Architectural8.InitialImage = CType(resources.GetObject("Ex_Architectural8.InitialImage"), System.Drawing.Image)
        Me.Ex_Architectural8.Location = New System.Drawing.Point(150, 249)
        Me.Ex_Architectural8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural8.Name = "Ex_Architectural8"
        Me.Ex_Architectural8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_Architectural8.TabIndex = 83
        Me.Ex_Architectural8.TabStop = False
        Me.Ex_Architectural8.Tag = "8"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(190, 200)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(39, 15)
        Me.Label80.TabIndex = 82
        Me.Label80.Text = "24""  H"
        '
        'Ex_Architectural6
        '
        Me.Ex_Architectural6.Image = CType(resources.GetObject("Ex_Architectural6.Image"), System.Drawing.Image)
        Me.Ex_Architectural6.Location = New System.Drawing.Point(150, 119)
        Me.Ex_Architectural6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural6.Name = "Ex_Architectural6"
        Me.Ex_Architectural6.Size = New System.Drawing.Size(115, 72)
        Me.Ex_Architectural6.TabIndex = 81
        Me.Ex_Architectural6.TabStop = False
        Me.Ex_Architectural6.Tag = "6"
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.BackColor = System.Drawing.Color.Transparent
        Me.Label246.Location = New System.Drawing.Point(52, 122)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(36, 15)
        Me.Label246.TabIndex = 93
        Me.Label246.Text = "9""  H "
        '
        'Ex_Architectural2
        '
        Me.Ex_Architectural2.Image = CType(resources.GetObject("Ex_Architectural2.Image"), System.Drawing.Image)
        Me.Ex_Architectural2.Location = New System.Drawing.Point(10, 187)
        Me.Ex_Architectural2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural2.Name = "Ex_Architectural2"
        Me.Ex_Architectural2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_Architectural2.TabIndex = 94
        Me.Ex_Architectural2.TabStop = False
        Me.Ex_Architectural2.Tag = "2"
        '
        'TabPage17
        '
        Me.TabPage17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage17.Location = New System.Drawing.Point(4, 24)
        Me.TabPage17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(305, 434)
        Me.TabPage17.TabIndex = 2
        Me.TabPage17.Text = "KEED"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Location = New System.Drawing.Point(190, 356)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(39, 15)
        Me.Label111.TabIndex = 75
        Me.Label111.Text = "30""  H"
        '
        'Ex_Wood_Power8
        '
        Me.Ex_Wood_Power8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power8.Image = CType(resources.GetObject("Ex_Wood_Power8.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power8.Location = New System.Drawing.Point(150, 238)
        Me.Ex_Wood_Power8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power8.Name = "Ex_Wood_Power8"
        Me.Ex_Wood_Power8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_Wood_Power8.TabIndex = 74
        Me.Ex_Wood_Power8.TabStop = False
        Me.Ex_Wood_Power8.Tag = "8"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Location = New System.Drawing.Point(50, 169)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(39, 15)
        Me.Label112.TabIndex = 73
        Me.Label112.Text = "15""  H"
        Me.Label112.Visible = False
        '
        'Ex_Wood_Power3
        '
        Me.Ex_Wood_Power3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood_Power3.Image = CType(resources.GetObject("Ex_Wood_Power3.Image"), System.Drawing.Image)
        Me.Ex_Wood_Power3.Location = New System.Drawing.Point(10, 108)
        Me.Ex_Wood_Power3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood_Power3.Name = "Ex_Wood_Power3"
        Me.Ex_Wood_Power3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Wood_Power3.TabIndex = 72
        Me.Ex_Wood_Power3.TabStop = False
        Me.Ex_Wood_Power3.Tag = "3"
        Me.Ex_Wood_Power3.Visible = False
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.BackColor = System.Drawing.Color.Transparent
        Me.Label245.Location = New System.Drawing.Point(50, 226)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(39, 15)
        Me.Label245.TabIndex = 95
        Me.Label245.Text = "12""  H"
        '
        'Tab_Page9
        '
        Me.Tab_Page9.Controls.Add(Me.TabPage26)
        Me.Tab_Page9.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page9.Name = "Tab_Page9"
        Me.Tab_Page9.Padding = New System.Drawing.Point(127, 3)
        Me.Tab_Page9.SelectedIndex = 0
        Me.Tab_Page9.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page9.TabIndex = 81
        Me.Tab_Page9.TabStop = False
        Me.Tab_Page9.Tag = "9"
        '
        'TabPage26
        '
        Me.TabPage26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage26.Controls.Add(Me.TabControl20)
        Me.TabPage26.Controls.Add(Me.Label126)
        Me.TabPage26.Controls.Add(Me.Label125)
        Me.TabPage26.Controls.Add(Me.PictureBox3)
        Me.TabPage26.Controls.Add(Me.Label76)
        Me.TabPage26.Location = New System.Drawing.Point(4, 24)
        Me.TabPage26.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Size = New System.Drawing.Size(306, 473)
        Me.TabPage26.TabIndex = 1
        Me.TabPage26.Text = "KER"
        Me.TabPage26.UseVisualStyleBackColor = True
        '
        'TabControl20
        '
        Me.TabControl20.Controls.Add(Me.TabPage95)
        Me.TabControl20.Controls.Add(Me.TabPage96)
        Me.TabControl20.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl20.Name = "TabControl20"
        Me.TabControl20.Padding = New System.Drawing.Point(18, 3)
        Me.TabControl20.SelectedIndex = 0
        Me.TabControl20.Size = New System.Drawing.Size(314, 442)
        Me.TabControl20.TabIndex = 224
        Me.TabControl20.TabStop = False
        Me.TabControl20.Tag = "0"
        '
        'TabPage95
        '
        Me.TabPage95.AutoScroll = True
        Me.TabPage95.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage95.BackColor = System.Drawing.Color.White
        Me.TabPage95.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage95.Controls.Add(Me.Label245)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural5)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural2)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural0)
        Me.TabPage95.Controls.Add(Me.Label246)
        Me.TabPage95.Controls.Add(Me.Label82)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural1)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural3)
        Me.TabPage95.Controls.Add(Me.Label244)
        Me.TabPage95.Controls.Add(Me.Label81)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural6)
        Me.TabPage95.Controls.Add(Me.Label80)
        Me.TabPage95.Controls.Add(Me.Label77)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural8)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural11)
        Me.TabPage95.Controls.Add(Me.Label79)
        Me.TabPage95.Controls.Add(Me.Label78)
        Me.TabPage95.Controls.Add(Me.Ex_Architectural10)
        Me.TabPage95.Location = New System.Drawing.Point(4, 24)
        Me.TabPage95.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage95.Name = "TabPage95"
        Me.TabPage95.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage95.Size = New System.Drawing.Size(306, 414)
        Me.TabPage95.TabIndex = 0
        Me.TabPage95.Text = "Standard Width - KERS"
        Me.TabPage95.UseVisualStyleBackColor = True
        '
        'TabPage96
        '
        Me.TabPage96.AutoScroll = True
        Me.TabPage96.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage96.BackColor = System.Drawing.Color.White
        Me.TabPage96.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor12)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor21)
        Me.TabPage96.Controls.Add(Me.Label247)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor30)
        Me.TabPage96.Controls.Add(Me.Label248)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor6)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor9)
        Me.TabPage96.Controls.Add(Me.Label89)
        Me.TabPage96.Controls.Add(Me.Label249)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor15)
        Me.TabPage96.Controls.Add(Me.Label88)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor24)
        Me.TabPage96.Controls.Add(Me.Label84)
        Me.TabPage96.Controls.Add(Me.Label87)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor45)
        Me.TabPage96.Controls.Add(Me.Label86)
        Me.TabPage96.Controls.Add(Me.Label85)
        Me.TabPage96.Controls.Add(Me.Ex_Architectural_corridor36)
        Me.TabPage96.Location = New System.Drawing.Point(4, 24)
        Me.TabPage96.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage96.Name = "TabPage96"
        Me.TabPage96.Size = New System.Drawing.Size(306, 414)
        Me.TabPage96.TabIndex = 1
        Me.TabPage96.Text = "Corridor Width - KERC"
        '
        'Ex_Architectural_corridor12
        '
        Me.Ex_Architectural_corridor12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor12.Image = CType(resources.GetObject("Ex_Architectural_corridor12.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor12.Location = New System.Drawing.Point(10, 187)
        Me.Ex_Architectural_corridor12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor12.Name = "Ex_Architectural_corridor12"
        Me.Ex_Architectural_corridor12.Size = New System.Drawing.Size(115, 36)
        Me.Ex_Architectural_corridor12.TabIndex = 0
        Me.Ex_Architectural_corridor12.TabStop = False
        Me.Ex_Architectural_corridor12.Tag = "2"
        '
        'Ex_Architectural_corridor21
        '
        Me.Ex_Architectural_corridor21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor21.Image = CType(resources.GetObject("Ex_Architectural_corridor21.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor21.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Architectural_corridor21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor21.Name = "Ex_Architectural_corridor21"
        Me.Ex_Architectural_corridor21.Size = New System.Drawing.Size(115, 63)
        Me.Ex_Architectural_corridor21.TabIndex = 96
        Me.Ex_Architectural_corridor21.TabStop = False
        Me.Ex_Architectural_corridor21.Tag = "5"
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.BackColor = System.Drawing.Color.Transparent
        Me.Label247.Location = New System.Drawing.Point(50, 236)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(39, 15)
        Me.Label247.TabIndex = 100
        Me.Label247.Text = "12""  H"
        '
        'Ex_Architectural_corridor30
        '
        Me.Ex_Architectural_corridor30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor30.Image = CType(resources.GetObject("Ex_Architectural_corridor30.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor30.Location = New System.Drawing.Point(150, 249)
        Me.Ex_Architectural_corridor30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor30.Name = "Ex_Architectural_corridor30"
        Me.Ex_Architectural_corridor30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_Architectural_corridor30.TabIndex = 83
        Me.Ex_Architectural_corridor30.TabStop = False
        Me.Ex_Architectural_corridor30.Tag = "8"
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.BackColor = System.Drawing.Color.Transparent
        Me.Label248.Location = New System.Drawing.Point(52, 132)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(36, 15)
        Me.Label248.TabIndex = 99
        Me.Label248.Text = "9""  H "
        '
        'Ex_Architectural_corridor6
        '
        Me.Ex_Architectural_corridor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor6.Image = CType(resources.GetObject("Ex_Architectural_corridor6.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor6.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Architectural_corridor6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor6.Name = "Ex_Architectural_corridor6"
        Me.Ex_Architectural_corridor6.Size = New System.Drawing.Size(115, 18)
        Me.Ex_Architectural_corridor6.TabIndex = 77
        Me.Ex_Architectural_corridor6.TabStop = False
        Me.Ex_Architectural_corridor6.Tag = "0"
        '
        'Ex_Architectural_corridor9
        '
        Me.Ex_Architectural_corridor9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor9.Image = CType(resources.GetObject("Ex_Architectural_corridor9.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor9.Location = New System.Drawing.Point(10, 94)
        Me.Ex_Architectural_corridor9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor9.Name = "Ex_Architectural_corridor9"
        Me.Ex_Architectural_corridor9.Size = New System.Drawing.Size(115, 28)
        Me.Ex_Architectural_corridor9.TabIndex = 98
        Me.Ex_Architectural_corridor9.TabStop = False
        Me.Ex_Architectural_corridor9.Tag = "1"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(52, 37)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(36, 15)
        Me.Label89.TabIndex = 78
        Me.Label89.Text = "6""  H "
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.BackColor = System.Drawing.Color.Transparent
        Me.Label249.Location = New System.Drawing.Point(190, 80)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(39, 15)
        Me.Label249.TabIndex = 97
        Me.Label249.Text = "21""  H"
        '
        'Ex_Architectural_corridor15
        '
        Me.Ex_Architectural_corridor15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor15.Image = CType(resources.GetObject("Ex_Architectural_corridor15.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor15.Location = New System.Drawing.Point(10, 294)
        Me.Ex_Architectural_corridor15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor15.Name = "Ex_Architectural_corridor15"
        Me.Ex_Architectural_corridor15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Architectural_corridor15.TabIndex = 79
        Me.Ex_Architectural_corridor15.TabStop = False
        Me.Ex_Architectural_corridor15.Tag = "3"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(49, 343)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(39, 15)
        Me.Label88.TabIndex = 80
        Me.Label88.Text = "15""  H"
        '
        'Ex_Architectural_corridor24
        '
        Me.Ex_Architectural_corridor24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor24.Image = CType(resources.GetObject("Ex_Architectural_corridor24.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor24.Location = New System.Drawing.Point(150, 119)
        Me.Ex_Architectural_corridor24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor24.Name = "Ex_Architectural_corridor24"
        Me.Ex_Architectural_corridor24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_Architectural_corridor24.TabIndex = 81
        Me.Ex_Architectural_corridor24.TabStop = False
        Me.Ex_Architectural_corridor24.Tag = "6"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(330, 148)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(39, 15)
        Me.Label84.TabIndex = 88
        Me.Label84.Text = "36""  H"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(190, 200)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(39, 15)
        Me.Label87.TabIndex = 82
        Me.Label87.Text = "24""  H"
        '
        'Ex_Architectural_corridor45
        '
        Me.Ex_Architectural_corridor45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor45.Image = CType(resources.GetObject("Ex_Architectural_corridor45.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor45.Location = New System.Drawing.Point(289, 204)
        Me.Ex_Architectural_corridor45.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor45.Name = "Ex_Architectural_corridor45"
        Me.Ex_Architectural_corridor45.Size = New System.Drawing.Size(115, 135)
        Me.Ex_Architectural_corridor45.TabIndex = 87
        Me.Ex_Architectural_corridor45.TabStop = False
        Me.Ex_Architectural_corridor45.Tag = "12"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(189, 343)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(39, 15)
        Me.Label86.TabIndex = 84
        Me.Label86.Text = "30""  H"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(329, 343)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(39, 15)
        Me.Label85.TabIndex = 86
        Me.Label85.Text = "45""  H"
        '
        'Ex_Architectural_corridor36
        '
        Me.Ex_Architectural_corridor36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_corridor36.Image = CType(resources.GetObject("Ex_Architectural_corridor36.Image"), System.Drawing.Image)
        Me.Ex_Architectural_corridor36.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Architectural_corridor36.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_corridor36.Name = "Ex_Architectural_corridor36"
        Me.Ex_Architectural_corridor36.Size = New System.Drawing.Size(115, 108)
        Me.Ex_Architectural_corridor36.TabIndex = 85
        Me.Ex_Architectural_corridor36.TabStop = False
        Me.Ex_Architectural_corridor36.Tag = "10"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Location = New System.Drawing.Point(106, -252)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(39, 15)
        Me.Label126.TabIndex = 71
        Me.Label126.Text = "36""  H"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Location = New System.Drawing.Point(106, -502)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(39, 15)
        Me.Label125.TabIndex = 69
        Me.Label125.Text = "30""  H"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(63, -617)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(115, 90)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 68
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "4"
        '
        'TabControl21
        '
        Me.TabControl21.Controls.Add(Me.TabPage25)
        Me.TabControl21.Controls.Add(Me.TabPage97)
        Me.TabControl21.Location = New System.Drawing.Point(1248, 10)
        Me.TabControl21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl21.Name = "TabControl21"
        Me.TabControl21.Padding = New System.Drawing.Point(15, 3)
        Me.TabControl21.SelectedIndex = 0
        Me.TabControl21.Size = New System.Drawing.Size(314, 471)
        Me.TabControl21.TabIndex = 224
        Me.TabControl21.TabStop = False
        Me.TabControl21.Tag = "0"
        Me.TabControl21.Visible = False
        '
        'TabPage25
        '
        Me.TabPage25.BackColor = System.Drawing.Color.White
        Me.TabPage25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage25.Controls.Add(Me.Label93)
        Me.TabPage25.Controls.Add(Me.Label255)
        Me.TabPage25.Controls.Add(Me.Ex_Architectural_Floor29)
        Me.TabPage25.Controls.Add(Me.Ex_Architectural_Floor41)
        Me.TabPage25.Controls.Add(Me.Label91)
        Me.TabPage25.Controls.Add(Me.Ex_Architectural_Floor35)
        Me.TabPage25.Controls.Add(Me.Ex_Architectural_Floor20)
        Me.TabPage25.Controls.Add(Me.Label90)
        Me.TabPage25.Controls.Add(Me.Label92)
        Me.TabPage25.Location = New System.Drawing.Point(4, 24)
        Me.TabPage25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage25.Size = New System.Drawing.Size(306, 443)
        Me.TabPage25.TabIndex = 0
        Me.TabPage25.Text = "Standard Width - KERFS"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Location = New System.Drawing.Point(57, 164)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(190, 15)
        Me.Label93.TabIndex = 65
        Me.Label93.Text = "Architectural Element - Floor Flush"
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.BackColor = System.Drawing.Color.Transparent
        Me.Label255.Location = New System.Drawing.Point(190, 122)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(39, 15)
        Me.Label255.TabIndex = 73
        Me.Label255.Text = "29""  H"
        '
        'Ex_Architectural_Floor29
        '
        Me.Ex_Architectural_Floor29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_Floor29.Image = CType(resources.GetObject("Ex_Architectural_Floor29.Image"), System.Drawing.Image)
        Me.Ex_Architectural_Floor29.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Architectural_Floor29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_Floor29.Name = "Ex_Architectural_Floor29"
        Me.Ex_Architectural_Floor29.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Architectural_Floor29.TabIndex = 72
        Me.Ex_Architectural_Floor29.TabStop = False
        Me.Ex_Architectural_Floor29.Tag = "7"
        '
        'Ex_Architectural_Floor41
        '
        Me.Ex_Architectural_Floor41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_Floor41.Image = CType(resources.GetObject("Ex_Architectural_Floor41.Image"), System.Drawing.Image)
        Me.Ex_Architectural_Floor41.Location = New System.Drawing.Point(150, 198)
        Me.Ex_Architectural_Floor41.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    End Sub
End Class
