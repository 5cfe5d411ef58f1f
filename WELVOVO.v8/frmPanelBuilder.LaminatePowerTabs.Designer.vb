Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.TabPage86.Text = "Corridor Width - KEAFC"
        Me.Label417.AutoSize = True
        Me.Label417.BackColor = System.Drawing.Color.Transparent
        Me.Label417.Location = New System.Drawing.Point(328, 165)
        Me.Label417.Name = "Label417"
        Me.Label417.Size = New System.Drawing.Size(39, 15)
        Me.Label417.TabIndex = 111
        Me.Label417.Text = "50""  H"
        Me.Ex_Laminate_FloorFlush_CW7.BackColor = System.Drawing.Color.Silver
        Me.Ex_Laminate_FloorFlush_CW7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Laminate_FloorFlush_CW7.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush_CW7.Image"), System.Drawing.Image)
        Me.Ex_Laminate_FloorFlush_CW7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Laminate_FloorFlush_CW7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Laminate_FloorFlush_CW7.Name = "Ex_Laminate_FloorFlush_CW7"
        Me.Ex_Laminate_FloorFlush_CW7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Laminate_FloorFlush_CW7.TabIndex = 108
        Me.Ex_Laminate_FloorFlush_CW7.TabStop = False
        Me.Ex_Laminate_FloorFlush_CW7.Tag = "7"
        Me.Ex_Laminate_FloorFlush_CW4.BackColor = System.Drawing.Color.Silver
        Me.Ex_Laminate_FloorFlush_CW4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Laminate_FloorFlush_CW4.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush_CW4.Image"), System.Drawing.Image)
        Me.Ex_Laminate_FloorFlush_CW4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Laminate_FloorFlush_CW4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Laminate_FloorFlush_CW4.Name = "Ex_Laminate_FloorFlush_CW4"
        Me.Ex_Laminate_FloorFlush_CW4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Laminate_FloorFlush_CW4.TabIndex = 102
        Me.Ex_Laminate_FloorFlush_CW4.TabStop = False
        Me.Ex_Laminate_FloorFlush_CW4.Tag = "4"
        Me.Label418.AutoSize = True
        Me.Label418.BackColor = System.Drawing.Color.Transparent
        Me.Label418.Location = New System.Drawing.Point(50, 329)
        Me.Label418.Name = "Label418"
        Me.Label418.Size = New System.Drawing.Size(39, 15)
        Me.Label418.TabIndex = 106
        Me.Label418.Text = "35""  H"
        Me.Ex_Laminate_FloorFlush_CW9.BackColor = System.Drawing.Color.Silver
        Me.Ex_Laminate_FloorFlush_CW9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Laminate_FloorFlush_CW9.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush_CW9.Image"), System.Drawing.Image)
        Me.Ex_Laminate_FloorFlush_CW9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Laminate_FloorFlush_CW9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Laminate_FloorFlush_CW9.Name = "Ex_Laminate_FloorFlush_CW9"
        Me.Ex_Laminate_FloorFlush_CW9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Laminate_FloorFlush_CW9.TabIndex = 103
        Me.Ex_Laminate_FloorFlush_CW9.TabStop = False
        Me.Ex_Laminate_FloorFlush_CW9.Tag = "9"
        Me.Ex_Laminate_FloorFlush_CW14.BackColor = System.Drawing.Color.Silver
        Me.Ex_Laminate_FloorFlush_CW14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Laminate_FloorFlush_CW14.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush_CW14.Image"), System.Drawing.Image)
        Me.Ex_Laminate_FloorFlush_CW14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_Laminate_FloorFlush_CW14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Laminate_FloorFlush_CW14.Name = "Ex_Laminate_FloorFlush_CW14"
        Me.Ex_Laminate_FloorFlush_CW14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_Laminate_FloorFlush_CW14.TabIndex = 110
        Me.Ex_Laminate_FloorFlush_CW14.TabStop = False
        Me.Ex_Laminate_FloorFlush_CW14.Tag = "14"
        Me.Ex_Laminate_FloorFlush_CW11.BackColor = System.Drawing.Color.Silver
        Me.Ex_Laminate_FloorFlush_CW11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Laminate_FloorFlush_CW11.Image = CType(resources.GetObject("Ex_Laminate_FloorFlush_CW11.Image"), System.Drawing.Image)
        Me.Ex_Laminate_FloorFlush_CW11.Location = New System.Drawing.Point(150, 203)
        Me.Ex_Laminate_FloorFlush_CW11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Laminate_FloorFlush_CW11.Name = "Ex_Laminate_FloorFlush_CW11"
        Me.Ex_Laminate_FloorFlush_CW11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Laminate_FloorFlush_CW11.TabIndex = 104
        Me.Ex_Laminate_FloorFlush_CW11.TabStop = False
        Me.Ex_Laminate_FloorFlush_CW11.Tag = "11"
        Me.Label419.AutoSize = True
        Me.Label419.BackColor = System.Drawing.Color.Transparent
        Me.Label419.Location = New System.Drawing.Point(191, 329)
        Me.Label419.Name = "Label419"
        Me.Label419.Size = New System.Drawing.Size(39, 15)
        Me.Label419.TabIndex = 107
        Me.Label419.Text = "41""  H"
        Me.Label421.AutoSize = True
        Me.Label421.BackColor = System.Drawing.Color.Transparent
        Me.Label421.Location = New System.Drawing.Point(190, 103)
        Me.Label421.Name = "Label421"
        Me.Label421.Size = New System.Drawing.Size(39, 15)
        Me.Label421.TabIndex = 109
        Me.Label421.Text = "29""  H"
        Me.Label422.AutoSize = True
        Me.Label422.BackColor = System.Drawing.Color.Transparent
        Me.Label422.Location = New System.Drawing.Point(50, 75)
        Me.Label422.Name = "Label422"
        Me.Label422.Size = New System.Drawing.Size(39, 15)
        Me.Label422.TabIndex = 105
        Me.Label422.Text = "20""  H"
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Location = New System.Drawing.Point(71, 6)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(171, 15)
        Me.Label109.TabIndex = 76
        Me.Label109.Text = "Laminate Element - Floor Flush"
        Me.TabPage44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage44.Controls.Add(Me.TabControl16)
        Me.TabPage44.Controls.Add(Me.Label336)
        Me.TabPage44.Location = New System.Drawing.Point(4, 24)
        Me.TabPage44.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage44.Name = "TabPage44"
        Me.TabPage44.Size = New System.Drawing.Size(306, 473)
        Me.TabPage44.TabIndex = 3
        Me.TabPage44.Text = "KEAP"
        Me.TabPage44.UseVisualStyleBackColor = True
        Me.TabControl16.Controls.Add(Me.TabPage87)
        Me.TabControl16.Controls.Add(Me.TabPage88)
        Me.TabControl16.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl16.Name = "TabControl16"
        Me.TabControl16.Padding = New System.Drawing.Point(13, 3)
        Me.TabControl16.SelectedIndex = 0
        Me.TabControl16.Size = New System.Drawing.Size(314, 442)
        Me.TabControl16.TabIndex = 225
        Me.TabControl16.TabStop = False
        Me.TabControl16.Tag = "0"
        Me.TabPage87.AutoScroll = True
        Me.TabPage87.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage87.BackColor = System.Drawing.Color.White
        Me.TabPage87.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage87.Controls.Add(Me.Label331)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower5)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower2)
        Me.TabPage87.Controls.Add(Me.Label338)
        Me.TabPage87.Controls.Add(Me.Label332)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower6)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower3)
        Me.TabPage87.Controls.Add(Me.Label337)
        Me.TabPage87.Controls.Add(Me.Label333)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower10)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower1)
        Me.TabPage87.Controls.Add(Me.Ex_LaminatePower8)
        Me.TabPage87.Controls.Add(Me.Label335)
        Me.TabPage87.Controls.Add(Me.Label334)
        Me.TabPage87.Location = New System.Drawing.Point(4, 24)
        Me.TabPage87.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage87.Name = "TabPage87"
        Me.TabPage87.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage87.Size = New System.Drawing.Size(306, 414)
        Me.TabPage87.TabIndex = 0
        Me.TabPage87.Text = "Standard Width - KEAPS"
        Me.TabPage87.UseVisualStyleBackColor = True
        Me.Label331.AutoSize = True
        Me.Label331.BackColor = System.Drawing.Color.Transparent
        Me.Label331.Location = New System.Drawing.Point(328, 124)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(39, 15)
        Me.Label331.TabIndex = 134
        Me.Label331.Text = "36""  H"
        Me.Ex_LaminatePower5.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower5.Image = CType(resources.GetObject("Ex_LaminatePower5.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower5.Location = New System.Drawing.Point(150, 108)
        Me.Ex_LaminatePower5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower5.Name = "Ex_LaminatePower5"
        Me.Ex_LaminatePower5.Size = New System.Drawing.Size(115, 63)
        Me.Ex_LaminatePower5.TabIndex = 127
        Me.Ex_LaminatePower5.TabStop = False
        Me.Ex_LaminatePower5.Tag = "5"
        Me.Ex_LaminatePower2.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower2.Image = CType(resources.GetObject("Ex_LaminatePower2.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower2.Location = New System.Drawing.Point(150, 11)
        Me.Ex_LaminatePower2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower2.Name = "Ex_LaminatePower2"
        Me.Ex_LaminatePower2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_LaminatePower2.TabIndex = 131
        Me.Ex_LaminatePower2.TabStop = False
        Me.Ex_LaminatePower2.Tag = "2"
        Me.Label338.AutoSize = True
        Me.Label338.BackColor = System.Drawing.Color.Transparent
        Me.Label338.Location = New System.Drawing.Point(52, 339)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(39, 15)
        Me.Label338.TabIndex = 126
        Me.Label338.Text = "24""  H"
        Me.Label332.AutoSize = True
        Me.Label332.BackColor = System.Drawing.Color.Transparent
        Me.Label332.Location = New System.Drawing.Point(190, 51)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(39, 15)
        Me.Label332.TabIndex = 132
        Me.Label332.Text = "12""  H"
        Me.Ex_LaminatePower6.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower6.Image = CType(resources.GetObject("Ex_LaminatePower6.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower6.Location = New System.Drawing.Point(10, 261)
        Me.Ex_LaminatePower6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower6.Name = "Ex_LaminatePower6"
        Me.Ex_LaminatePower6.Size = New System.Drawing.Size(115, 72)
        Me.Ex_LaminatePower6.TabIndex = 125
        Me.Ex_LaminatePower6.TabStop = False
        Me.Ex_LaminatePower6.Tag = "6"
        Me.Ex_LaminatePower3.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower3.Image = CType(resources.GetObject("Ex_LaminatePower3.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower3.Location = New System.Drawing.Point(10, 108)
        Me.Ex_LaminatePower3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower3.Name = "Ex_LaminatePower3"
        Me.Ex_LaminatePower3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_LaminatePower3.TabIndex = 120
        Me.Ex_LaminatePower3.TabStop = False
        Me.Ex_LaminatePower3.Tag = "3"
        Me.Label337.AutoSize = True
        Me.Label337.BackColor = System.Drawing.Color.Transparent
        Me.Label337.Location = New System.Drawing.Point(191, 176)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(39, 15)
        Me.Label337.TabIndex = 128
        Me.Label337.Text = "21""  H"
        Me.Label333.AutoSize = True
        Me.Label333.BackColor = System.Drawing.Color.Transparent
        Me.Label333.Location = New System.Drawing.Point(50, 159)
        Me.Label333.Name = "Label333"
        Me.Label333.Size = New System.Drawing.Size(39, 15)
        Me.Label333.TabIndex = 121
        Me.Label333.Text = "15""  H"
        Me.Ex_LaminatePower10.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower10.Image = CType(resources.GetObject("Ex_LaminatePower10.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_LaminatePower10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower10.Name = "Ex_LaminatePower10"
        Me.Ex_LaminatePower10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_LaminatePower10.TabIndex = 133
        Me.Ex_LaminatePower10.TabStop = False
        Me.Ex_LaminatePower10.Tag = "10"
        Me.Ex_LaminatePower1.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower1.Image = CType(resources.GetObject("Ex_LaminatePower1.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower1.Location = New System.Drawing.Point(10, 11)
        Me.Ex_LaminatePower1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower1.Name = "Ex_LaminatePower1"
        Me.Ex_LaminatePower1.Size = New System.Drawing.Size(115, 28)
        Me.Ex_LaminatePower1.TabIndex = 129
        Me.Ex_LaminatePower1.TabStop = False
        Me.Ex_LaminatePower1.Tag = "1"
        Me.Ex_LaminatePower8.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePower8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePower8.Image = CType(resources.GetObject("Ex_LaminatePower8.Image"), System.Drawing.Image)
        Me.Ex_LaminatePower8.Location = New System.Drawing.Point(150, 243)
        Me.Ex_LaminatePower8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePower8.Name = "Ex_LaminatePower8"
        Me.Ex_LaminatePower8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_LaminatePower8.TabIndex = 122
        Me.Ex_LaminatePower8.TabStop = False
        Me.Ex_LaminatePower8.Tag = "8"
        Me.Label335.AutoSize = True
        Me.Label335.BackColor = System.Drawing.Color.Transparent
        Me.Label335.Location = New System.Drawing.Point(190, 339)
        Me.Label335.Name = "Label335"
        Me.Label335.Size = New System.Drawing.Size(39, 15)
        Me.Label335.TabIndex = 123
        Me.Label335.Text = "30""  H"
        Me.Label334.AutoSize = True
        Me.Label334.BackColor = System.Drawing.Color.Transparent
        Me.Label334.Location = New System.Drawing.Point(52, 45)
        Me.Label334.Name = "Label334"
        Me.Label334.Size = New System.Drawing.Size(36, 15)
        Me.Label334.TabIndex = 130
        Me.Label334.Text = "9""  H "
        Me.TabPage88.AutoScroll = True
        Me.TabPage88.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage88.BackColor = System.Drawing.Color.White
        Me.TabPage88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage88.Controls.Add(Me.Label423)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW5)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW2)
        Me.TabPage88.Controls.Add(Me.Label424)
        Me.TabPage88.Controls.Add(Me.Label425)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW6)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW3)
        Me.TabPage88.Controls.Add(Me.Label426)
        Me.TabPage88.Controls.Add(Me.Label427)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW10)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW1)
        Me.TabPage88.Controls.Add(Me.Ex_LaminatePowerCW8)
        Me.TabPage88.Controls.Add(Me.Label430)
        Me.TabPage88.Controls.Add(Me.Label431)
        Me.TabPage88.Location = New System.Drawing.Point(4, 24)
        Me.TabPage88.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage88.Name = "TabPage88"
        Me.TabPage88.Size = New System.Drawing.Size(306, 414)
        Me.TabPage88.TabIndex = 1
        Me.TabPage88.Text = "Corridor Width - KEAPC"
        Me.Label423.AutoSize = True
        Me.Label423.BackColor = System.Drawing.Color.Transparent
        Me.Label423.Location = New System.Drawing.Point(336, 124)
        Me.Label423.Name = "Label423"
        Me.Label423.Size = New System.Drawing.Size(39, 15)
        Me.Label423.TabIndex = 149
        Me.Label423.Text = "36""  H"
        Me.Ex_LaminatePowerCW5.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW5.Image = CType(resources.GetObject("Ex_LaminatePowerCW5.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW5.Location = New System.Drawing.Point(150, 108)
        Me.Ex_LaminatePowerCW5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW5.Name = "Ex_LaminatePowerCW5"
        Me.Ex_LaminatePowerCW5.Size = New System.Drawing.Size(115, 63)
        Me.Ex_LaminatePowerCW5.TabIndex = 142
        Me.Ex_LaminatePowerCW5.TabStop = False
        Me.Ex_LaminatePowerCW5.Tag = "5"
        Me.Ex_LaminatePowerCW2.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW2.Image = CType(resources.GetObject("Ex_LaminatePowerCW2.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW2.Location = New System.Drawing.Point(150, 11)
        Me.Ex_LaminatePowerCW2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW2.Name = "Ex_LaminatePowerCW2"
        Me.Ex_LaminatePowerCW2.Size = New System.Drawing.Size(115, 36)
        Me.Ex_LaminatePowerCW2.TabIndex = 146
        Me.Ex_LaminatePowerCW2.TabStop = False
        Me.Ex_LaminatePowerCW2.Tag = "2"
        Me.Label424.AutoSize = True
        Me.Label424.BackColor = System.Drawing.Color.Transparent
        Me.Label424.Location = New System.Drawing.Point(52, 340)
        Me.Label424.Name = "Label424"
        Me.Label424.Size = New System.Drawing.Size(39, 15)
        Me.Label424.TabIndex = 141
        Me.Label424.Text = "24""  H"
        Me.Label425.AutoSize = True
        Me.Label425.BackColor = System.Drawing.Color.Transparent
        Me.Label425.Location = New System.Drawing.Point(190, 51)
        Me.Label425.Name = "Label425"
        Me.Label425.Size = New System.Drawing.Size(39, 15)
        Me.Label425.TabIndex = 147
        Me.Label425.Text = "12""  H"
        Me.Ex_LaminatePowerCW6.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW6.Image = CType(resources.GetObject("Ex_LaminatePowerCW6.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW6.Location = New System.Drawing.Point(10, 261)
        Me.Ex_LaminatePowerCW6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW6.Name = "Ex_LaminatePowerCW6"
        Me.Ex_LaminatePowerCW6.Size = New System.Drawing.Size(115, 72)
        Me.Ex_LaminatePowerCW6.TabIndex = 140
        Me.Ex_LaminatePowerCW6.TabStop = False
        Me.Ex_LaminatePowerCW6.Tag = "6"
        Me.Ex_LaminatePowerCW3.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW3.Image = CType(resources.GetObject("Ex_LaminatePowerCW3.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW3.Location = New System.Drawing.Point(10, 108)
        Me.Ex_LaminatePowerCW3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW3.Name = "Ex_LaminatePowerCW3"
        Me.Ex_LaminatePowerCW3.Size = New System.Drawing.Size(115, 45)
        Me.Ex_LaminatePowerCW3.TabIndex = 135
        Me.Ex_LaminatePowerCW3.TabStop = False
        Me.Ex_LaminatePowerCW3.Tag = "3"
        Me.Label426.AutoSize = True
        Me.Label426.BackColor = System.Drawing.Color.Transparent
        Me.Label426.Location = New System.Drawing.Point(191, 176)
        Me.Label426.Name = "Label426"
        Me.Label426.Size = New System.Drawing.Size(39, 15)
        Me.Label426.TabIndex = 143
        Me.Label426.Text = "21""  H"
        Me.Label427.AutoSize = True
        Me.Label427.BackColor = System.Drawing.Color.Transparent
        Me.Label427.Location = New System.Drawing.Point(50, 158)
        Me.Label427.Name = "Label427"
        Me.Label427.Size = New System.Drawing.Size(39, 15)
        Me.Label427.TabIndex = 136
        Me.Label427.Text = "15""  H"
        Me.Ex_LaminatePowerCW10.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW10.Image = CType(resources.GetObject("Ex_LaminatePowerCW10.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW10.Location = New System.Drawing.Point(289, 11)
        Me.Ex_LaminatePowerCW10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW10.Name = "Ex_LaminatePowerCW10"
        Me.Ex_LaminatePowerCW10.Size = New System.Drawing.Size(115, 108)
        Me.Ex_LaminatePowerCW10.TabIndex = 148
        Me.Ex_LaminatePowerCW10.TabStop = False
        Me.Ex_LaminatePowerCW10.Tag = "10"
        Me.Ex_LaminatePowerCW1.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW1.Image = CType(resources.GetObject("Ex_LaminatePowerCW1.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW1.Location = New System.Drawing.Point(10, 11)
        Me.Ex_LaminatePowerCW1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW1.Name = "Ex_LaminatePowerCW1"
        Me.Ex_LaminatePowerCW1.Size = New System.Drawing.Size(115, 28)
        Me.Ex_LaminatePowerCW1.TabIndex = 144
        Me.Ex_LaminatePowerCW1.TabStop = False
        Me.Ex_LaminatePowerCW1.Tag = "1"
        Me.Ex_LaminatePowerCW8.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerCW8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerCW8.Image = CType(resources.GetObject("Ex_LaminatePowerCW8.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerCW8.Location = New System.Drawing.Point(150, 243)
        Me.Ex_LaminatePowerCW8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerCW8.Name = "Ex_LaminatePowerCW8"
        Me.Ex_LaminatePowerCW8.Size = New System.Drawing.Size(115, 90)
        Me.Ex_LaminatePowerCW8.TabIndex = 137
        Me.Ex_LaminatePowerCW8.TabStop = False
        Me.Ex_LaminatePowerCW8.Tag = "8"
        Me.Label430.AutoSize = True
        Me.Label430.BackColor = System.Drawing.Color.Transparent
        Me.Label430.Location = New System.Drawing.Point(190, 340)
        Me.Label430.Name = "Label430"
        Me.Label430.Size = New System.Drawing.Size(39, 15)
        Me.Label430.TabIndex = 138
        Me.Label430.Text = "30""  H"
        Me.Label431.AutoSize = True
        Me.Label431.BackColor = System.Drawing.Color.Transparent
        Me.Label431.Location = New System.Drawing.Point(52, 45)
        Me.Label431.Name = "Label431"
        Me.Label431.Size = New System.Drawing.Size(36, 15)
        Me.Label431.TabIndex = 145
        Me.Label431.Text = "9""  H "
        Me.Label336.AutoSize = True
        Me.Label336.BackColor = System.Drawing.Color.Transparent
        Me.Label336.Location = New System.Drawing.Point(67, 6)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(180, 15)
        Me.Label336.TabIndex = 124
        Me.Label336.Text = "Laminate Power/Comm Element"
        Me.Label339.AutoSize = True
        Me.Label339.BackColor = System.Drawing.Color.Transparent
        Me.Label339.Location = New System.Drawing.Point(190, 373)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(244, 15)
        Me.Label339.TabIndex = 102
        Me.Label339.Text = "Laminate Power/Comm Element, Floor Flush"
        Me.TabControl17.Controls.Add(Me.TabPage89)
        Me.TabControl17.Controls.Add(Me.TabPage90)
        Me.TabControl17.Location = New System.Drawing.Point(1248, 10)
        Me.TabControl17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl17.Name = "TabControl17"
        Me.TabControl17.Padding = New System.Drawing.Point(13, 3)
        Me.TabControl17.SelectedIndex = 0
        Me.TabControl17.Size = New System.Drawing.Size(314, 471)
        Me.TabControl17.TabIndex = 225
        Me.TabControl17.TabStop = False
        Me.TabControl17.Tag = "0"
        Me.TabControl17.Visible = False
        Me.TabPage89.AutoScroll = True
        Me.TabPage89.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage89.BackColor = System.Drawing.Color.White
        Me.TabPage89.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage89.Controls.Add(Me.Label339)
        Me.TabPage89.Controls.Add(Me.Label148)
        Me.TabPage89.Controls.Add(Me.Ex_LaminatePowerF7)
        Me.TabPage89.Controls.Add(Me.Ex_LaminatePowerF14)
        Me.TabPage89.Controls.Add(Me.Ex_LaminatePowerF11)
        Me.TabPage89.Controls.Add(Me.Label203)
        Me.TabPage89.Controls.Add(Me.Ex_LaminatePowerF9)
        Me.TabPage89.Controls.Add(Me.Label340)
        Me.TabPage89.Controls.Add(Me.Label204)
        Me.TabPage89.Controls.Add(Me.Ex_LaminatePowerF4)
        Me.TabPage89.Controls.Add(Me.Label223)
        Me.TabPage89.Location = New System.Drawing.Point(4, 24)
        Me.TabPage89.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage89.Name = "TabPage89"
        Me.TabPage89.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage89.Size = New System.Drawing.Size(306, 443)
        Me.TabPage89.TabIndex = 0
        Me.TabPage89.Text = "Standard With - KEADFS"
        Me.TabPage89.UseVisualStyleBackColor = True
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.Color.Transparent
        Me.Label148.Location = New System.Drawing.Point(330, 201)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(39, 15)
        Me.Label148.TabIndex = 112
        Me.Label148.Text = "50""  H"
        Me.Ex_LaminatePowerF7.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerF7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerF7.Image = CType(resources.GetObject("Ex_LaminatePowerF7.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerF7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_LaminatePowerF7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerF7.Name = "Ex_LaminatePowerF7"
        Me.Ex_LaminatePowerF7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_LaminatePowerF7.TabIndex = 109
        Me.Ex_LaminatePowerF7.TabStop = False
        Me.Ex_LaminatePowerF7.Tag = "7"
        Me.Ex_LaminatePowerF14.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerF14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerF14.Image = CType(resources.GetObject("Ex_LaminatePowerF14.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerF14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_LaminatePowerF14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerF14.Name = "Ex_LaminatePowerF14"
        Me.Ex_LaminatePowerF14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_LaminatePowerF14.TabIndex = 111
        Me.Ex_LaminatePowerF14.TabStop = False
        Me.Ex_LaminatePowerF14.Tag = "14"
        Me.Ex_LaminatePowerF11.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerF11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerF11.Image = CType(resources.GetObject("Ex_LaminatePowerF11.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerF11.Location = New System.Drawing.Point(150, 198)
        Me.Ex_LaminatePowerF11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerF11.Name = "Ex_LaminatePowerF11"
        Me.Ex_LaminatePowerF11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_LaminatePowerF11.TabIndex = 105
        Me.Ex_LaminatePowerF11.TabStop = False
        Me.Ex_LaminatePowerF11.Tag = "11"
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.Color.Transparent
        Me.Label203.Location = New System.Drawing.Point(190, 122)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(39, 15)
        Me.Label203.TabIndex = 110
        Me.Label203.Text = "29""  H"
        Me.Ex_LaminatePowerF9.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerF9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerF9.Image = CType(resources.GetObject("Ex_LaminatePowerF9.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerF9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_LaminatePowerF9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerF9.Name = "Ex_LaminatePowerF9"
        Me.Ex_LaminatePowerF9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_LaminatePowerF9.TabIndex = 104
        Me.Ex_LaminatePowerF9.TabStop = False
        Me.Ex_LaminatePowerF9.Tag = "9"
        Me.Label340.AutoSize = True
        Me.Label340.BackColor = System.Drawing.Color.Transparent
        Me.Label340.Location = New System.Drawing.Point(50, 90)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(39, 15)
        Me.Label340.TabIndex = 106
        Me.Label340.Text = "20""  H"
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.Color.Transparent
        Me.Label204.Location = New System.Drawing.Point(190, 356)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(39, 15)
        Me.Label204.TabIndex = 108
        Me.Label204.Text = "41""  H"
        Me.Ex_LaminatePowerF4.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerF4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerF4.Image = CType(resources.GetObject("Ex_LaminatePowerF4.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerF4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_LaminatePowerF4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerF4.Name = "Ex_LaminatePowerF4"
        Me.Ex_LaminatePowerF4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_LaminatePowerF4.TabIndex = 103
        Me.Ex_LaminatePowerF4.TabStop = False
        Me.Ex_LaminatePowerF4.Tag = "4"
        Me.Label223.AutoSize = True
        Me.Label223.BackColor = System.Drawing.Color.Transparent
        Me.Label223.Location = New System.Drawing.Point(50, 356)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(39, 15)
        Me.Label223.TabIndex = 107
        Me.Label223.Text = "35""  H"
        Me.TabPage90.AutoScroll = True
        Me.TabPage90.AutoScrollMargin = New System.Drawing.Size(10, 0)
        Me.TabPage90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage90.Controls.Add(Me.Label433)
        Me.TabPage90.Controls.Add(Me.Ex_LaminatePowerFC7)
        Me.TabPage90.Controls.Add(Me.Ex_LaminatePowerFC14)
        Me.TabPage90.Controls.Add(Me.Ex_LaminatePowerFC11)
        Me.TabPage90.Controls.Add(Me.Label434)
        Me.TabPage90.Controls.Add(Me.Ex_LaminatePowerFC9)
        Me.TabPage90.Controls.Add(Me.Label435)
        Me.TabPage90.Controls.Add(Me.Label436)
        Me.TabPage90.Controls.Add(Me.Ex_LaminatePowerFC4)
        Me.TabPage90.Controls.Add(Me.Label438)
        Me.TabPage90.Location = New System.Drawing.Point(4, 24)
        Me.TabPage90.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage90.Name = "TabPage90"
        Me.TabPage90.Size = New System.Drawing.Size(306, 443)
        Me.TabPage90.TabIndex = 1
        Me.TabPage90.Text = "Corridor Width - KEADFC"
        Me.TabPage90.UseVisualStyleBackColor = True
        Me.Label433.AutoSize = True
        Me.Label433.BackColor = System.Drawing.Color.Transparent
        Me.Label433.Location = New System.Drawing.Point(330, 199)
        Me.Label433.Name = "Label433"
        Me.Label433.Size = New System.Drawing.Size(39, 15)
        Me.Label433.TabIndex = 124
        Me.Label433.Text = "50""  H"
        Me.Ex_LaminatePowerFC7.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerFC7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerFC7.Image = CType(resources.GetObject("Ex_LaminatePowerFC7.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerFC7.Location = New System.Drawing.Point(150, 11)
        Me.Ex_LaminatePowerFC7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerFC7.Name = "Ex_LaminatePowerFC7"
        Me.Ex_LaminatePowerFC7.Size = New System.Drawing.Size(115, 88)
        Me.Ex_LaminatePowerFC7.TabIndex = 121
        Me.Ex_LaminatePowerFC7.TabStop = False
        Me.Ex_LaminatePowerFC7.Tag = "7"
        Me.Ex_LaminatePowerFC14.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerFC14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerFC14.Image = CType(resources.GetObject("Ex_LaminatePowerFC14.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerFC14.Location = New System.Drawing.Point(289, 11)
        Me.Ex_LaminatePowerFC14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerFC14.Name = "Ex_LaminatePowerFC14"
        Me.Ex_LaminatePowerFC14.Size = New System.Drawing.Size(115, 150)
        Me.Ex_LaminatePowerFC14.TabIndex = 123
        Me.Ex_LaminatePowerFC14.TabStop = False
        Me.Ex_LaminatePowerFC14.Tag = "14"
        Me.Ex_LaminatePowerFC11.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerFC11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerFC11.Image = CType(resources.GetObject("Ex_LaminatePowerFC11.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerFC11.Location = New System.Drawing.Point(150, 198)
        Me.Ex_LaminatePowerFC11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerFC11.Name = "Ex_LaminatePowerFC11"
        Me.Ex_LaminatePowerFC11.Size = New System.Drawing.Size(115, 123)
        Me.Ex_LaminatePowerFC11.TabIndex = 117
        Me.Ex_LaminatePowerFC11.TabStop = False
        Me.Ex_LaminatePowerFC11.Tag = "11"
        Me.Label434.AutoSize = True
        Me.Label434.BackColor = System.Drawing.Color.Transparent
        Me.Label434.Location = New System.Drawing.Point(190, 122)
        Me.Label434.Name = "Label434"
        Me.Label434.Size = New System.Drawing.Size(39, 15)
        Me.Label434.TabIndex = 122
        Me.Label434.Text = "29""  H"
        Me.Ex_LaminatePowerFC9.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerFC9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerFC9.Image = CType(resources.GetObject("Ex_LaminatePowerFC9.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerFC9.Location = New System.Drawing.Point(10, 220)
        Me.Ex_LaminatePowerFC9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerFC9.Name = "Ex_LaminatePowerFC9"
        Me.Ex_LaminatePowerFC9.Size = New System.Drawing.Size(115, 106)
        Me.Ex_LaminatePowerFC9.TabIndex = 116
        Me.Ex_LaminatePowerFC9.TabStop = False
        Me.Ex_LaminatePowerFC9.Tag = "9"
        Me.Label435.AutoSize = True
        Me.Label435.BackColor = System.Drawing.Color.Transparent
        Me.Label435.Location = New System.Drawing.Point(50, 90)
        Me.Label435.Name = "Label435"
        Me.Label435.Size = New System.Drawing.Size(39, 15)
        Me.Label435.TabIndex = 118
        Me.Label435.Text = "20""  H"
        Me.Label436.AutoSize = True
        Me.Label436.BackColor = System.Drawing.Color.Transparent
        Me.Label436.Location = New System.Drawing.Point(190, 356)
        Me.Label436.Name = "Label436"
        Me.Label436.Size = New System.Drawing.Size(39, 15)
        Me.Label436.TabIndex = 120
        Me.Label436.Text = "41""  H"
        Me.Ex_LaminatePowerFC4.BackColor = System.Drawing.Color.Silver
        Me.Ex_LaminatePowerFC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_LaminatePowerFC4.Image = CType(resources.GetObject("Ex_LaminatePowerFC4.Image"), System.Drawing.Image)
        Me.Ex_LaminatePowerFC4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_LaminatePowerFC4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_LaminatePowerFC4.Name = "Ex_LaminatePowerFC4"
        Me.Ex_LaminatePowerFC4.Size = New System.Drawing.Size(115, 60)
        Me.Ex_LaminatePowerFC4.TabIndex = 115
        Me.Ex_LaminatePowerFC4.TabStop = False
        Me.Ex_LaminatePowerFC4.Tag = "4"
        Me.Label438.AutoSize = True
        Me.Label438.BackColor = System.Drawing.Color.Transparent
        Me.Label438.Location = New System.Drawing.Point(50, 356)
        Me.Label438.Name = "Label438"
        Me.Label438.Size = New System.Drawing.Size(39, 15)
        Me.Label438.TabIndex = 119
        Me.Label438.Text = "35""  H"
        Me.TabControl18.Controls.Add(Me.TabPage91)
        Me.TabControl18.Controls.Add(Me.TabPage92)
        Me.TabControl18.Location = New System.Drawing.Point(1248, 10)
        Me.TabControl18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl18.Name = "TabControl18"
        Me.TabControl18.Padding = New System.Drawing.Point(15, 3)
        Me.TabControl18.SelectedIndex = 0
        Me.TabControl18.Size = New System.Drawing.Size(314, 471)
        Me.TabControl18.TabIndex = 225
        Me.TabControl18.TabStop = False
        Me.TabControl18.Tag = "0"
        Me.TabControl18.Visible = False
        Me.TabPage91.BackColor = System.Drawing.Color.White
        Me.TabPage91.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage91.Controls.Add(Me.ex_Monolithic_A10)
        Me.TabPage91.Controls.Add(Me.ex_Monolithic_A12)
        Me.TabPage91.Controls.Add(Me.Label343)
        Me.TabPage91.Controls.Add(Me.Label344)
        Me.TabPage91.Location = New System.Drawing.Point(4, 24)
        Me.TabPage91.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage91.Name = "TabPage91"
        Me.TabPage91.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage91.Size = New System.Drawing.Size(306, 443)
        Me.TabPage91.TabIndex = 0
        Me.TabPage91.Text = "Standard Width - KEUAS"
        Me.TabPage91.UseVisualStyleBackColor = True
        Me.ex_Monolithic_A10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_A10.Image = CType(resources.GetObject("ex_Monolithic_A10.Image"), System.Drawing.Image)
        Me.ex_Monolithic_A10.Location = New System.Drawing.Point(10, 11)
        Me.ex_Monolithic_A10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_A10.Name = "ex_Monolithic_A10"
        Me.ex_Monolithic_A10.Size = New System.Drawing.Size(115, 108)
        Me.ex_Monolithic_A10.TabIndex = 95
        Me.ex_Monolithic_A10.TabStop = False
        Me.ex_Monolithic_A10.Tag = "10"
        Me.ex_Monolithic_A12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Monolithic_A12.Image = CType(resources.GetObject("ex_Monolithic_A12.Image"), System.Drawing.Image)
        Me.ex_Monolithic_A12.Location = New System.Drawing.Point(150, 11)
        Me.ex_Monolithic_A12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ex_Monolithic_A12.Name = "ex_Monolithic_A12"
        Me.ex_Monolithic_A12.Size = New System.Drawing.Size(123, 166)
        Me.ex_Monolithic_A12.TabIndex = 97
        Me.ex_Monolithic_A12.TabStop = False
        Me.ex_Monolithic_A12.Tag = "12"
        Me.Label343.AutoSize = True
        Me.Label343.BackColor = System.Drawing.Color.Transparent
        Me.Label343.Location = New System.Drawing.Point(50, 149)
        Me.Label343.Name = "Label343"
        Me.Label343.Size = New System.Drawing.Size(39, 15)
        Me.Label343.TabIndex = 98
        Me.Label343.Text = "36""  H"
        Me.Label344.AutoSize = True
        Me.Label344.BackColor = System.Drawing.Color.Transparent
        Me.Label344.Location = New System.Drawing.Point(190, 183)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(39, 15)
        Me.Label344.TabIndex = 96
        Me.Label344.Text = "45""  H"
        Me.TabPage92.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage92.Controls.Add(Me.ex_Monolithic_ACW10)
        Me.TabPage92.Controls.Add(Me.ex_Monolithic_ACW12)
        Me.TabPage92.Controls.Add(Me.Label440)
        Me.TabPage92.Controls.Add(Me.Label442)
        Me.TabPage92.Location = New System.Drawing.Point(4, 24)
        Me.TabPage92.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage92.Name = "TabPage92"
        Me.TabPage92.Size = New System.Drawing.Size(306, 443)
        Me.TabPage92.TabIndex = 1
        Me.TabPage92.Text = "Corridor Width - KEUAC"
        Me.TabPage92.UseVisualStyleBackColor = True

    End Sub

End Class
