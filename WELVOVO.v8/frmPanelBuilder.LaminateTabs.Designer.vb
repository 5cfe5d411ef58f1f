Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Label234.BackColor = System.Drawing.Color.Transparent
        Label234.Location = New System.Drawing.Point(190, 105)
        Label234.Name = "Label234"
        Label234.Size = New System.Drawing.Size(39, 15)
        Label234.TabIndex = 91
        Label234.Text = "24""  H"
        Label158.AutoSize = True
        Label158.BackColor = System.Drawing.Color.Transparent
        Label158.Location = New System.Drawing.Point(190, 345)
        Label158.Name = "Label158"
        Label158.Size = New System.Drawing.Size(39, 15)
        Label158.TabIndex = 81
        Label158.Text = "30""  H"
        Ex_Internationai_Power24.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_Internationai_Power24.Image = CType(resources.GetObject("Ex_Internationai_Power24.Image"), System.Drawing.Image)
        Ex_Internationai_Power24.Location = New System.Drawing.Point(150, 11)
        Ex_Internationai_Power24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Internationai_Power24.Name = "Ex_Internationai_Power24"
        Ex_Internationai_Power24.Size = New System.Drawing.Size(115, 72)
        Ex_Internationai_Power24.TabIndex = 90
        Ex_Internationai_Power24.TabStop = False
        Ex_Internationai_Power24.Tag = "6"
        Ex_Internationai_Power15.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_Internationai_Power15.Image = CType(resources.GetObject("Ex_Internationai_Power15.Image"), System.Drawing.Image)
        Ex_Internationai_Power15.Location = New System.Drawing.Point(10, 108)
        Ex_Internationai_Power15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Internationai_Power15.Name = "Ex_Internationai_Power15"
        Ex_Internationai_Power15.Size = New System.Drawing.Size(115, 45)
        Ex_Internationai_Power15.TabIndex = 78
        Ex_Internationai_Power15.TabStop = False
        Ex_Internationai_Power15.Tag = "3"
        Label210.AutoSize = True
        Label210.BackColor = System.Drawing.Color.Transparent
        Label210.Location = New System.Drawing.Point(190, 328)
        Label210.Name = "Label210"
        Label210.Size = New System.Drawing.Size(39, 15)
        Label210.TabIndex = 64
        Label210.Text = "41""  H"
        TabPage30.AutoScroll = True
        TabPage30.AutoScrollMargin = New System.Drawing.Size(13, 0)
        TabPage30.BackColor = System.Drawing.Color.White
        TabPage30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage30.Location = New System.Drawing.Point(4, 24)
        TabPage30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage30.Name = "TabPage30"
        TabPage30.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage30.Size = New System.Drawing.Size(305, 434)
        TabPage30.TabIndex = 0
        TabPage30.Text = "KECS"
        TabPage30.UseVisualStyleBackColor = True
        Ex_Acoustic_FloorFlushCW20.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_Acoustic_FloorFlushCW20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Acoustic_FloorFlushCW20.Image = CType(resources.GetObject("Ex_Acoustic_FloorFlushCW20.Image"), System.Drawing.Image)
        Ex_Acoustic_FloorFlushCW20.Location = New System.Drawing.Point(10, 11)
        Ex_Acoustic_FloorFlushCW20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Acoustic_FloorFlushCW20.Name = "Ex_Acoustic_FloorFlushCW20"
        Ex_Acoustic_FloorFlushCW20.Size = New System.Drawing.Size(115, 60)
        Ex_Acoustic_FloorFlushCW20.TabIndex = 59
        Ex_Acoustic_FloorFlushCW20.TabStop = False
        Ex_Acoustic_FloorFlushCW20.Tag = "4"
        Label211.AutoSize = True
        Label211.BackColor = System.Drawing.Color.Transparent
        Label211.Location = New System.Drawing.Point(50, 328)
        Label211.Name = "Label211"
        Label211.Size = New System.Drawing.Size(39, 15)
        Label211.TabIndex = 63
        Label211.Text = "35""  H"
        Label212.AutoSize = True
        Label212.BackColor = System.Drawing.Color.Transparent
        Label212.Location = New System.Drawing.Point(50, 77)
        Label212.Name = "Label212"
        Label212.Size = New System.Drawing.Size(39, 15)
        Label212.TabIndex = 62
        Label212.Text = "20""  H"
        Ex_Acoustic_FloorFlushCW35.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_Acoustic_FloorFlushCW35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Acoustic_FloorFlushCW35.Image = CType(resources.GetObject("Ex_Acoustic_FloorFlushCW35.Image"), System.Drawing.Image)
        Ex_Acoustic_FloorFlushCW35.Location = New System.Drawing.Point(10, 220)
        Ex_Acoustic_FloorFlushCW35.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Acoustic_FloorFlushCW35.Name = "Ex_Acoustic_FloorFlushCW35"
        Ex_Acoustic_FloorFlushCW35.Size = New System.Drawing.Size(115, 106)
        Ex_Acoustic_FloorFlushCW35.TabIndex = 60
        Ex_Acoustic_FloorFlushCW35.TabStop = False
        Ex_Acoustic_FloorFlushCW35.Tag = "9"
        Ex_Acoustic_FloorFlushCW41.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Ex_Acoustic_FloorFlushCW41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Acoustic_FloorFlushCW41.Image = CType(resources.GetObject("Ex_Acoustic_FloorFlushCW41.Image"), System.Drawing.Image)
        Ex_Acoustic_FloorFlushCW41.Location = New System.Drawing.Point(150, 203)
        Ex_Acoustic_FloorFlushCW41.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Acoustic_FloorFlushCW41.Name = "Ex_Acoustic_FloorFlushCW41"
        Ex_Acoustic_FloorFlushCW41.Size = New System.Drawing.Size(115, 123)
        Ex_Acoustic_FloorFlushCW41.TabIndex = 61
        Ex_Acoustic_FloorFlushCW41.TabStop = False
        Ex_Acoustic_FloorFlushCW41.Tag = "11"
        Tab_Page13.Controls.Add(TabPage30)
        Tab_Page13.Controls.Add(TabPage31)
        Tab_Page13.Location = New System.Drawing.Point(1248, 10)
        Tab_Page13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Tab_Page13.Name = "Tab_Page13"
        Tab_Page13.Padding = New System.Drawing.Point(55, 3)
        Tab_Page13.SelectedIndex = 0
        Tab_Page13.Size = New System.Drawing.Size(313, 462)
        Tab_Page13.TabIndex = 82
        Tab_Page13.TabStop = False
        Tab_Page13.Tag = "0"
        Tab_Page13.Visible = False
        TabPage31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage31.Location = New System.Drawing.Point(4, 24)
        TabPage31.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage31.Name = "TabPage31"
        TabPage31.Size = New System.Drawing.Size(305, 434)
        TabPage31.TabIndex = 1
        TabPage31.Text = "KECC"
        TabPage31.UseVisualStyleBackColor = True
        Label275.AutoSize = True
        Label275.BackColor = System.Drawing.Color.Transparent
        Label275.Location = New System.Drawing.Point(51, 6)
        Label275.Name = "Label275"
        Label275.Size = New System.Drawing.Size(151, 15)
        Label275.TabIndex = 98
        Label275.Text = "Baseboard Element - Wood"
        Ex_Baseboard3.Image = CType(resources.GetObject("Ex_Baseboard3.Image"), System.Drawing.Image)
        Ex_Baseboard3.Location = New System.Drawing.Point(10, 11)
        Ex_Baseboard3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Baseboard3.Name = "Ex_Baseboard3"
        Ex_Baseboard3.Size = New System.Drawing.Size(115, 15)
        Ex_Baseboard3.TabIndex = 95
        Ex_Baseboard3.TabStop = False
        Ex_Baseboard3.Tag = "13"
        Label215.AutoSize = True
        Label215.BackColor = System.Drawing.Color.Transparent
        Label215.Location = New System.Drawing.Point(50, 149)
        Label215.Name = "Label215"
        Label215.Size = New System.Drawing.Size(39, 15)
        Label215.TabIndex = 103
        Label215.Text = "36""  H"
        ex_Monolithic_D12.BackColor = System.Drawing.Color.Transparent
        ex_Monolithic_D12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ex_Monolithic_D12.Image = CType(resources.GetObject("ex_Monolithic_D12.Image"), System.Drawing.Image)
        ex_Monolithic_D12.Location = New System.Drawing.Point(150, 11)
        ex_Monolithic_D12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        ex_Monolithic_D12.Name = "ex_Monolithic_D12"
        ex_Monolithic_D12.Size = New System.Drawing.Size(123, 166)
        ex_Monolithic_D12.TabIndex = 102
        ex_Monolithic_D12.TabStop = False
        ex_Monolithic_D12.Tag = "12"
        Label216.AutoSize = True
        Label216.BackColor = System.Drawing.Color.Transparent
        Label216.Location = New System.Drawing.Point(190, 183)
        Label216.Name = "Label216"
        Label216.Size = New System.Drawing.Size(39, 15)
        Label216.TabIndex = 101
        Label216.Text = "45""  H"
        ex_Monolithic_D10.BackColor = System.Drawing.Color.Transparent
        ex_Monolithic_D10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ex_Monolithic_D10.Image = CType(resources.GetObject("ex_Monolithic_D10.Image"), System.Drawing.Image)
        ex_Monolithic_D10.Location = New System.Drawing.Point(10, 11)
        ex_Monolithic_D10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        ex_Monolithic_D10.Name = "ex_Monolithic_D10"
        ex_Monolithic_D10.Size = New System.Drawing.Size(115, 108)
        ex_Monolithic_D10.TabIndex = 100
        ex_Monolithic_D10.TabStop = False
        ex_Monolithic_D10.Tag = "10"
        Ex_laminate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate1.Image = CType(resources.GetObject("Ex_laminate1.Image"), System.Drawing.Image)
        Ex_laminate1.Location = New System.Drawing.Point(10, 94)
        Ex_laminate1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate1.Name = "Ex_laminate1"
        Ex_laminate1.Size = New System.Drawing.Size(115, 28)
        Ex_laminate1.TabIndex = 79
        Ex_laminate1.TabStop = False
        Ex_laminate1.Tag = "1"
        Label200.AutoSize = True
        Label200.BackColor = System.Drawing.Color.Transparent
        Label200.Location = New System.Drawing.Point(190, 78)
        Label200.Name = "Label200"
        Label200.Size = New System.Drawing.Size(39, 15)
        Label200.TabIndex = 78
        Label200.Text = "21""  H"
        Ex_laminate5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate5.Image = CType(resources.GetObject("Ex_laminate5.Image"), System.Drawing.Image)
        Ex_laminate5.Location = New System.Drawing.Point(150, 11)
        Ex_laminate5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate5.Name = "Ex_laminate5"
        Ex_laminate5.Size = New System.Drawing.Size(115, 63)
        Ex_laminate5.TabIndex = 77
        Ex_laminate5.TabStop = False
        Ex_laminate5.Tag = "5"
        Label28.AutoSize = True
        Label28.BackColor = System.Drawing.Color.Transparent
        Label28.Location = New System.Drawing.Point(103, 6)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(102, 15)
        Label28.TabIndex = 76
        Label28.Text = "Laminate Element"
        Label29.AutoSize = True
        Label29.BackColor = System.Drawing.Color.Transparent
        Label29.Location = New System.Drawing.Point(329, 123)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(39, 15)
        Label29.TabIndex = 75
        Label29.Text = "36""  H"
        Ex_laminate12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate12.Image = CType(resources.GetObject("Ex_laminate12.Image"), System.Drawing.Image)
        Ex_laminate12.Location = New System.Drawing.Point(289, 204)
        Ex_laminate12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate12.Name = "Ex_laminate12"
        Ex_laminate12.Size = New System.Drawing.Size(114, 135)
        Ex_laminate12.TabIndex = 74
        Ex_laminate12.TabStop = False
        Ex_laminate12.Tag = "12"
        Label129.AutoSize = True
        Label129.BackColor = System.Drawing.Color.Transparent
        Label129.Location = New System.Drawing.Point(330, 346)
        Label129.Name = "Label129"
        Label129.Size = New System.Drawing.Size(39, 15)
        Label129.TabIndex = 73
        Label129.Text = "45""  H"
        Ex_laminate10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate10.Image = CType(resources.GetObject("Ex_laminate10.Image"), System.Drawing.Image)
        Ex_laminate10.Location = New System.Drawing.Point(289, 11)
        Ex_laminate10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate10.Name = "Ex_laminate10"
        Ex_laminate10.Size = New System.Drawing.Size(115, 108)
        Ex_laminate10.TabIndex = 72
        Ex_laminate10.TabStop = False
        Ex_laminate10.Tag = "10"
        Label135.AutoSize = True
        Label135.BackColor = System.Drawing.Color.Transparent
        Label135.Location = New System.Drawing.Point(52, 345)
        Label135.Name = "Label135"
        Label135.Size = New System.Drawing.Size(39, 15)
        Label135.TabIndex = 67
        Label135.Text = "15""  H"
        Ex_laminate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate3.Image = CType(resources.GetObject("Ex_laminate3.Image"), System.Drawing.Image)
        Ex_laminate3.Location = New System.Drawing.Point(10, 294)
        Ex_laminate3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate3.Name = "Ex_laminate3"
        Ex_laminate3.Size = New System.Drawing.Size(115, 45)
        Ex_laminate3.TabIndex = 66
        Ex_laminate3.TabStop = False
        Ex_laminate3.Tag = "3"
        Label143.AutoSize = True
        Label143.BackColor = System.Drawing.Color.Transparent
        Label143.Location = New System.Drawing.Point(50, 33)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(36, 15)
        Label143.TabIndex = 65
        Label143.Text = "6""  H "
        Ex_laminate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate0.Image = CType(resources.GetObject("Ex_laminate0.Image"), System.Drawing.Image)
        Ex_laminate0.Location = New System.Drawing.Point(10, 11)
        Ex_laminate0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate0.Name = "Ex_laminate0"
        Ex_laminate0.Size = New System.Drawing.Size(115, 18)
        Ex_laminate0.TabIndex = 64
        Ex_laminate0.TabStop = False
        Ex_laminate0.Tag = "0"
        Ex_laminate6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate6.Image = CType(resources.GetObject("Ex_laminate6.Image"), System.Drawing.Image)
        Ex_laminate6.Location = New System.Drawing.Point(150, 119)
        Ex_laminate6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate6.Name = "Ex_laminate6"
        Ex_laminate6.Size = New System.Drawing.Size(115, 72)
        Ex_laminate6.TabIndex = 68
        Ex_laminate6.TabStop = False
        Ex_laminate6.Tag = "6"
        Label130.AutoSize = True
        Label130.BackColor = System.Drawing.Color.Transparent
        Label130.Location = New System.Drawing.Point(195, 340)
        Label130.Name = "Label130"
        Label130.Size = New System.Drawing.Size(39, 15)
        Label130.TabIndex = 71
        Label130.Text = "30""  H"
        Ex_laminate8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate8.Image = CType(resources.GetObject("Ex_laminate8.Image"), System.Drawing.Image)
        Ex_laminate8.Location = New System.Drawing.Point(150, 249)
        Ex_laminate8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate8.Name = "Ex_laminate8"
        Ex_laminate8.Size = New System.Drawing.Size(115, 90)
        Ex_laminate8.TabIndex = 70
        Ex_laminate8.TabStop = False
        Ex_laminate8.Tag = "8"
        Label131.AutoSize = True
        Label131.BackColor = System.Drawing.Color.Transparent
        Label131.Location = New System.Drawing.Point(190, 197)
        Label131.Name = "Label131"
        Label131.Size = New System.Drawing.Size(39, 15)
        Label131.TabIndex = 69
        Label131.Text = "24""  H"
        Label202.AutoSize = True
        Label202.BackColor = System.Drawing.Color.Transparent
        Label202.Location = New System.Drawing.Point(52, 123)
        Label202.Name = "Label202"
        Label202.Size = New System.Drawing.Size(36, 15)
        Label202.TabIndex = 80
        Label202.Text = "9""  H "
        Ex_laminate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate2.Image = CType(resources.GetObject("Ex_laminate2.Image"), System.Drawing.Image)
        Ex_laminate2.Location = New System.Drawing.Point(10, 187)
        Ex_laminate2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate2.Name = "Ex_laminate2"
        Ex_laminate2.Size = New System.Drawing.Size(115, 36)
        Ex_laminate2.TabIndex = 81
        Ex_laminate2.TabStop = False
        Ex_laminate2.Tag = "2"
        TabPage11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage11.Controls.Add(TabControl14)
        TabPage11.Controls.Add(Label28)
        TabPage11.Location = New System.Drawing.Point(4, 24)
        TabPage11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage11.Name = "TabPage11"
        TabPage11.Size = New System.Drawing.Size(306, 473)
        TabPage11.TabIndex = 1
        TabPage11.Text = "KEA"
        TabPage11.UseVisualStyleBackColor = True
        TabControl14.Controls.Add(TabPage83)
        TabControl14.Controls.Add(TabPage84)
        TabControl14.Location = New System.Drawing.Point(-6, 30)
        TabControl14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabControl14.Name = "TabControl14"
        TabControl14.Padding = New System.Drawing.Point(16, 3)
        TabControl14.SelectedIndex = 0
        TabControl14.Size = New System.Drawing.Size(314, 442)
        TabControl14.TabIndex = 225
        TabControl14.TabStop = False
        TabControl14.Tag = "0"
        TabPage83.AutoScroll = True
        TabPage83.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage83.BackColor = System.Drawing.Color.White
        TabPage83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage83.Controls.Add(Label100)
        TabPage83.Controls.Add(Ex_laminate6)
        TabPage83.Controls.Add(Ex_laminate10)
        TabPage83.Controls.Add(Label130)
        TabPage83.Controls.Add(Ex_laminate0)
        TabPage83.Controls.Add(Ex_laminate1)
        TabPage83.Controls.Add(Ex_laminate2)
        TabPage83.Controls.Add(Ex_laminate5)
        TabPage83.Controls.Add(Label29)
        TabPage83.Controls.Add(Label135)
        TabPage83.Controls.Add(Ex_laminate8)
        TabPage83.Controls.Add(Label129)
        TabPage83.Controls.Add(Label201)
        TabPage83.Controls.Add(Ex_laminate3)
        TabPage83.Controls.Add(Label143)
        TabPage83.Controls.Add(Ex_laminate15)
        TabPage83.Controls.Add(Label131)
        TabPage83.Controls.Add(Label200)
        TabPage83.Controls.Add(Label202)
        TabPage83.Controls.Add(Ex_laminate12)
        TabPage83.Location = New System.Drawing.Point(4, 24)
        TabPage83.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage83.Name = "TabPage83"
        TabPage83.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage83.Size = New System.Drawing.Size(306, 414)
        TabPage83.TabIndex = 0
        TabPage83.Text = "Standard Width - KEAS"
        TabPage83.UseVisualStyleBackColor = True
        Label100.AutoSize = True
        Label100.BackColor = System.Drawing.Color.Transparent
        Label100.Location = New System.Drawing.Point(475, 194)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(39, 15)
        Label100.TabIndex = 119
        Label100.Text = "60""  H"
        Label201.AutoSize = True
        Label201.BackColor = System.Drawing.Color.Transparent
        Label201.Location = New System.Drawing.Point(51, 228)
        Label201.Name = "Label201"
        Label201.Size = New System.Drawing.Size(39, 15)
        Label201.TabIndex = 82
        Label201.Text = "12""  H"
        Ex_laminate15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate15.Image = My.Resources.Resources.Laminate
        Ex_laminate15.Location = New System.Drawing.Point(429, 11)
        Ex_laminate15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate15.Name = "Ex_laminate15"
        Ex_laminate15.Size = New System.Drawing.Size(115, 180)
        Ex_laminate15.TabIndex = 98
        Ex_laminate15.TabStop = False
        Ex_laminate15.Tag = "15"
        TabPage84.AutoScroll = True
        TabPage84.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage84.BackColor = System.Drawing.Color.White
        TabPage84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage84.Controls.Add(Label406)
        TabPage84.Controls.Add(Ex_laminate_CW10)
        TabPage84.Controls.Add(Ex_laminate_CW12)
        TabPage84.Controls.Add(Label416)
        TabPage84.Controls.Add(Ex_laminate_CW1)
        TabPage84.Controls.Add(Ex_laminate_CW0)
        TabPage84.Controls.Add(Ex_laminate_CW5)
        TabPage84.Controls.Add(Ex_laminate_CW2)
        TabPage84.Controls.Add(Label408)
        TabPage84.Controls.Add(Label415)
        TabPage84.Controls.Add(Label409)
        TabPage84.Controls.Add(Ex_laminate_CW8)
        TabPage84.Controls.Add(Ex_laminate_CW3)
        TabPage84.Controls.Add(Label414)
        TabPage84.Controls.Add(Ex_laminate_CW15)
        TabPage84.Controls.Add(Label413)
        TabPage84.Controls.Add(Label410)
        TabPage84.Controls.Add(Ex_laminate_CW6)
        TabPage84.Controls.Add(Label412)
        TabPage84.Controls.Add(Label411)
        TabPage84.Location = New System.Drawing.Point(4, 24)
        TabPage84.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage84.Name = "TabPage84"
        TabPage84.Size = New System.Drawing.Size(306, 414)
        TabPage84.TabIndex = 1
        TabPage84.Text = "Corridor Width - KEAC"
        Label406.AutoSize = True
        Label406.BackColor = System.Drawing.Color.Transparent
        Label406.Location = New System.Drawing.Point(475, 196)
        Label406.Name = "Label406"
        Label406.Size = New System.Drawing.Size(39, 15)
        Label406.TabIndex = 118
        Label406.Text = "60""  H"
        Ex_laminate_CW12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW12.Image = CType(resources.GetObject("Ex_laminate_CW12.Image"), System.Drawing.Image)
        Ex_laminate_CW12.Location = New System.Drawing.Point(289, 204)
        Ex_laminate_CW12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW12.Name = "Ex_laminate_CW12"
        Ex_laminate_CW12.Size = New System.Drawing.Size(115, 135)
        Ex_laminate_CW12.TabIndex = 109
        Ex_laminate_CW12.TabStop = False
        Ex_laminate_CW12.Tag = "12"
        Label416.AutoSize = True
        Label416.BackColor = System.Drawing.Color.Transparent
        Label416.Location = New System.Drawing.Point(190, 341)
        Label416.Name = "Label416"
        Label416.Size = New System.Drawing.Size(39, 15)
        Label416.TabIndex = 106
        Label416.Text = "30""  H"
        Ex_laminate_CW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW1.Image = CType(resources.GetObject("Ex_laminate_CW1.Image"), System.Drawing.Image)
        Ex_laminate_CW1.Location = New System.Drawing.Point(10, 94)
        Ex_laminate_CW1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW1.Name = "Ex_laminate_CW1"
        Ex_laminate_CW1.Size = New System.Drawing.Size(115, 28)
        Ex_laminate_CW1.TabIndex = 114
        Ex_laminate_CW1.TabStop = False
        Ex_laminate_CW1.Tag = "1"
        Ex_laminate_CW0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW0.Image = CType(resources.GetObject("Ex_laminate_CW0.Image"), System.Drawing.Image)
        Ex_laminate_CW0.Location = New System.Drawing.Point(10, 11)
        Ex_laminate_CW0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW0.Name = "Ex_laminate_CW0"
        Ex_laminate_CW0.Size = New System.Drawing.Size(115, 18)
        Ex_laminate_CW0.TabIndex = 99
        Ex_laminate_CW0.TabStop = False
        Ex_laminate_CW0.Tag = "0"
        Ex_laminate_CW5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW5.Image = CType(resources.GetObject("Ex_laminate_CW5.Image"), System.Drawing.Image)
        Ex_laminate_CW5.Location = New System.Drawing.Point(150, 11)
        Ex_laminate_CW5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW5.Name = "Ex_laminate_CW5"
        Ex_laminate_CW5.Size = New System.Drawing.Size(115, 63)
        Ex_laminate_CW5.TabIndex = 112
        Ex_laminate_CW5.TabStop = False
        Ex_laminate_CW5.Tag = "5"
        Ex_laminate_CW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW2.Image = CType(resources.GetObject("Ex_laminate_CW2.Image"), System.Drawing.Image)
        Ex_laminate_CW2.Location = New System.Drawing.Point(10, 187)
        Ex_laminate_CW2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW2.Name = "Ex_laminate_CW2"
        Ex_laminate_CW2.Size = New System.Drawing.Size(115, 36)
        Ex_laminate_CW2.TabIndex = 116
        Ex_laminate_CW2.TabStop = False
        Ex_laminate_CW2.Tag = "2"
        Label408.AutoSize = True
        Label408.BackColor = System.Drawing.Color.Transparent
        Label408.Location = New System.Drawing.Point(49, 341)
        Label408.Name = "Label408"
        Label408.Size = New System.Drawing.Size(39, 15)
        Label408.TabIndex = 102
        Label408.Text = "15""  H"
        Label415.AutoSize = True
        Label415.BackColor = System.Drawing.Color.Transparent
        Label415.Location = New System.Drawing.Point(327, 124)
        Label415.Name = "Label415"
        Label415.Size = New System.Drawing.Size(39, 15)
        Label415.TabIndex = 110
        Label415.Text = "36""  H"
        Label409.AutoSize = True
        Label409.BackColor = System.Drawing.Color.Transparent
        Label409.Location = New System.Drawing.Point(330, 341)
        Label409.Name = "Label409"
        Label409.Size = New System.Drawing.Size(39, 15)
        Label409.TabIndex = 108
        Label409.Text = "45""  H"
        Ex_laminate_CW8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW8.Image = CType(resources.GetObject("Ex_laminate_CW8.Image"), System.Drawing.Image)
        Ex_laminate_CW8.Location = New System.Drawing.Point(150, 249)
        Ex_laminate_CW8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW8.Name = "Ex_laminate_CW8"
        Ex_laminate_CW8.Size = New System.Drawing.Size(115, 90)
        Ex_laminate_CW8.TabIndex = 105
        Ex_laminate_CW8.TabStop = False
        Ex_laminate_CW8.Tag = "8"
        Ex_laminate_CW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW3.Image = CType(resources.GetObject("Ex_laminate_CW3.Image"), System.Drawing.Image)
        Ex_laminate_CW3.Location = New System.Drawing.Point(10, 294)
        Ex_laminate_CW3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW3.Name = "Ex_laminate_CW3"
        Ex_laminate_CW3.Size = New System.Drawing.Size(115, 45)
        Ex_laminate_CW3.TabIndex = 101
        Ex_laminate_CW3.TabStop = False
        Ex_laminate_CW3.Tag = "3"
        Label414.AutoSize = True
        Label414.BackColor = System.Drawing.Color.Transparent
        Label414.Location = New System.Drawing.Point(48, 227)
        Label414.Name = "Label414"
        Label414.Size = New System.Drawing.Size(39, 15)
        Label414.TabIndex = 117
        Label414.Text = "12""  H"
        Ex_laminate_CW15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW15.Image = CType(resources.GetObject("Ex_laminate_CW15.Image"), System.Drawing.Image)
        Ex_laminate_CW15.Location = New System.Drawing.Point(429, 11)
        Ex_laminate_CW15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW15.Name = "Ex_laminate_CW15"
        Ex_laminate_CW15.Size = New System.Drawing.Size(115, 180)
        Ex_laminate_CW15.TabIndex = 119
        Ex_laminate_CW15.TabStop = False
        Ex_laminate_CW15.Tag = "15"
        Label413.AutoSize = True
        Label413.BackColor = System.Drawing.Color.Transparent
        Label413.Location = New System.Drawing.Point(50, 30)
        Label413.Name = "Label413"
        Label413.Size = New System.Drawing.Size(36, 15)
        Label413.TabIndex = 100
        Label413.Text = "6""  H "
        Label410.AutoSize = True
        Label410.BackColor = System.Drawing.Color.Transparent
        Label410.Location = New System.Drawing.Point(190, 76)
        Label410.Name = "Label410"
        Label410.Size = New System.Drawing.Size(39, 15)
        Label410.TabIndex = 113
        Label410.Text = "21""  H"
        Ex_laminate_CW6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_laminate_CW6.Image = CType(resources.GetObject("Ex_laminate_CW6.Image"), System.Drawing.Image)
        Ex_laminate_CW6.Location = New System.Drawing.Point(150, 119)
        Ex_laminate_CW6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_laminate_CW6.Name = "Ex_laminate_CW6"
        Ex_laminate_CW6.Size = New System.Drawing.Size(115, 72)
        Ex_laminate_CW6.TabIndex = 103
        Ex_laminate_CW6.TabStop = False
        Ex_laminate_CW6.Tag = "6"
        Label412.AutoSize = True
        Label412.BackColor = System.Drawing.Color.Transparent
        Label412.Location = New System.Drawing.Point(190, 195)
        Label412.Name = "Label412"
        Label412.Size = New System.Drawing.Size(39, 15)
        Label412.TabIndex = 104
        Label412.Text = "24""  H"
        Label411.AutoSize = True
        Label411.BackColor = System.Drawing.Color.Transparent
        Label411.Location = New System.Drawing.Point(49, 126)
        Label411.Name = "Label411"
        Label411.Size = New System.Drawing.Size(36, 15)
        Label411.TabIndex = 115
        Label411.Text = "9""  H "
        Tab_Page10.Controls.Add(TabPage11)
        Tab_Page10.Controls.Add(TabPage2)
        Tab_Page10.Controls.Add(TabPage44)
        Tab_Page10.Location = New System.Drawing.Point(406, 78)
        Tab_Page10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Tab_Page10.Name = "Tab_Page10"
        Tab_Page10.Padding = New System.Drawing.Point(33, 3)
        Tab_Page10.SelectedIndex = 0
        Tab_Page10.Size = New System.Drawing.Size(314, 501)
        Tab_Page10.TabIndex = 75
        Tab_Page10.TabStop = False
        Tab_Page10.Tag = "10"
        TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage2.Controls.Add(TabControl15)
        TabPage2.Controls.Add(Label109)
        TabPage2.Location = New System.Drawing.Point(4, 24)
        TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage2.Name = "TabPage2"
        TabPage2.Size = New System.Drawing.Size(306, 473)
        TabPage2.TabIndex = 2
        TabPage2.Text = "KEAF"
        TabPage2.UseVisualStyleBackColor = True
        TabControl15.Controls.Add(TabPage85)
        TabControl15.Controls.Add(TabPage86)
        TabControl15.Location = New System.Drawing.Point(-6, 30)
        TabControl15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabControl15.Name = "TabControl15"
        TabControl15.Padding = New System.Drawing.Point(15, 3)
        TabControl15.SelectedIndex = 0
        TabControl15.Size = New System.Drawing.Size(314, 442)
        TabControl15.TabIndex = 225
        TabControl15.TabStop = False
        TabControl15.Tag = "0"
        TabPage85.AutoScroll = True
        TabPage85.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage85.BackColor = System.Drawing.Color.White
        TabPage85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage85.Controls.Add(Label110)
        TabPage85.Controls.Add(Ex_Laminate_FloorFlush7)
        TabPage85.Controls.Add(Ex_Laminate_FloorFlush4)
        TabPage85.Controls.Add(Label146)
        TabPage85.Controls.Add(Ex_Laminate_FloorFlush9)
        TabPage85.Controls.Add(Ex_Laminate_FloorFlush14)
        TabPage85.Controls.Add(Ex_Laminate_FloorFlush11)
        TabPage85.Controls.Add(Label145)
        TabPage85.Controls.Add(Label144)
        TabPage85.Controls.Add(Label147)
        TabPage85.Location = New System.Drawing.Point(4, 24)
        TabPage85.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage85.Name = "TabPage85"
        TabPage85.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage85.Size = New System.Drawing.Size(306, 414)
        TabPage85.TabIndex = 0
        TabPage85.Text = "Standard Width - KEAFS"
        TabPage85.UseVisualStyleBackColor = True
        Label110.AutoSize = True
        Label110.BackColor = System.Drawing.Color.Transparent
        Label110.Location = New System.Drawing.Point(327, 165)
        Label110.Name = "Label110"
        Label110.Size = New System.Drawing.Size(39, 15)
        Label110.TabIndex = 100
        Label110.Text = "50""  H"
        Ex_Laminate_FloorFlush7.BackColor = System.Drawing.Color.Silver
        Ex_Laminate_FloorFlush7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Laminate_FloorFlush7.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush7.Image"), System.Drawing.Image)
        Ex_Laminate_FloorFlush7.Location = New System.Drawing.Point(150, 11)
        Ex_Laminate_FloorFlush7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Laminate_FloorFlush7.Name = "Ex_Laminate_FloorFlush7"
        Ex_Laminate_FloorFlush7.Size = New System.Drawing.Size(115, 88)
        Ex_Laminate_FloorFlush7.TabIndex = 97
        Ex_Laminate_FloorFlush7.TabStop = False
        Ex_Laminate_FloorFlush7.Tag = "7"
        Ex_Laminate_FloorFlush4.BackColor = System.Drawing.Color.Silver
        Ex_Laminate_FloorFlush4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Laminate_FloorFlush4.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush4.Image"), System.Drawing.Image)
        Ex_Laminate_FloorFlush4.Location = New System.Drawing.Point(10, 11)
        Ex_Laminate_FloorFlush4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Laminate_FloorFlush4.Name = "Ex_Laminate_FloorFlush4"
        Ex_Laminate_FloorFlush4.Size = New System.Drawing.Size(115, 60)
        Ex_Laminate_FloorFlush4.TabIndex = 91
        Ex_Laminate_FloorFlush4.TabStop = False
        Ex_Laminate_FloorFlush4.Tag = "4"
        Label146.AutoSize = True
        Label146.BackColor = System.Drawing.Color.Transparent
        Label146.Location = New System.Drawing.Point(49, 329)
        Label146.Name = "Label146"
        Label146.Size = New System.Drawing.Size(39, 15)
        Label146.TabIndex = 95
        Label146.Text = "35""  H"
        Ex_Laminate_FloorFlush9.BackColor = System.Drawing.Color.Silver
        Ex_Laminate_FloorFlush9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Laminate_FloorFlush9.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush9.Image"), System.Drawing.Image)
        Ex_Laminate_FloorFlush9.Location = New System.Drawing.Point(10, 220)
        Ex_Laminate_FloorFlush9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Laminate_FloorFlush9.Name = "Ex_Laminate_FloorFlush9"
        Ex_Laminate_FloorFlush9.Size = New System.Drawing.Size(115, 106)
        Ex_Laminate_FloorFlush9.TabIndex = 92
        Ex_Laminate_FloorFlush9.TabStop = False
        Ex_Laminate_FloorFlush9.Tag = "9"
        Ex_Laminate_FloorFlush14.BackColor = System.Drawing.Color.Silver
        Ex_Laminate_FloorFlush14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Laminate_FloorFlush14.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush14.Image"), System.Drawing.Image)
        Ex_Laminate_FloorFlush14.Location = New System.Drawing.Point(289, 11)
        Ex_Laminate_FloorFlush14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Laminate_FloorFlush14.Name = "Ex_Laminate_FloorFlush14"
        Ex_Laminate_FloorFlush14.Size = New System.Drawing.Size(115, 150)
        Ex_Laminate_FloorFlush14.TabIndex = 99
        Ex_Laminate_FloorFlush14.TabStop = False
        Ex_Laminate_FloorFlush14.Tag = "14"
        Ex_Laminate_FloorFlush11.BackColor = System.Drawing.Color.Silver
        Ex_Laminate_FloorFlush11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Laminate_FloorFlush11.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush11.Image"), System.Drawing.Image)
        Ex_Laminate_FloorFlush11.Location = New System.Drawing.Point(150, 203)
        Ex_Laminate_FloorFlush11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Laminate_FloorFlush11.Name = "Ex_Laminate_FloorFlush11"
        Ex_Laminate_FloorFlush11.Size = New System.Drawing.Size(115, 123)
        Ex_Laminate_FloorFlush11.TabIndex = 93
        Ex_Laminate_FloorFlush11.TabStop = False
        Ex_Laminate_FloorFlush11.Tag = "11"
        Label145.AutoSize = True
        Label145.BackColor = System.Drawing.Color.Transparent
        Label145.Location = New System.Drawing.Point(190, 329)
        Label145.Name = "Label145"
        Label145.Size = New System.Drawing.Size(39, 15)
        Label145.TabIndex = 96
        Label145.Text = "41""  H"
        Label144.AutoSize = True
        Label144.BackColor = System.Drawing.Color.Transparent
        Label144.Location = New System.Drawing.Point(190, 103)
        Label144.Name = "Label144"
        Label144.Size = New System.Drawing.Size(39, 15)
        Label144.TabIndex = 98
        Label144.Text = "29""  H"
        Label147.AutoSize = True
        Label147.BackColor = System.Drawing.Color.Transparent
        Label147.Location = New System.Drawing.Point(48, 72)
        Label147.Name = "Label147"
        Label147.Size = New System.Drawing.Size(39, 15)
        Label147.TabIndex = 94
        Label147.Text = "20""  H"
        TabPage86.AutoScroll = True
        TabPage86.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage86.BackColor = System.Drawing.Color.White
        TabPage86.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage86.Controls.Add(Label417)
        TabPage86.Controls.Add(Ex_Laminate_FloorFlush_CW7)
        TabPage86.Controls.Add(Ex_Laminate_FloorFlush_CW4)
        TabPage86.Controls.Add(Label418)
        TabPage86.Controls.Add(Ex_Laminate_FloorFlush_CW9)
        TabPage86.Controls.Add(Ex_Laminate_FloorFlush_CW14)
        TabPage86.Controls.Add(Ex_Laminate_FloorFlush_CW11)
        TabPage86.Controls.Add(Label419)
        TabPage86.Controls.Add(Label421)
        TabPage86.Controls.Add(Label422)
        TabPage86.Location = New System.Drawing.Point(4, 24)
        TabPage86.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabPage86.Name = "TabPage86"
        TabPage86.Size = New System.Drawing.Size(306, 414)
        TabPage86.TabIndex = 1
    End Sub

End Class
