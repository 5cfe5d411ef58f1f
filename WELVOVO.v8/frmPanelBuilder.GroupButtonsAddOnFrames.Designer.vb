Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        TabG_2.Location = New System.Drawing.Point(1425, 494)
        TabG_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_2.Name = "TabG_2"
        TabG_2.Size = New System.Drawing.Size(70, 37)
        TabG_2.TabIndex = 44
        TabG_2.Tag = "2"
        ToolTip.SetToolTip(TabG_2, "Accessory  Element (KEL)")
        TabG_2.UseVisualStyleBackColor = True
        TabG_2.Visible = False
        '
        'TabG_1
        '
        TabG_1.Appearance = System.Windows.Forms.Appearance.Button
        TabG_1.BackgroundImage = CType(resources.GetObject("TabG_1.BackgroundImage"), System.Drawing.Image)
        TabG_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_1.FlatAppearance.BorderSize = 2
        TabG_1.Location = New System.Drawing.Point(406, 2)
        TabG_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_1.Name = "TabG_1"
        TabG_1.Size = New System.Drawing.Size(70, 37)
        TabG_1.TabIndex = 3
        TabG_1.Tag = "1"
        ToolTip.SetToolTip(TabG_1, "Acoustic Elements - KESS,  KESC, KESFS,KESFC, KECS,KECC, KEUSS, KEUC, VKEC")
        TabG_1.UseVisualStyleBackColor = True
        '
        'TabG_6
        '
        TabG_6.Appearance = System.Windows.Forms.Appearance.Button
        TabG_6.BackColor = System.Drawing.SystemColors.Control
        TabG_6.BackgroundImage = CType(resources.GetObject("TabG_6.BackgroundImage"), System.Drawing.Image)
        TabG_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_6.FlatAppearance.BorderSize = 2
        TabG_6.Location = New System.Drawing.Point(721, 304)
        TabG_6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_6.Name = "TabG_6"
        TabG_6.Size = New System.Drawing.Size(38, 89)
        TabG_6.TabIndex = 31
        TabG_6.Tag = "6"
        ToolTip.SetToolTip(TabG_6, "Panel Add-On - KPOW, KPOF, KPOBW, KPOBF")
        TabG_6.UseVisualStyleBackColor = False
        '
        'TabG_5
        '
        TabG_5.Appearance = System.Windows.Forms.Appearance.Button
        TabG_5.BackColor = System.Drawing.SystemColors.Control
        TabG_5.BackgroundImage = CType(resources.GetObject("TabG_5.BackgroundImage"), System.Drawing.Image)
        TabG_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_5.FlatAppearance.BorderSize = 2
        TabG_5.Location = New System.Drawing.Point(721, 110)
        TabG_5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_5.Name = "TabG_5"
        TabG_5.Size = New System.Drawing.Size(38, 89)
        TabG_5.TabIndex = 14
        TabG_5.Tag = "5"
        ToolTip.SetToolTip(TabG_5, "Panel Frames - KP_T, KP_S, KP_C, KP_L")
        TabG_5.UseVisualStyleBackColor = False
        '
        'TabG_17
        '
        TabG_17.Appearance = System.Windows.Forms.Appearance.Button
        TabG_17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_17.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_17.FlatAppearance.BorderSize = 2
        TabG_17.Image = CType(resources.GetObject("TabG_17.Image"), System.Drawing.Image)
        TabG_17.Location = New System.Drawing.Point(1354, 494)
        TabG_17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_17.Name = "TabG_17"
        TabG_17.Size = New System.Drawing.Size(70, 37)
        TabG_17.TabIndex = 11
        TabG_17.Tag = "17"
        ToolTip.SetToolTip(TabG_17, "Metal Element - Floor Flush")
        TabG_17.UseVisualStyleBackColor = True
        TabG_17.Visible = False
        '
        'TabG_0
        '
        TabG_0.Appearance = System.Windows.Forms.Appearance.Button
        TabG_0.BackgroundImage = CType(resources.GetObject("TabG_0.BackgroundImage"), System.Drawing.Image)
        TabG_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_0.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_0.FlatAppearance.BorderSize = 2
        TabG_0.Location = New System.Drawing.Point(1495, 494)
        TabG_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_0.Name = "TabG_0"
        TabG_0.Size = New System.Drawing.Size(70, 37)
        TabG_0.TabIndex = 10
        TabG_0.Tag = "0"
        ToolTip.SetToolTip(TabG_0, "Architectural Elements - Floor-Flush (KERFS, KERFC)")
        TabG_0.UseVisualStyleBackColor = True
        TabG_0.Visible = False
        '
        'TabG_10
        '
        TabG_10.Appearance = System.Windows.Forms.Appearance.Button
        TabG_10.BackgroundImage = CType(resources.GetObject("TabG_10.BackgroundImage"), System.Drawing.Image)
        TabG_10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_10.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_10.FlatAppearance.BorderSize = 2
        TabG_10.Location = New System.Drawing.Point(687, 2)
        TabG_10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_10.Name = "TabG_10"
        TabG_10.Size = New System.Drawing.Size(70, 37)
        TabG_10.TabIndex = 10
        TabG_10.Tag = "10"
        ToolTip.SetToolTip(TabG_10, "Laminate Element - KEAS, KEAC, KEAFS, KEAFC, KEAPS, KEAPC, KEADFS, KEADFC, KEUA" &
        "S, KEUAC")
        TabG_10.UseVisualStyleBackColor = True
        '
        'TabG_8
        '
        TabG_8.Appearance = System.Windows.Forms.Appearance.Button
        TabG_8.BackgroundImage = CType(resources.GetObject("TabG_8.BackgroundImage"), System.Drawing.Image)
        TabG_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_8.FlatAppearance.BorderSize = 2
        TabG_8.Location = New System.Drawing.Point(617, 39)
        TabG_8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_8.Name = "TabG_8"
        TabG_8.Size = New System.Drawing.Size(70, 37)
        TabG_8.TabIndex = 5
        TabG_8.Tag = "8"
        ToolTip.SetToolTip(TabG_8, "Architectural Glazed Elements - KEGS, KEGW, KEGCW, KEGDS,KEGDW, KEGDCW")
        TabG_8.UseVisualStyleBackColor = True
        '
        'TabG_3
        '
        TabG_3.Appearance = System.Windows.Forms.Appearance.Button
        TabG_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_3.FlatAppearance.BorderSize = 2
        TabG_3.Image = CType(resources.GetObject("TabG_3.Image"), System.Drawing.Image)
        TabG_3.Location = New System.Drawing.Point(476, 39)
        TabG_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_3.Name = "TabG_3"
        TabG_3.Size = New System.Drawing.Size(70, 37)
        TabG_3.TabIndex = 4
        TabG_3.Tag = "3"
        ToolTip.SetToolTip(TabG_3, "Whiteboard Elements - KEWNT,S, KEWNTC, KEWNNC, KEWNNS")
        TabG_3.UseVisualStyleBackColor = True
        '
        'TabG_12
        '
        TabG_12.Appearance = System.Windows.Forms.Appearance.Button
        TabG_12.BackgroundImage = CType(resources.GetObject("TabG_12.BackgroundImage"), System.Drawing.Image)
        TabG_12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabG_12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        TabG_12.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        TabG_12.FlatAppearance.BorderSize = 2
        TabG_12.Location = New System.Drawing.Point(1284, 494)
        TabG_12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        TabG_12.Name = "TabG_12"
        TabG_12.Size = New System.Drawing.Size(70, 37)
        TabG_12.TabIndex = 46
        TabG_12.Tag = "12"
        ToolTip.SetToolTip(TabG_12, "Power Elements (KEC, KEE, KEED, VKEC)")
        TabG_12.UseVisualStyleBackColor = True
        TabG_12.Visible = False
        '
        'KPO
        '
        KPO.AutoScroll = True
        KPO.BackColor = System.Drawing.Color.White
        KPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        KPO.Controls.Add(Label278)
        KPO.Controls.Add(pnlAddOn)
        KPO.Location = New System.Drawing.Point(4, 24)
        KPO.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        KPO.Name = "KPO"
        KPO.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        KPO.Size = New System.Drawing.Size(306, 473)
        KPO.TabIndex = 0
        KPO.Text = "KPOW, KPOF"
        ToolTip.SetToolTip(KPO, "Panel Add-On")
        KPO.UseVisualStyleBackColor = True
        '
        'Label278
        '
        Label278.AutoSize = True
        Label278.Location = New System.Drawing.Point(112, 25)
        Label278.Name = "Label278"
        Label278.Size = New System.Drawing.Size(82, 15)
        Label278.TabIndex = 35
        Label278.Text = "Panel Add-On"
        '
        'pnlAddOn
        '
        pnlAddOn.BackColor = System.Drawing.Color.Transparent
        pnlAddOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlAddOn.Controls.Add(Label323)
        pnlAddOn.Controls.Add(Label322)
        pnlAddOn.Controls.Add(Ex_AddFrame_10)
        pnlAddOn.Controls.Add(lblAddOnNumber10)
        pnlAddOn.Controls.Add(Label163)
        pnlAddOn.Controls.Add(Ex_AddFrame_11)
        pnlAddOn.Controls.Add(Label49)
        pnlAddOn.Controls.Add(lblAddOnNumber11)
        pnlAddOn.Controls.Add(Label250)
        pnlAddOn.Controls.Add(lblAddOnNumber4)
        pnlAddOn.Controls.Add(Ex_AddFrame_4)
        pnlAddOn.Controls.Add(Label10)
        pnlAddOn.Controls.Add(Label6)
        pnlAddOn.Controls.Add(Label5)
        pnlAddOn.Controls.Add(lblAddOnNumber3)
        pnlAddOn.Controls.Add(lblAddOnNumber5)
        pnlAddOn.Controls.Add(Ex_AddFrame_5)
        pnlAddOn.Controls.Add(Label139)
        pnlAddOn.Controls.Add(Label140)
        pnlAddOn.Controls.Add(Label137)
        pnlAddOn.Controls.Add(Label138)
        pnlAddOn.Controls.Add(Label134)
        pnlAddOn.Controls.Add(Label133)
        pnlAddOn.Controls.Add(lblAddOnNumber1)
        pnlAddOn.Controls.Add(lblAddOnNumber0)
        pnlAddOn.Controls.Add(Label132)
        pnlAddOn.Controls.Add(Ex_AddFrame_2)
        pnlAddOn.Controls.Add(lblAddOnNumber2)
        pnlAddOn.Controls.Add(Ex_AddFrame_3)
        pnlAddOn.Controls.Add(Ex_AddFrame_0)
        pnlAddOn.Controls.Add(Ex_AddFrame_1)
        pnlAddOn.Location = New System.Drawing.Point(6, 64)
        pnlAddOn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        pnlAddOn.Name = "pnlAddOn"
        pnlAddOn.Size = New System.Drawing.Size(288, 393)
        pnlAddOn.TabIndex = 49
        '
        'Label323
        '
        Label323.AutoSize = True
        Label323.Location = New System.Drawing.Point(220, 30)
        Label323.Name = "Label323"
        Label323.Size = New System.Drawing.Size(36, 15)
        Label323.TabIndex = 42
        Label323.Text = "KPOF"
        '
        'Label322
        '
        Label322.AutoSize = True
        Label322.Location = New System.Drawing.Point(105, 30)
        Label322.Name = "Label322"
        Label322.Size = New System.Drawing.Size(41, 15)
        Label322.TabIndex = 41
        Label322.Text = "KPOW"
        '
        'Ex_AddFrame_10
        '
        Ex_AddFrame_10.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_10.Image = CType(resources.GetObject("Ex_AddFrame_10.Image"), System.Drawing.Image)
        Ex_AddFrame_10.Location = New System.Drawing.Point(97, 94)
        Ex_AddFrame_10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_10.Name = "Ex_AddFrame_10"
        Ex_AddFrame_10.Size = New System.Drawing.Size(60, 16)
        Ex_AddFrame_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_10.TabIndex = 35
        Ex_AddFrame_10.TabStop = False
        Ex_AddFrame_10.Tag = "10"
        '
        'lblAddOnNumber10
        '
        lblAddOnNumber10.AutoSize = True
        lblAddOnNumber10.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber10.Location = New System.Drawing.Point(121, 73)
        lblAddOnNumber10.Name = "lblAddOnNumber10"
        lblAddOnNumber10.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber10.TabIndex = 39
        lblAddOnNumber10.Tag = "10"
        lblAddOnNumber10.Text = "0"
        '
        'Label163
        '
        Label163.BackColor = System.Drawing.Color.Silver
        Label163.Location = New System.Drawing.Point(1, 119)
        Label163.Name = "Label163"
        Label163.Size = New System.Drawing.Size(288, 2)
        Label163.TabIndex = 40
        '
        'Ex_AddFrame_11
        '
        Ex_AddFrame_11.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_11.Image = CType(resources.GetObject("Ex_AddFrame_11.Image"), System.Drawing.Image)
        Ex_AddFrame_11.Location = New System.Drawing.Point(210, 94)
        Ex_AddFrame_11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_11.Name = "Ex_AddFrame_11"
        Ex_AddFrame_11.Size = New System.Drawing.Size(60, 16)
        Ex_AddFrame_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_11.TabIndex = 38
        Ex_AddFrame_11.TabStop = False
        Ex_AddFrame_11.Tag = "11"
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Location = New System.Drawing.Point(22, 94)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(33, 15)
        Label49.TabIndex = 37
        Label49.Text = "9""  H"
        '
        'lblAddOnNumber11
        '
        lblAddOnNumber11.AutoSize = True
        lblAddOnNumber11.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber11.Location = New System.Drawing.Point(234, 73)
        lblAddOnNumber11.Name = "lblAddOnNumber11"
        lblAddOnNumber11.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber11.TabIndex = 36
        lblAddOnNumber11.Tag = "11"
        lblAddOnNumber11.Text = "0"
        '
        'Label250
        '
        Label250.AutoSize = True
        Label250.Location = New System.Drawing.Point(20, 14)
        Label250.Name = "Label250"
        Label250.Size = New System.Drawing.Size(43, 15)
        Label250.TabIndex = 34
        Label250.Text = "Height"
        '
        'lblAddOnNumber4
        '
        lblAddOnNumber4.AutoSize = True
        lblAddOnNumber4.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber4.Location = New System.Drawing.Point(121, 215)
        lblAddOnNumber4.Name = "lblAddOnNumber4"
        lblAddOnNumber4.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber4.TabIndex = 33
        lblAddOnNumber4.Tag = "4"
        lblAddOnNumber4.Text = "0"
        '
        'Ex_AddFrame_4
        '
        Ex_AddFrame_4.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_4.Location = New System.Drawing.Point(97, 236)
        Ex_AddFrame_4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_4.Name = "Ex_AddFrame_4"
        Ex_AddFrame_4.Size = New System.Drawing.Size(60, 44)
        Ex_AddFrame_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_4.TabIndex = 32
        Ex_AddFrame_4.TabStop = False
        Ex_AddFrame_4.Tag = "4"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(196, 14)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(92, 15)
        Label10.TabIndex = 31
        Label10.Text = "Non-Symmetric"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(95, 14)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(67, 15)
        Label6.TabIndex = 30
        Label6.Text = "Symmetric "
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(22, 330)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(39, 15)
        Label5.TabIndex = 29
        Label5.Text = "30""  H"
        '
        'lblAddOnNumber3
        '
        lblAddOnNumber3.AutoSize = True
        lblAddOnNumber3.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber3.Location = New System.Drawing.Point(121, 135)
        lblAddOnNumber3.Name = "lblAddOnNumber3"
        lblAddOnNumber3.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber3.TabIndex = 28
        lblAddOnNumber3.Tag = "3"
        lblAddOnNumber3.Text = "0"
        '
        'lblAddOnNumber5
        '
        lblAddOnNumber5.AutoSize = True
        lblAddOnNumber5.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber5.Location = New System.Drawing.Point(121, 308)
        lblAddOnNumber5.Name = "lblAddOnNumber5"
        lblAddOnNumber5.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber5.TabIndex = 27
        lblAddOnNumber5.Tag = "5"
        lblAddOnNumber5.Text = "0"
        '
        'Ex_AddFrame_5
        '
        Ex_AddFrame_5.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_5.Location = New System.Drawing.Point(97, 329)
        Ex_AddFrame_5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_5.Name = "Ex_AddFrame_5"
        Ex_AddFrame_5.Size = New System.Drawing.Size(60, 57)
        Ex_AddFrame_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_5.TabIndex = 25
        Ex_AddFrame_5.TabStop = False
        Ex_AddFrame_5.Tag = "5"
        '
        'Label139
        '
        Label139.AutoSize = True
        Label139.Location = New System.Drawing.Point(22, 250)
        Label139.Name = "Label139"
        Label139.Size = New System.Drawing.Size(39, 15)
        Label139.TabIndex = 20
        Label139.Text = "24""  H"
        '
        'Label140
        '
        Label140.AutoSize = True
        Label140.Location = New System.Drawing.Point(18, 160)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(39, 15)
        Label140.TabIndex = 19
        Label140.Text = "15""  H"
        '
        'Label137
        '
        Label137.BackColor = System.Drawing.Color.Silver
        Label137.Location = New System.Drawing.Point(182, 0)
        Label137.Name = "Label137"
        Label137.Size = New System.Drawing.Size(1, 388)
        Label137.TabIndex = 18
        '
        'Label138
        '
        Label138.BackColor = System.Drawing.Color.Silver
        Label138.Location = New System.Drawing.Point(76, 0)
        Label138.Name = "Label138"
        Label138.Size = New System.Drawing.Size(1, 388)
        Label138.TabIndex = 17
        '
        'Label134
        '
        Label134.BackColor = System.Drawing.Color.Silver
        Label134.Location = New System.Drawing.Point(1, 295)
        Label134.Name = "Label134"
        Label134.Size = New System.Drawing.Size(288, 2)
        Label134.TabIndex = 14
        '
        'Label133
        '
        Label133.BackColor = System.Drawing.Color.Silver
        Label133.Location = New System.Drawing.Point(3, 199)
        Label133.Name = "Label133"
        Label133.Size = New System.Drawing.Size(288, 2)
        Label133.TabIndex = 13
        '
        'lblAddOnNumber1
        '
        lblAddOnNumber1.AutoSize = True
        lblAddOnNumber1.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber1.Location = New System.Drawing.Point(234, 215)
        lblAddOnNumber1.Name = "lblAddOnNumber1"
        lblAddOnNumber1.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber1.TabIndex = 5
        lblAddOnNumber1.Tag = "1"
        lblAddOnNumber1.Text = "0"
        '
        'lblAddOnNumber0
        '
        lblAddOnNumber0.AutoSize = True
        lblAddOnNumber0.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber0.Location = New System.Drawing.Point(234, 135)
        lblAddOnNumber0.Name = "lblAddOnNumber0"
        lblAddOnNumber0.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber0.TabIndex = 4
        lblAddOnNumber0.Tag = "0"
        lblAddOnNumber0.Text = "0"
        '
        'Label132
        '
        Label132.BackColor = System.Drawing.Color.Silver
        Label132.Location = New System.Drawing.Point(0, 66)
        Label132.Name = "Label132"
        Label132.Size = New System.Drawing.Size(288, 2)
        Label132.TabIndex = 12
        '
        'Ex_AddFrame_2
        '
        Ex_AddFrame_2.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_2.Location = New System.Drawing.Point(210, 329)
        Ex_AddFrame_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_2.Name = "Ex_AddFrame_2"
        Ex_AddFrame_2.Size = New System.Drawing.Size(60, 57)
        Ex_AddFrame_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_2.TabIndex = 1
        Ex_AddFrame_2.TabStop = False
        Ex_AddFrame_2.Tag = "2"
        '
        'lblAddOnNumber2
        '
        lblAddOnNumber2.AutoSize = True
        lblAddOnNumber2.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber2.Location = New System.Drawing.Point(234, 308)
        lblAddOnNumber2.Name = "lblAddOnNumber2"
        lblAddOnNumber2.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber2.TabIndex = 3
        lblAddOnNumber2.Tag = "2"
        lblAddOnNumber2.Text = "0"
        '
        'Ex_AddFrame_3
        '
        Ex_AddFrame_3.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_3.Location = New System.Drawing.Point(97, 156)
        Ex_AddFrame_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_3.Name = "Ex_AddFrame_3"
        Ex_AddFrame_3.Size = New System.Drawing.Size(60, 32)
        Ex_AddFrame_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_3.TabIndex = 0
        Ex_AddFrame_3.TabStop = False
        Ex_AddFrame_3.Tag = "3"
        '
        'Ex_AddFrame_0
        '
        Ex_AddFrame_0.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_0.Location = New System.Drawing.Point(210, 156)
        Ex_AddFrame_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_0.Name = "Ex_AddFrame_0"
        Ex_AddFrame_0.Size = New System.Drawing.Size(60, 32)
        Ex_AddFrame_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_0.TabIndex = 23
        Ex_AddFrame_0.TabStop = False
        Ex_AddFrame_0.Tag = "0"
        '
        'Ex_AddFrame_1
        '
        Ex_AddFrame_1.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_1.Location = New System.Drawing.Point(210, 236)
        Ex_AddFrame_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_1.Name = "Ex_AddFrame_1"
        Ex_AddFrame_1.Size = New System.Drawing.Size(60, 44)
        Ex_AddFrame_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_1.TabIndex = 24
        Ex_AddFrame_1.TabStop = False
        Ex_AddFrame_1.Tag = "1"
        '
        'KPOB
        '
        KPOB.BackColor = System.Drawing.Color.White
        KPOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        KPOB.Controls.Add(Label279)
        KPOB.Controls.Add(Panel1)
        KPOB.Location = New System.Drawing.Point(4, 24)
        KPOB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        KPOB.Name = "KPOB"
        KPOB.Size = New System.Drawing.Size(306, 473)
        KPOB.TabIndex = 1
        KPOB.Text = "KPOBW, KPOBF"
        ToolTip.SetToolTip(KPOB, "Panel Add-On to KP_30""")
        '
        'Label279
        '
        Label279.AutoSize = True
        Label279.Location = New System.Drawing.Point(86, 25)
        Label279.Name = "Label279"
        Label279.Size = New System.Drawing.Size(130, 15)
        Label279.TabIndex = 51
        Label279.Text = "Panel Add-On to KP_30"
        '
        'Panel1
        '
        Panel1.BackColor = System.Drawing.Color.Transparent
        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel1.Controls.Add(Label346)
        Panel1.Controls.Add(Label324)
        Panel1.Controls.Add(Ex_AddFrame_7)
        Panel1.Controls.Add(Label251)
        Panel1.Controls.Add(lblAddOnNumber7)
        Panel1.Controls.Add(Label253)
        Panel1.Controls.Add(Label254)
        Panel1.Controls.Add(lblAddOnNumber6)
        Panel1.Controls.Add(Ex_AddFrame_9)
        Panel1.Controls.Add(Ex_AddFrame_8)
        Panel1.Controls.Add(Label258)
        Panel1.Controls.Add(Label259)
        Panel1.Controls.Add(Label260)
        Panel1.Controls.Add(Label261)
        Panel1.Controls.Add(Label262)
        Panel1.Controls.Add(Label263)
        Panel1.Controls.Add(lblAddOnNumber9)
        Panel1.Controls.Add(lblAddOnNumber8)
        Panel1.Controls.Add(Label266)
        Panel1.Controls.Add(Ex_AddFrame_6)
        Panel1.Location = New System.Drawing.Point(6, 64)
        Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(288, 393)
        Panel1.TabIndex = 50
        '
        'Label346
        '
        Label346.AutoSize = True
        Label346.Location = New System.Drawing.Point(214, 30)
        Label346.Name = "Label346"
        Label346.Size = New System.Drawing.Size(43, 15)
        Label346.TabIndex = 36
        Label346.Text = "KPOBF"
        '
        'Label324
        '
        Label324.AutoSize = True
        Label324.Location = New System.Drawing.Point(99, 30)
        Label324.Name = "Label324"
        Label324.Size = New System.Drawing.Size(48, 15)
        Label324.TabIndex = 35
        Label324.Text = "KPOBW"
        '
        'Ex_AddFrame_7
        '
        Ex_AddFrame_7.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_7.Image = CType(resources.GetObject("Ex_AddFrame_7.Image"), System.Drawing.Image)
        Ex_AddFrame_7.Location = New System.Drawing.Point(96, 187)
        Ex_AddFrame_7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_7.Name = "Ex_AddFrame_7"
        Ex_AddFrame_7.Size = New System.Drawing.Size(60, 41)
        Ex_AddFrame_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_7.TabIndex = 32
        Ex_AddFrame_7.TabStop = False
        Ex_AddFrame_7.Tag = "7"
        '
        'Label251
        '
        Label251.AutoSize = True
        Label251.Location = New System.Drawing.Point(20, 14)
        Label251.Name = "Label251"
        Label251.Size = New System.Drawing.Size(43, 15)
        Label251.TabIndex = 34
        Label251.Text = "Height"
        '
        'lblAddOnNumber7
        '
        lblAddOnNumber7.AutoSize = True
        lblAddOnNumber7.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber7.Location = New System.Drawing.Point(119, 166)
        lblAddOnNumber7.Name = "lblAddOnNumber7"
        lblAddOnNumber7.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber7.TabIndex = 33
        lblAddOnNumber7.Tag = "7"
        lblAddOnNumber7.Text = "0"
        '
        'Label253
        '
        Label253.AutoSize = True
        Label253.Location = New System.Drawing.Point(195, 14)
        Label253.Name = "Label253"
        Label253.Size = New System.Drawing.Size(92, 15)
        Label253.TabIndex = 31
        Label253.Text = "Non-Symmetric"
        '
        'Label254
        '
        Label254.AutoSize = True
        Label254.Location = New System.Drawing.Point(95, 14)
        Label254.Name = "Label254"
        Label254.Size = New System.Drawing.Size(64, 15)
        Label254.TabIndex = 30
        Label254.Text = "Symmetric"
        '
        'lblAddOnNumber6
        '
        lblAddOnNumber6.AutoSize = True
        lblAddOnNumber6.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber6.Location = New System.Drawing.Point(119, 82)
        lblAddOnNumber6.Name = "lblAddOnNumber6"
        lblAddOnNumber6.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber6.TabIndex = 28
        lblAddOnNumber6.Tag = "6"
        lblAddOnNumber6.Text = "0"
        '
        'Ex_AddFrame_9
        '
        Ex_AddFrame_9.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_9.Image = CType(resources.GetObject("Ex_AddFrame_9.Image"), System.Drawing.Image)
        Ex_AddFrame_9.Location = New System.Drawing.Point(209, 187)
        Ex_AddFrame_9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_9.Name = "Ex_AddFrame_9"
        Ex_AddFrame_9.Size = New System.Drawing.Size(60, 41)
        Ex_AddFrame_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_9.TabIndex = 24
        Ex_AddFrame_9.TabStop = False
        Ex_AddFrame_9.Tag = "9"
        '
        'Ex_AddFrame_8
        '
        Ex_AddFrame_8.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_8.Image = CType(resources.GetObject("Ex_AddFrame_8.Image"), System.Drawing.Image)
        Ex_AddFrame_8.Location = New System.Drawing.Point(209, 103)
        Ex_AddFrame_8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_8.Name = "Ex_AddFrame_8"
        Ex_AddFrame_8.Size = New System.Drawing.Size(60, 28)
        Ex_AddFrame_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_8.TabIndex = 23
        Ex_AddFrame_8.TabStop = False
        Ex_AddFrame_8.Tag = "8"
        '
        'Label258
        '
        Label258.AutoSize = True
        Label258.Location = New System.Drawing.Point(20, 187)
        Label258.Name = "Label258"
        Label258.Size = New System.Drawing.Size(39, 15)
        Label258.TabIndex = 20
        Label258.Text = "21""  H"
        '
        'Label259
        '
        Label259.AutoSize = True
        Label259.Location = New System.Drawing.Point(20, 103)
        Label259.Name = "Label259"
        Label259.Size = New System.Drawing.Size(39, 15)
        Label259.TabIndex = 19
        Label259.Text = "12""  H"
        '
        'Label260
        '
        Label260.BackColor = System.Drawing.Color.Silver
        Label260.Location = New System.Drawing.Point(182, 0)
        Label260.Name = "Label260"
        Label260.Size = New System.Drawing.Size(1, 388)
        Label260.TabIndex = 18
        '
        'Label261
        '
        Label261.BackColor = System.Drawing.Color.Silver
        Label261.Location = New System.Drawing.Point(76, 0)
        Label261.Name = "Label261"
        Label261.Size = New System.Drawing.Size(1, 388)
        Label261.TabIndex = 17
        '
        'Label262
        '
        Label262.BackColor = System.Drawing.Color.Silver
        Label262.Location = New System.Drawing.Point(0, 246)
        Label262.Name = "Label262"
        Label262.Size = New System.Drawing.Size(288, 2)
        Label262.TabIndex = 14
        '
        'Label263
        '
        Label263.BackColor = System.Drawing.Color.Silver
        Label263.Location = New System.Drawing.Point(0, 156)
        Label263.Name = "Label263"
        Label263.Size = New System.Drawing.Size(288, 2)
        Label263.TabIndex = 13
        '
        'lblAddOnNumber9
        '
        lblAddOnNumber9.AutoSize = True
        lblAddOnNumber9.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber9.Location = New System.Drawing.Point(233, 166)
        lblAddOnNumber9.Name = "lblAddOnNumber9"
        lblAddOnNumber9.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber9.TabIndex = 5
        lblAddOnNumber9.Tag = "9"
        lblAddOnNumber9.Text = "0"
        '
        'lblAddOnNumber8
        '
        lblAddOnNumber8.AutoSize = True
        lblAddOnNumber8.ForeColor = System.Drawing.Color.Fuchsia
        lblAddOnNumber8.Location = New System.Drawing.Point(233, 82)
        lblAddOnNumber8.Name = "lblAddOnNumber8"
        lblAddOnNumber8.Size = New System.Drawing.Size(13, 15)
        lblAddOnNumber8.TabIndex = 4
        lblAddOnNumber8.Tag = "8"
        lblAddOnNumber8.Text = "0"
        '
        'Label266
        '
        Label266.BackColor = System.Drawing.Color.Silver
        Label266.Location = New System.Drawing.Point(0, 66)
        Label266.Name = "Label266"
        Label266.Size = New System.Drawing.Size(288, 2)
        Label266.TabIndex = 12
        '
        'Ex_AddFrame_6
        '
        Ex_AddFrame_6.Cursor = System.Windows.Forms.Cursors.Hand
        Ex_AddFrame_6.Image = CType(resources.GetObject("Ex_AddFrame_6.Image"), System.Drawing.Image)
        Ex_AddFrame_6.Location = New System.Drawing.Point(96, 103)
        Ex_AddFrame_6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_AddFrame_6.Name = "Ex_AddFrame_6"
        Ex_AddFrame_6.Size = New System.Drawing.Size(60, 28)
        Ex_AddFrame_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Ex_AddFrame_6.TabIndex = 0
        Ex_AddFrame_6.TabStop = False
        Ex_AddFrame_6.Tag = "6"
        '
        'Ex_Wood_FloorFlush7
        '
        Ex_Wood_FloorFlush7.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush7.Image = CType(resources.GetObject("Ex_Wood_FloorFlush7.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush7.Location = New System.Drawing.Point(150, 11)
        Ex_Wood_FloorFlush7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush7.Name = "Ex_Wood_FloorFlush7"
        Ex_Wood_FloorFlush7.Size = New System.Drawing.Size(115, 88)
        Ex_Wood_FloorFlush7.TabIndex = 76
        Ex_Wood_FloorFlush7.TabStop = False
        Ex_Wood_FloorFlush7.Tag = "7"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush7, "KEWFS")
        '
        'Ex_Wood_FloorFlush14
        '
        Ex_Wood_FloorFlush14.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush14.Image = CType(resources.GetObject("Ex_Wood_FloorFlush14.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush14.Location = New System.Drawing.Point(289, 11)
        Ex_Wood_FloorFlush14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush14.Name = "Ex_Wood_FloorFlush14"
        Ex_Wood_FloorFlush14.Size = New System.Drawing.Size(115, 150)
        Ex_Wood_FloorFlush14.TabIndex = 78
        Ex_Wood_FloorFlush14.TabStop = False
        Ex_Wood_FloorFlush14.Tag = "14"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush14, "KEWFS")
        '
        'Ex_Wood_FloorFlush11
        '
        Ex_Wood_FloorFlush11.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush11.Image = CType(resources.GetObject("Ex_Wood_FloorFlush11.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush11.Location = New System.Drawing.Point(150, 203)
        Ex_Wood_FloorFlush11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush11.Name = "Ex_Wood_FloorFlush11"
        Ex_Wood_FloorFlush11.Size = New System.Drawing.Size(115, 123)
        Ex_Wood_FloorFlush11.TabIndex = 72
        Ex_Wood_FloorFlush11.TabStop = False
        Ex_Wood_FloorFlush11.Tag = "11"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush11, "KEWFS")
        '
        'Ex_Wood_FloorFlush9
        '
        Ex_Wood_FloorFlush9.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush9.Image = CType(resources.GetObject("Ex_Wood_FloorFlush9.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush9.Location = New System.Drawing.Point(10, 220)
        Ex_Wood_FloorFlush9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush9.Name = "Ex_Wood_FloorFlush9"
        Ex_Wood_FloorFlush9.Size = New System.Drawing.Size(115, 106)
        Ex_Wood_FloorFlush9.TabIndex = 71
        Ex_Wood_FloorFlush9.TabStop = False
        Ex_Wood_FloorFlush9.Tag = "9"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush9, "KEWFS")
        '
        'Ex_Wood_FloorFlush4
        '
        Ex_Wood_FloorFlush4.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush4.Image = CType(resources.GetObject("Ex_Wood_FloorFlush4.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush4.Location = New System.Drawing.Point(10, 11)
        Ex_Wood_FloorFlush4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush4.Name = "Ex_Wood_FloorFlush4"
        Ex_Wood_FloorFlush4.Size = New System.Drawing.Size(115, 60)
        Ex_Wood_FloorFlush4.TabIndex = 70
        Ex_Wood_FloorFlush4.TabStop = False
        Ex_Wood_FloorFlush4.Tag = "4"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush4, "KEWFS")
        '
        'Ex_Wood_FloorFlush_C7
        '
        Ex_Wood_FloorFlush_C7.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush_C7.BackgroundImage = CType(resources.GetObject("Ex_Wood_FloorFlush_C7.BackgroundImage"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush_C7.Image = CType(resources.GetObject("Ex_Wood_FloorFlush_C7.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C7.Location = New System.Drawing.Point(150, 11)
        Ex_Wood_FloorFlush_C7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush_C7.Name = "Ex_Wood_FloorFlush_C7"
        Ex_Wood_FloorFlush_C7.Size = New System.Drawing.Size(115, 88)
        Ex_Wood_FloorFlush_C7.TabIndex = 87
        Ex_Wood_FloorFlush_C7.TabStop = False
        Ex_Wood_FloorFlush_C7.Tag = "7"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush_C7, "KEWFC")
        '
        'Ex_Wood_FloorFlush_C14
        '
        Ex_Wood_FloorFlush_C14.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush_C14.BackgroundImage = CType(resources.GetObject("Ex_Wood_FloorFlush_C14.BackgroundImage"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush_C14.Image = CType(resources.GetObject("Ex_Wood_FloorFlush_C14.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C14.Location = New System.Drawing.Point(289, 11)
        Ex_Wood_FloorFlush_C14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush_C14.Name = "Ex_Wood_FloorFlush_C14"
        Ex_Wood_FloorFlush_C14.Size = New System.Drawing.Size(115, 150)
        Ex_Wood_FloorFlush_C14.TabIndex = 89
        Ex_Wood_FloorFlush_C14.TabStop = False
        Ex_Wood_FloorFlush_C14.Tag = "14"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush_C14, "KEWFC")
        '
        'Ex_Wood_FloorFlush_C11
        '
        Ex_Wood_FloorFlush_C11.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush_C11.BackgroundImage = CType(resources.GetObject("Ex_Wood_FloorFlush_C11.BackgroundImage"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush_C11.Image = CType(resources.GetObject("Ex_Wood_FloorFlush_C11.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C11.Location = New System.Drawing.Point(150, 203)
        Ex_Wood_FloorFlush_C11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush_C11.Name = "Ex_Wood_FloorFlush_C11"
        Ex_Wood_FloorFlush_C11.Size = New System.Drawing.Size(115, 123)
        Ex_Wood_FloorFlush_C11.TabIndex = 83
        Ex_Wood_FloorFlush_C11.TabStop = False
        Ex_Wood_FloorFlush_C11.Tag = "11"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush_C11, "KEWFC")
        '
        'Ex_Wood_FloorFlush_C9
        '
        Ex_Wood_FloorFlush_C9.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush_C9.BackgroundImage = CType(resources.GetObject("Ex_Wood_FloorFlush_C9.BackgroundImage"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush_C9.Image = CType(resources.GetObject("Ex_Wood_FloorFlush_C9.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C9.Location = New System.Drawing.Point(10, 220)
        Ex_Wood_FloorFlush_C9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Ex_Wood_FloorFlush_C9.Name = "Ex_Wood_FloorFlush_C9"
        Ex_Wood_FloorFlush_C9.Size = New System.Drawing.Size(115, 106)
        Ex_Wood_FloorFlush_C9.TabIndex = 82
        Ex_Wood_FloorFlush_C9.TabStop = False
        Ex_Wood_FloorFlush_C9.Tag = "9"
        ToolTip.SetToolTip(Ex_Wood_FloorFlush_C9, "KEWFC")
        '
        'Ex_Wood_FloorFlush_C4
        '
        Ex_Wood_FloorFlush_C4.BackColor = System.Drawing.Color.Silver
        Ex_Wood_FloorFlush_C4.BackgroundImage = CType(resources.GetObject("Ex_Wood_FloorFlush_C4.BackgroundImage"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Wood_FloorFlush_C4.Image = CType(resources.GetObject("Ex_Wood_FloorFlush_C4.Image"), System.Drawing.Image)
        Ex_Wood_FloorFlush_C4.Location = New System.Drawing.Point(10, 11)
        Ex_Wood_FloorFlush_C4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    End Sub

End Class
