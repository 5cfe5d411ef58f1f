Imports C1.Win.Command

Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.TabPage66.BackColor = System.Drawing.Color.White
        Me.TabPage66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage66.Controls.Add(Me.Label196)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor12)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor6)
        Me.TabPage66.Controls.Add(Me.Label31)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor2)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor10)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor0)
        Me.TabPage66.Controls.Add(Me.Label32)
        Me.TabPage66.Controls.Add(Me.Label197)
        Me.TabPage66.Controls.Add(Me.Label3)
        Me.TabPage66.Controls.Add(Me.Label36)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor8)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor1)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor3)
        Me.TabPage66.Controls.Add(Me.Label34)
        Me.TabPage66.Controls.Add(Me.Label195)
        Me.TabPage66.Controls.Add(Me.Ex_Acoustic_Corridor5)
        Me.TabPage66.Controls.Add(Me.Label35)
        Me.TabPage66.Location = New System.Drawing.Point(4, 24)
        Me.TabPage66.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage66.Name = "TabPage66"
        Me.TabPage66.Size = New System.Drawing.Size(306, 414)
        Me.TabPage66.TabIndex = 1
        Me.TabPage66.Text = "Corridor Width - KESC"
        Me.Tab_Page1.Controls.Add(Me.Acoustic)
        Me.Tab_Page1.Controls.Add(Me.AFL)
        Me.Tab_Page1.Controls.Add(Me.TabPage63)
        Me.Tab_Page1.Controls.Add(Me.TabPage51)
        Me.Tab_Page1.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page1.Name = "Tab_Page1"
        Me.Tab_Page1.Padding = New System.Drawing.Point(18, 3)
        Me.Tab_Page1.SelectedIndex = 0
        Me.Tab_Page1.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page1.TabIndex = 72
        Me.Tab_Page1.TabStop = False
        Me.Tab_Page1.Tag = "1"
        Me.TabPage63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage63.Controls.Add(Me.TabControl1)
        Me.TabPage63.Controls.Add(Me.Label161)
        Me.TabPage63.Location = New System.Drawing.Point(4, 24)
        Me.TabPage63.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage63.Name = "TabPage63"
        Me.TabPage63.Size = New System.Drawing.Size(306, 473)
        Me.TabPage63.TabIndex = 5
        Me.TabPage63.Text = "KEC"
        Me.TabPage63.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage60)
        Me.TabControl1.Controls.Add(Me.TabPage64)
        Me.TabControl1.Controls.Add(Me.tbpgVKEC)
        Me.TabControl1.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(314, 442)
        Me.TabControl1.TabIndex = 83
        Me.TabControl1.TabStop = False
        Me.TabControl1.Tag = "0"
        Me.TabPage60.AutoScroll = True
        Me.TabPage60.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage60.BackColor = System.Drawing.Color.White
        Me.TabPage60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage60.Controls.Add(Me.Label37)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power30)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power12)
        Me.TabPage60.Controls.Add(Me.Label162)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power9)
        Me.TabPage60.Controls.Add(Me.Label230)
        Me.TabPage60.Controls.Add(Me.Label277)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power36)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power24)
        Me.TabPage60.Controls.Add(Me.Label229)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power15)
        Me.TabPage60.Controls.Add(Me.Label171)
        Me.TabPage60.Controls.Add(Me.Label228)
        Me.TabPage60.Controls.Add(Me.Ex_Acoustic_Power21)
        Me.TabPage60.Location = New System.Drawing.Point(4, 24)
        Me.TabPage60.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage60.Name = "TabPage60"
        Me.TabPage60.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage60.Size = New System.Drawing.Size(306, 414)
        Me.TabPage60.TabIndex = 0
        Me.TabPage60.Text = "Standard - KECS"
        Me.TabPage60.UseVisualStyleBackColor = True
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(336, 124)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 15)
        Me.Label37.TabIndex = 105
        Me.Label37.Text = "36""  H"
        Me.Ex_Acoustic_Power30.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power30.Image = CType(resources.GetObject("Ex_Acoustic_Power30.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power30.Location = New System.Drawing.Point(150, 243)
        Me.Ex_Acoustic_Power30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power30.Name = "Ex_Acoustic_Power30"
        Me.Ex_Acoustic_Power30.Size = New System.Drawing.Size(123, 90)
        Me.Ex_Acoustic_Power30.TabIndex = 85
        Me.Ex_Acoustic_Power30.TabStop = False
        Me.Ex_Acoustic_Power30.Tag = "8"
        Me.Ex_Acoustic_Power12.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power12.Image = CType(resources.GetObject("Ex_Acoustic_Power12.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power12.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Acoustic_Power12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power12.Name = "Ex_Acoustic_Power12"
        Me.Ex_Acoustic_Power12.Size = New System.Drawing.Size(123, 36)
        Me.Ex_Acoustic_Power12.TabIndex = 102
        Me.Ex_Acoustic_Power12.TabStop = False
        Me.Ex_Acoustic_Power12.Tag = "2"
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.Color.Transparent
        Me.Label162.Location = New System.Drawing.Point(187, 337)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(39, 15)
        Me.Label162.TabIndex = 86
        Me.Label162.Text = "30""  H"
        Me.Ex_Acoustic_Power9.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power9.Image = CType(resources.GetObject("Ex_Acoustic_Power9.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power9.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Acoustic_Power9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power9.Name = "Ex_Acoustic_Power9"
        Me.Ex_Acoustic_Power9.Size = New System.Drawing.Size(123, 28)
        Me.Ex_Acoustic_Power9.TabIndex = 92
        Me.Ex_Acoustic_Power9.TabStop = False
        Me.Ex_Acoustic_Power9.Tag = "1"
        Me.Label230.AutoSize = True
        Me.Label230.BackColor = System.Drawing.Color.Transparent
        Me.Label230.Location = New System.Drawing.Point(53, 44)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(36, 15)
        Me.Label230.TabIndex = 93
        Me.Label230.Text = "9""  H "
        Me.Label277.AutoSize = True
        Me.Label277.BackColor = System.Drawing.Color.Transparent
        Me.Label277.Location = New System.Drawing.Point(190, 51)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(39, 15)
        Me.Label277.TabIndex = 103
        Me.Label277.Text = "12""  H"
        Me.Ex_Acoustic_Power36.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power36.Image = CType(resources.GetObject("Ex_Acoustic_Power36.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power36.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Acoustic_Power36.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power36.Name = "Ex_Acoustic_Power36"
        Me.Ex_Acoustic_Power36.Size = New System.Drawing.Size(124, 108)
        Me.Ex_Acoustic_Power36.TabIndex = 104
        Me.Ex_Acoustic_Power36.TabStop = False
        Me.Ex_Acoustic_Power36.Tag = "10"
        Me.Ex_Acoustic_Power24.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power24.Image = CType(resources.GetObject("Ex_Acoustic_Power24.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power24.Location = New System.Drawing.Point(10, 261)
        Me.Ex_Acoustic_Power24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power24.Name = "Ex_Acoustic_Power24"
        Me.Ex_Acoustic_Power24.Size = New System.Drawing.Size(123, 72)
        Me.Ex_Acoustic_Power24.TabIndex = 88
        Me.Ex_Acoustic_Power24.TabStop = False
        Me.Ex_Acoustic_Power24.Tag = "6"
        Me.Label229.AutoSize = True
        Me.Label229.BackColor = System.Drawing.Color.Transparent
        Me.Label229.Location = New System.Drawing.Point(195, 176)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(39, 15)
        Me.Label229.TabIndex = 91
        Me.Label229.Text = "21""  H"
        Me.Ex_Acoustic_Power15.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power15.Image = CType(resources.GetObject("Ex_Acoustic_Power15.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power15.Location = New System.Drawing.Point(10, 108)
        Me.Ex_Acoustic_Power15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power15.Name = "Ex_Acoustic_Power15"
        Me.Ex_Acoustic_Power15.Size = New System.Drawing.Size(123, 45)
        Me.Ex_Acoustic_Power15.TabIndex = 83
        Me.Ex_Acoustic_Power15.TabStop = False
        Me.Ex_Acoustic_Power15.Tag = "3"
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.Color.Transparent
        Me.Label171.Location = New System.Drawing.Point(53, 155)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(39, 15)
        Me.Label171.TabIndex = 84
        Me.Label171.Text = "15""  H"
        Me.Label228.AutoSize = True
        Me.Label228.BackColor = System.Drawing.Color.Transparent
        Me.Label228.Location = New System.Drawing.Point(53, 336)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(39, 15)
        Me.Label228.TabIndex = 89
        Me.Label228.Text = "24""  H"
        Me.Ex_Acoustic_Power21.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_Power21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_Power21.Image = CType(resources.GetObject("Ex_Acoustic_Power21.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_Power21.Location = New System.Drawing.Point(150, 108)
        Me.Ex_Acoustic_Power21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_Power21.Name = "Ex_Acoustic_Power21"
        Me.Ex_Acoustic_Power21.Size = New System.Drawing.Size(123, 63)
        Me.Ex_Acoustic_Power21.TabIndex = 90
        Me.Ex_Acoustic_Power21.TabStop = False
        Me.Ex_Acoustic_Power21.Tag = "5"
        Me.TabPage64.AutoScroll = True
        Me.TabPage64.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage64.BackColor = System.Drawing.Color.White
        Me.TabPage64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage64.Controls.Add(Me.Label368)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW8)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW2)
        Me.TabPage64.Controls.Add(Me.Label375)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW1)
        Me.TabPage64.Controls.Add(Me.Label374)
        Me.TabPage64.Controls.Add(Me.Label369)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW10)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW6)
        Me.TabPage64.Controls.Add(Me.Label372)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW3)
        Me.TabPage64.Controls.Add(Me.Label371)
        Me.TabPage64.Controls.Add(Me.Label370)
        Me.TabPage64.Controls.Add(Me.Ex_Acoustic_PowerCW5)
        Me.TabPage64.Location = New System.Drawing.Point(4, 24)
        Me.TabPage64.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage64.Name = "TabPage64"
        Me.TabPage64.Size = New System.Drawing.Size(306, 414)
        Me.TabPage64.TabIndex = 1
        Me.TabPage64.Text = "Corridor - KECC"
        Me.Label368.AutoSize = True
        Me.Label368.BackColor = System.Drawing.Color.Transparent
        Me.Label368.Location = New System.Drawing.Point(328, 123)
        Me.Label368.Name = "Label368"
        Me.Label368.Size = New System.Drawing.Size(39, 15)
        Me.Label368.TabIndex = 120
        Me.Label368.Text = "36""  H"
        Me.Ex_Acoustic_PowerCW8.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW8.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW8.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW8.Location = New System.Drawing.Point(150, 243)
        Me.Ex_Acoustic_PowerCW8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW8.Name = "Ex_Acoustic_PowerCW8"
        Me.Ex_Acoustic_PowerCW8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_Acoustic_PowerCW8.TabIndex = 108
        Me.Ex_Acoustic_PowerCW8.TabStop = False
        Me.Ex_Acoustic_PowerCW8.Tag = "8"
        Me.Ex_Acoustic_PowerCW2.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW2.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW2.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW2.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Acoustic_PowerCW2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW2.Name = "Ex_Acoustic_PowerCW2"
        Me.Ex_Acoustic_PowerCW2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_Acoustic_PowerCW2.TabIndex = 117
        Me.Ex_Acoustic_PowerCW2.TabStop = False
        Me.Ex_Acoustic_PowerCW2.Tag = "2"
        Me.Label375.AutoSize = True
        Me.Label375.BackColor = System.Drawing.Color.Transparent
        Me.Label375.Location = New System.Drawing.Point(190, 336)
        Me.Label375.Name = "Label375"
        Me.Label375.Size = New System.Drawing.Size(39, 15)
        Me.Label375.TabIndex = 109
        Me.Label375.Text = "30""  H"
        Me.Ex_Acoustic_PowerCW1.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW1.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW1.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW1.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Acoustic_PowerCW1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW1.Name = "Ex_Acoustic_PowerCW1"
        Me.Ex_Acoustic_PowerCW1.Size = New System.Drawing.Size(115, 28)
        Me.Ex_Acoustic_PowerCW1.TabIndex = 115
        Me.Ex_Acoustic_PowerCW1.TabStop = False
        Me.Ex_Acoustic_PowerCW1.Tag = "1"
        Me.Label374.AutoSize = True
        Me.Label374.BackColor = System.Drawing.Color.Transparent
        Me.Label374.Location = New System.Drawing.Point(53, 44)
        Me.Label374.Name = "Label374"
        Me.Label374.Size = New System.Drawing.Size(36, 15)
        Me.Label374.TabIndex = 116
        Me.Label374.Text = "9""  H "
        Me.Label369.AutoSize = True
        Me.Label369.BackColor = System.Drawing.Color.Transparent
        Me.Label369.Location = New System.Drawing.Point(190, 48)
        Me.Label369.Name = "Label369"
        Me.Label369.Size = New System.Drawing.Size(39, 15)
        Me.Label369.TabIndex = 118
        Me.Label369.Text = "12""  H"
        Me.Ex_Acoustic_PowerCW10.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW10.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW10.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Acoustic_PowerCW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW10.Name = "Ex_Acoustic_PowerCW10"
        Me.Ex_Acoustic_PowerCW10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_Acoustic_PowerCW10.TabIndex = 119
        Me.Ex_Acoustic_PowerCW10.TabStop = False
        Me.Ex_Acoustic_PowerCW10.Tag = "10"
        Me.Ex_Acoustic_PowerCW6.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW6.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW6.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW6.Location = New System.Drawing.Point(10, 261)
        Me.Ex_Acoustic_PowerCW6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW6.Name = "Ex_Acoustic_PowerCW6"
        Me.Ex_Acoustic_PowerCW6.Size = New System.Drawing.Size(115, 72)
        Me.Ex_Acoustic_PowerCW6.TabIndex = 111
        Me.Ex_Acoustic_PowerCW6.TabStop = False
        Me.Ex_Acoustic_PowerCW6.Tag = "6"
        Me.Label372.AutoSize = True
        Me.Label372.BackColor = System.Drawing.Color.Transparent
        Me.Label372.Location = New System.Drawing.Point(190, 176)
        Me.Label372.Name = "Label372"
        Me.Label372.Size = New System.Drawing.Size(39, 15)
        Me.Label372.TabIndex = 114
        Me.Label372.Text = "21""  H"
        Me.Ex_Acoustic_PowerCW3.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW3.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW3.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW3.Location = New System.Drawing.Point(10, 108)
        Me.Ex_Acoustic_PowerCW3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW3.Name = "Ex_Acoustic_PowerCW3"
        Me.Ex_Acoustic_PowerCW3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Acoustic_PowerCW3.TabIndex = 106
        Me.Ex_Acoustic_PowerCW3.TabStop = False
        Me.Ex_Acoustic_PowerCW3.Tag = "3"
        Me.Label371.AutoSize = True
        Me.Label371.BackColor = System.Drawing.Color.Transparent
        Me.Label371.Location = New System.Drawing.Point(53, 155)
        Me.Label371.Name = "Label371"
        Me.Label371.Size = New System.Drawing.Size(39, 15)
        Me.Label371.TabIndex = 107
        Me.Label371.Text = "15""  H"
        Me.Label370.AutoSize = True
        Me.Label370.BackColor = System.Drawing.Color.Transparent
        Me.Label370.Location = New System.Drawing.Point(53, 336)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(39, 15)
        Me.Label370.TabIndex = 112
        Me.Label370.Text = "24""  H"
        Me.Ex_Acoustic_PowerCW5.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Acoustic_PowerCW5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Acoustic_PowerCW5.Image = CType(resources.GetObject("Ex_Acoustic_PowerCW5.Image"), System.Drawing.Image)
        Me.Ex_Acoustic_PowerCW5.Location = New System.Drawing.Point(150, 108)
        Me.Ex_Acoustic_PowerCW5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Acoustic_PowerCW5.Name = "Ex_Acoustic_PowerCW5"
        Me.Ex_Acoustic_PowerCW5.Size = New System.Drawing.Size(115, 63)
        Me.Ex_Acoustic_PowerCW5.TabIndex = 113
        Me.Ex_Acoustic_PowerCW5.TabStop = False
        Me.Ex_Acoustic_PowerCW5.Tag = "5"
        Me.tbpgVKEC.BackColor = System.Drawing.Color.White
        Me.tbpgVKEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbpgVKEC.Controls.Add(Me.Ex_Internationai_Power30)
        Me.tbpgVKEC.Controls.Add(Me.Label235)
        Me.tbpgVKEC.Controls.Add(Me.Ex_Internationai_Power21)
        Me.tbpgVKEC.Controls.Add(Me.Label234)
        Me.tbpgVKEC.Controls.Add(Me.Label159)
        Me.tbpgVKEC.Controls.Add(Me.Label158)
        Me.tbpgVKEC.Controls.Add(Me.Ex_Internationai_Power15)
        Me.tbpgVKEC.Controls.Add(Me.Label236)
        Me.tbpgVKEC.Controls.Add(Me.Ex_Internationai_Power24)
        Me.tbpgVKEC.Controls.Add(Me.Ex_Internationai_Power9)
        Me.tbpgVKEC.Location = New System.Drawing.Point(4, 24)
        Me.tbpgVKEC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpgVKEC.Name = "tbpgVKEC"
        Me.tbpgVKEC.Size = New System.Drawing.Size(306, 414)
        Me.tbpgVKEC.TabIndex = 2
        Me.tbpgVKEC.Text = "International - VKEC"
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.Color.Transparent
        Me.Label161.Location = New System.Drawing.Point(68, 6)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(177, 15)
        Me.Label161.TabIndex = 87
        Me.Label161.Text = "Acoustic Power/Comm Element"
        Me.TabPage51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage51.Controls.Add(Me.Label149)
        Me.TabPage51.Controls.Add(Me.TabControl4)
        Me.TabPage51.Location = New System.Drawing.Point(4, 24)
        Me.TabPage51.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage51.Name = "TabPage51"
        Me.TabPage51.Size = New System.Drawing.Size(306, 473)
        Me.TabPage51.TabIndex = 6
        Me.TabPage51.Text = "KEUS"
        Me.TabPage51.UseVisualStyleBackColor = True
        Me.TabControl4.Controls.Add(Me.TabPage52)
        Me.TabControl4.Controls.Add(Me.TabPage58)
        Me.TabControl4.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.Padding = New System.Drawing.Point(15, 3)
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(314, 442)
        Me.TabControl4.TabIndex = 80
        Me.TabControl4.TabStop = False
        Me.TabControl4.Tag = "0"
        Me.TabPage52.BackColor = System.Drawing.Color.White
        Me.TabPage52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage52.Controls.Add(Me.ex_Monolithic_S12)
        Me.TabPage52.Controls.Add(Me.Label151)
        Me.TabPage52.Controls.Add(Me.Label150)
        Me.TabPage52.Controls.Add(Me.ex_Monolithic_S10)
        Me.TabPage52.Location = New System.Drawing.Point(4, 24)
        Me.TabPage52.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage52.Name = "TabPage52"
        Me.TabPage52.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage52.Size = New System.Drawing.Size(306, 414)
        Me.TabPage52.TabIndex = 0
        Me.TabPage52.Text = "Standard Width - KEUSS"
        Me.TabPage52.UseVisualStyleBackColor = True
        Me.TabPage58.BackColor = System.Drawing.Color.White
        Me.TabPage58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage58.Controls.Add(Me.ex_Monolithic_SCW12)
        Me.TabPage58.Controls.Add(Me.Label377)
        Me.TabPage58.Controls.Add(Me.Label378)
        Me.TabPage58.Controls.Add(Me.ex_Monolithic_SCW10)
        Me.TabPage58.Location = New System.Drawing.Point(4, 24)
        Me.TabPage58.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage58.Name = "TabPage58"
        Me.TabPage58.Size = New System.Drawing.Size(306, 414)
        Me.TabPage58.TabIndex = 1
        Me.TabPage58.Text = "Corridor Width - KEUSC"
        Me.ex_Monolithic_SCW12.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ex_Monolithic_SCW12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_SCW12.Image = CType(resources.GetObject("ex_Monolithic_SCW12.Image"), System.Drawing.Image)
        Me.ex_Monolithic_SCW12.Location = New System.Drawing.Point(150, 11)
        Me.ex_Monolithic_SCW12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_SCW12.Name = "ex_Monolithic_SCW12"
        Me.ex_Monolithic_SCW12.Size = New System.Drawing.Size(115, 135)
        Me.ex_Monolithic_SCW12.TabIndex = 107
        Me.ex_Monolithic_SCW12.TabStop = False
        Me.ex_Monolithic_SCW12.Tag = "12"
        Me.Label377.AutoSize = True
        Me.Label377.BackColor = System.Drawing.Color.Transparent
        Me.Label377.Location = New System.Drawing.Point(188, 151)
        Me.Label377.Name = "Label377"
        Me.Label377.Size = New System.Drawing.Size(39, 15)
        Me.Label377.TabIndex = 106
        Me.Label377.Text = "45""  H"
        Me.Label378.AutoSize = True
        Me.Label378.BackColor = System.Drawing.Color.Transparent
        Me.Label378.Location = New System.Drawing.Point(48, 124)
        Me.Label378.Name = "Label378"
        Me.Label378.Size = New System.Drawing.Size(39, 15)
        Me.Label378.TabIndex = 108
        Me.Label378.Text = "36""  H"
        Me.ex_Monolithic_SCW10.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ex_Monolithic_SCW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_SCW10.Image = CType(resources.GetObject("ex_Monolithic_SCW10.Image"), System.Drawing.Image)
        Me.ex_Monolithic_SCW10.Location = New System.Drawing.Point(10, 11)
        Me.ex_Monolithic_SCW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_SCW10.Name = "ex_Monolithic_SCW10"
        Me.ex_Monolithic_SCW10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Monolithic_SCW10.TabIndex = 105
        Me.ex_Monolithic_SCW10.TabStop = False
        Me.ex_Monolithic_SCW10.Tag = "10"
        Me.Tab_Page7.Controls.Add(Me.TabPage15)
        Me.Tab_Page7.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page7.Name = "Tab_Page7"
        Me.Tab_Page7.Padding = New System.Drawing.Point(116, 3)
        Me.Tab_Page7.SelectedIndex = 0
        Me.Tab_Page7.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page7.TabIndex = 71
        Me.Tab_Page7.TabStop = False
        Me.Tab_Page7.Tag = "7"
        Me.TabPage15.BackColor = System.Drawing.Color.White
        Me.TabPage15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage15.Controls.Add(Me.PanelOptions2)
        Me.TabPage15.Controls.Add(Me.Label14)
        Me.TabPage15.Controls.Add(Me.Ex_Door)
        Me.TabPage15.Location = New System.Drawing.Point(4, 24)
        Me.TabPage15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage15.Size = New System.Drawing.Size(306, 473)
        Me.TabPage15.TabIndex = 0
        Me.TabPage15.Text = "Door Panel"
        Me.PanelOptions2.Location = New System.Drawing.Point(284, 0)
        Me.PanelOptions2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelOptions2.Name = "PanelOptions2"
        Me.PanelOptions2.Size = New System.Drawing.Size(17, 16)
        Me.PanelOptions2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelOptions2.TabIndex = 57
        Me.PanelOptions2.TabStop = False
        Me.PanelOptions2.Tag = "2"
        Me.Label227.AutoSize = True
        Me.Label227.BackColor = System.Drawing.Color.Transparent
        Me.Label227.Location = New System.Drawing.Point(52, 132)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(36, 15)
        Me.Label227.TabIndex = 84
        Me.Label227.Text = "9""  H "
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.Color.Transparent
        Me.Label185.Location = New System.Drawing.Point(111, 6)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(85, 15)
        Me.Label185.TabIndex = 52
        Me.Label185.Text = "Wood Element"
        Me.Label186.AutoSize = True
        Me.Label186.BackColor = System.Drawing.Color.Transparent
        Me.Label186.Location = New System.Drawing.Point(54, 37)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(33, 15)
        Me.Label186.TabIndex = 24
        Me.Label186.Text = "6""  H"
        Me.Ex_WoodCorridor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor1.Image = CType(resources.GetObject("Ex_WoodCorridor1.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor1.Location = New System.Drawing.Point(10, 94)
        Me.Ex_WoodCorridor1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor1.Name = "Ex_WoodCorridor1"
        Me.Ex_WoodCorridor1.Size = New System.Drawing.Size(115, 28)
        Me.Ex_WoodCorridor1.TabIndex = 83
        Me.Ex_WoodCorridor1.TabStop = False
        Me.Ex_WoodCorridor1.Tag = "1"
        Me.Ex_WoodCorridor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor0.Image = CType(resources.GetObject("Ex_WoodCorridor0.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor0.Location = New System.Drawing.Point(10, 11)
        Me.Ex_WoodCorridor0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor0.Name = "Ex_WoodCorridor0"
        Me.Ex_WoodCorridor0.Size = New System.Drawing.Size(115, 36)
        Me.Ex_WoodCorridor0.TabIndex = 23
        Me.Ex_WoodCorridor0.TabStop = False
        Me.Ex_WoodCorridor0.Tag = "0"
        Me.Ex_WoodCorridor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_WoodCorridor3.Image = CType(resources.GetObject("Ex_WoodCorridor3.Image"), System.Drawing.Image)
        Me.Ex_WoodCorridor3.Location = New System.Drawing.Point(10, 294)
        Me.Ex_WoodCorridor3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_WoodCorridor3.Name = "Ex_WoodCorridor3"
        Me.Ex_WoodCorridor3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_WoodCorridor3.TabIndex = 25
        Me.Ex_WoodCorridor3.TabStop = False
        Me.Ex_WoodCorridor3.Tag = "3"
        Me.Label226.AutoSize = True
        Me.Label226.BackColor = System.Drawing.Color.Transparent
        Me.Label226.Location = New System.Drawing.Point(52, 122)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(36, 15)
        Me.Label226.TabIndex = 82
        Me.Label226.Text = "9""  H "
        Me.Label183.AutoSize = True
        Me.Label183.BackColor = System.Drawing.Color.Transparent
        Me.Label183.Location = New System.Drawing.Point(50, 341)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(39, 15)
        Me.Label183.TabIndex = 53
        Me.Label183.Text = "15""  H"
        Me.Ex_Wood9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Wood9.Image = CType(resources.GetObject("Ex_Wood9.Image"), System.Drawing.Image)
        Me.Ex_Wood9.Location = New System.Drawing.Point(19, 93)
        Me.Ex_Wood9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Wood9.Name = "Ex_Wood9"
        Me.Ex_Wood9.Size = New System.Drawing.Size(115, 28)
        Me.Ex_Wood9.TabIndex = 81
        Me.Ex_Wood9.TabStop = False
        Me.Ex_Wood9.Tag = "1"
        Me.Tab_Page2.Controls.Add(Me.TabPage14)
        Me.Tab_Page2.Location = New System.Drawing.Point(1248, 10)
        Me.Tab_Page2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page2.Name = "Tab_Page2"
        Me.Tab_Page2.Padding = New System.Drawing.Point(127, 3)
        Me.Tab_Page2.SelectedIndex = 0
        Me.Tab_Page2.Size = New System.Drawing.Size(313, 462)
        Me.Tab_Page2.TabIndex = 76
        Me.Tab_Page2.TabStop = False
        Me.Tab_Page2.Tag = "2"
        Me.Tab_Page2.Visible = False
        Me.TabPage14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage14.Location = New System.Drawing.Point(4, 24)
        Me.TabPage14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(305, 434)
        Me.TabPage14.TabIndex = 1
        Me.TabPage14.Text = "KEL"
        Me.TabPage14.UseVisualStyleBackColor = True
        Me.mnuMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mnuMain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuImports, Me.mnuView, Me.mnuOptions, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(954, 24)
        Me.mnuMain.TabIndex = 162
        Me.mnuImports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImport_Express, Me.mnuImport_SIF, Me.mnuImport_Project})
        Me.mnuImports.Name = "mnuImports"
        Me.mnuImports.Size = New System.Drawing.Size(55, 20)
        Me.mnuImports.Text = "&Import"
        Me.mnuImport_Express.Name = "mnuImport_Express"
        Me.mnuImport_Express.Size = New System.Drawing.Size(152, 22)
        Me.mnuImport_Express.Text = "Xpress DB"
        Me.mnuImport_Express.ToolTipText = "Import panel type from Xpress Database"
        Me.mnuImport_SIF.Name = "mnuImport_SIF"
        Me.mnuImport_SIF.Size = New System.Drawing.Size(152, 22)
        Me.mnuImport_SIF.Text = "Order Entry SIF"
        Me.mnuImport_SIF.ToolTipText = "Import panel type from order entry SIF"
        Me.mnuImport_Project.Name = "mnuImport_Project"
        Me.mnuImport_Project.Size = New System.Drawing.Size(152, 22)
        Me.mnuImport_Project.Text = "Project PTY"
        Me.mnuImport_Project.ToolTipText = "Import panel type from another project"
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.Color.Transparent
        Me.Label157.Location = New System.Drawing.Point(86, 25)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(130, 15)
        Me.Label157.TabIndex = 68
        Me.Label157.Text = "Glazed Elements (KETS)"
        Me.ToolTip.SetToolTip(Me.Label157, "Glazed Elements (KETS,KETW,KETCW,KETDS,KETDW,KETDCW))")
        Me.TabG_9.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_9.BackgroundImage = CType(resources.GetObject("TabG_9.BackgroundImage"), System.Drawing.Image)
        Me.TabG_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_9.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_9.FlatAppearance.BorderSize = 2
        Me.TabG_9.Location = New System.Drawing.Point(617, 2)
        Me.TabG_9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_9.Name = "TabG_9"
        Me.TabG_9.Size = New System.Drawing.Size(70, 37)
        Me.TabG_9.TabIndex = 42
        Me.TabG_9.Tag = "9"
        Me.ToolTip.SetToolTip(Me.TabG_9, "Architectural Element - KERS, KERC, KERFS, KERFC")
        Me.TabG_9.UseVisualStyleBackColor = True
        Me.TabG_4.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_4.BackgroundImage = CType(resources.GetObject("TabG_4.BackgroundImage"), System.Drawing.Image)
        Me.TabG_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_4.FlatAppearance.BorderSize = 2
        Me.TabG_4.Location = New System.Drawing.Point(476, 2)
        Me.TabG_4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_4.Name = "TabG_4"
        Me.TabG_4.Size = New System.Drawing.Size(70, 37)
        Me.TabG_4.TabIndex = 61
        Me.TabG_4.Tag = "4"
        Me.ToolTip.SetToolTip(Me.TabG_4, "Wood Element - KEWDS, KEWDC, KEWFS, KEWFC, KEEDS, KEEDC, KEWDFS, KEWDFC, KEUWS, KEUWC")
        Me.TabG_4.UseVisualStyleBackColor = True
        Me.TabG_15.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_15.BackgroundImage = CType(resources.GetObject("TabG_15.BackgroundImage"), System.Drawing.Image)
        Me.TabG_15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_15.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TabG_15.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_15.FlatAppearance.BorderSize = 2
        Me.TabG_15.Location = New System.Drawing.Point(406, 39)
        Me.TabG_15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_15.Name = "TabG_15"
        Me.TabG_15.Size = New System.Drawing.Size(70, 37)
        Me.TabG_15.TabIndex = 62
        Me.TabG_15.Tag = "15"
        Me.ToolTip.SetToolTip(Me.TabG_15, "Baseboard Element - KEBMS, KEBMC, KEBFS, KEBFC, KEBWS, KEBWC, KEBAS, KEBAC")
        Me.TabG_15.UseVisualStyleBackColor = True
        Me.TabG_14.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_14.BackgroundImage = CType(resources.GetObject("TabG_14.BackgroundImage"), System.Drawing.Image)
        Me.TabG_14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_14.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_14.FlatAppearance.BorderSize = 2
        Me.TabG_14.Location = New System.Drawing.Point(546, 39)
        Me.TabG_14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_14.Name = "TabG_14"
        Me.TabG_14.Size = New System.Drawing.Size(70, 37)
        Me.TabG_14.TabIndex = 58
        Me.TabG_14.Tag = "14"
        Me.ToolTip.SetToolTip(Me.TabG_14, " Accessory and  International Power/CommElements - KELS, KELC")
        Me.TabG_14.UseVisualStyleBackColor = True
        Me.TabG_13.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_13.BackgroundImage = CType(resources.GetObject("TabG_13.BackgroundImage"), System.Drawing.Image)
        Me.TabG_13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_13.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_13.FlatAppearance.BorderSize = 2
        Me.TabG_13.Location = New System.Drawing.Point(1214, 494)
        Me.TabG_13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_13.Name = "TabG_13"
        Me.TabG_13.Size = New System.Drawing.Size(70, 37)
        Me.TabG_13.TabIndex = 57
        Me.TabG_13.Tag = "13"
        Me.ToolTip.SetToolTip(Me.TabG_13, "Acoustic Elements - Floor-Flush (KESFS, KESFC)")
        Me.TabG_13.UseVisualStyleBackColor = True
        Me.TabG_13.Visible = False
        Me.TabG_11.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_11.BackgroundImage = CType(resources.GetObject("TabG_11.BackgroundImage"), System.Drawing.Image)
        Me.TabG_11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_11.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_11.FlatAppearance.BorderSize = 2
        Me.TabG_11.Location = New System.Drawing.Point(687, 39)
        Me.TabG_11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabG_11.Name = "TabG_11"
        Me.TabG_11.Size = New System.Drawing.Size(70, 37)
        Me.TabG_11.TabIndex = 45
        Me.TabG_11.Tag = "11"
        Me.ToolTip.SetToolTip(Me.TabG_11, "Glazed Elements - KETS, KETW, KETCW, KETDS, KETDW, KETDCW")
        Me.TabG_11.UseVisualStyleBackColor = True
        Me.TabG_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.TabG_2.BackgroundImage = CType(resources.GetObject("TabG_2.BackgroundImage"), System.Drawing.Image)
        Me.TabG_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabG_2.FlatAppearance.BorderSize = 2
    End Sub
End Class
