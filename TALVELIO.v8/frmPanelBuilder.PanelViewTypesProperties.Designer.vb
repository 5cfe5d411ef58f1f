Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        LabelTotalHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        LabelTotalHeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        LabelTotalHeight.Location = New System.Drawing.Point(3, 10)
        LabelTotalHeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        LabelTotalHeight.Name = "LabelTotalHeight"
        LabelTotalHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        LabelTotalHeight.Size = New System.Drawing.Size(68, 13)
        LabelTotalHeight.TabIndex = 29
        LabelTotalHeight.Text = "Total Height:"
        '
        'LabelStackHeight
        '
        LabelStackHeight.AutoSize = True
        LabelStackHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        LabelStackHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        LabelStackHeight.ForeColor = System.Drawing.Color.Black
        LabelStackHeight.Location = New System.Drawing.Point(237, 10)
        LabelStackHeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        LabelStackHeight.Name = "LabelStackHeight"
        LabelStackHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        LabelStackHeight.Size = New System.Drawing.Size(80, 13)
        LabelStackHeight.TabIndex = 28
        LabelStackHeight.Text = "Add-On Height:"
        '
        'pnlType
        '
        pnlType.BackColor = System.Drawing.Color.White
        pnlType.Controls.Add(outsidePic_0)
        pnlType.Controls.Add(OutsidePanel_1)
        pnlType.Controls.Add(OutsidePanel_raceway)
        pnlType.Controls.Add(InsidePanel_raceway)
        pnlType.Controls.Add(lblInside)
        pnlType.Controls.Add(InsidePanel_1)
        pnlType.Controls.Add(lblOutside)
        pnlType.Controls.Add(InsidePanel_0)
        pnlType.Controls.Add(OutsidePanel_0)
        pnlType.Controls.Add(lblPanelOut0)
        pnlType.Controls.Add(lblTopTrimText)
        pnlType.Controls.Add(lblToptrim)
        pnlType.Controls.Add(picTopTrimOption)
        pnlType.Location = New System.Drawing.Point(47, 105)
        pnlType.Margin = New System.Windows.Forms.Padding(4)
        pnlType.Name = "pnlType"
        pnlType.Size = New System.Drawing.Size(327, 425)
        pnlType.TabIndex = 183
        pnlType.Visible = False
        '
        'outsidePic_0
        '
        outsidePic_0.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        outsidePic_0.BackColor = System.Drawing.Color.Transparent
        outsidePic_0.ContextMenuStrip = mnuPopupPanel
        outsidePic_0.Location = New System.Drawing.Point(240, 410)
        outsidePic_0.Margin = New System.Windows.Forms.Padding(4)
        outsidePic_0.Name = "outsidePic_0"
        outsidePic_0.Size = New System.Drawing.Size(15, 14)
        outsidePic_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        outsidePic_0.TabIndex = 183
        outsidePic_0.TabStop = False
        outsidePic_0.Tag = "0"
        outsidePic_0.Visible = False
        '
        'OutsidePanel_1
        '
        OutsidePanel_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        OutsidePanel_1.BackColor = System.Drawing.Color.White
        OutsidePanel_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        OutsidePanel_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        OutsidePanel_1.ContextMenuStrip = mnuPopupPanel
        OutsidePanel_1.Controls.Add(outsidePic_1)
        OutsidePanel_1.Controls.Add(lblPanelOut1)
        OutsidePanel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        OutsidePanel_1.ForeColor = System.Drawing.SystemColors.WindowText
        OutsidePanel_1.Location = New System.Drawing.Point(1, 19)
        OutsidePanel_1.Margin = New System.Windows.Forms.Padding(4)
        OutsidePanel_1.Name = "OutsidePanel_1"
        OutsidePanel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        OutsidePanel_1.Size = New System.Drawing.Size(157, 58)
        OutsidePanel_1.TabIndex = 168
        OutsidePanel_1.Tag = "1"
        OutsidePanel_1.Visible = False
        '
        'outsidePic_1
        '
        outsidePic_1.Anchor = System.Windows.Forms.AnchorStyles.None
        outsidePic_1.BackColor = System.Drawing.Color.Transparent
        outsidePic_1.Location = New System.Drawing.Point(123, 21)
        outsidePic_1.Margin = New System.Windows.Forms.Padding(4)
        outsidePic_1.Name = "outsidePic_1"
        outsidePic_1.Size = New System.Drawing.Size(15, 14)
        outsidePic_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        outsidePic_1.TabIndex = 181
        outsidePic_1.TabStop = False
        outsidePic_1.Tag = "1"
        outsidePic_1.Visible = False
        '
        'lblPanelOut1
        '
        lblPanelOut1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        lblPanelOut1.BackColor = System.Drawing.Color.Transparent
        lblPanelOut1.ForeColor = System.Drawing.Color.DarkGray
        lblPanelOut1.Location = New System.Drawing.Point(4, 5)
        lblPanelOut1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblPanelOut1.Name = "lblPanelOut1"
        lblPanelOut1.Size = New System.Drawing.Size(145, 51)
        lblPanelOut1.TabIndex = 177
        lblPanelOut1.Tag = "1"
        lblPanelOut1.Text = "Add - On"
        lblPanelOut1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OutsidePanel_raceway
        '
        OutsidePanel_raceway.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        OutsidePanel_raceway.BackColor = System.Drawing.Color.White
        OutsidePanel_raceway.BackgroundImage = CType(resources.GetObject("OutsidePanel_raceway.BackgroundImage"), System.Drawing.Image)
        OutsidePanel_raceway.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        OutsidePanel_raceway.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        OutsidePanel_raceway.ForeColor = System.Drawing.SystemColors.WindowText
        OutsidePanel_raceway.Location = New System.Drawing.Point(1, 379)
        OutsidePanel_raceway.Margin = New System.Windows.Forms.Padding(4)
        OutsidePanel_raceway.Name = "OutsidePanel_raceway"
        OutsidePanel_raceway.RightToLeft = System.Windows.Forms.RightToLeft.No
        OutsidePanel_raceway.Size = New System.Drawing.Size(157, 22)
        OutsidePanel_raceway.TabIndex = 149
        OutsidePanel_raceway.Tag = "0"
        '
        'InsidePanel_raceway
        '
        InsidePanel_raceway.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        InsidePanel_raceway.BackColor = System.Drawing.Color.White
        InsidePanel_raceway.BackgroundImage = CType(resources.GetObject("InsidePanel_raceway.BackgroundImage"), System.Drawing.Image)
        InsidePanel_raceway.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        InsidePanel_raceway.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        InsidePanel_raceway.ForeColor = System.Drawing.SystemColors.WindowText
        InsidePanel_raceway.Location = New System.Drawing.Point(167, 379)
        InsidePanel_raceway.Margin = New System.Windows.Forms.Padding(4)
        InsidePanel_raceway.Name = "InsidePanel_raceway"
        InsidePanel_raceway.RightToLeft = System.Windows.Forms.RightToLeft.No
        InsidePanel_raceway.Size = New System.Drawing.Size(157, 22)
        InsidePanel_raceway.TabIndex = 148
        InsidePanel_raceway.Tag = "0"
        '
        'lblInside
        '
        lblInside.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblInside.AutoSize = True
        lblInside.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        lblInside.ForeColor = System.Drawing.Color.Black
        lblInside.Location = New System.Drawing.Point(264, 405)
        lblInside.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblInside.Name = "lblInside"
        lblInside.Size = New System.Drawing.Size(35, 13)
        lblInside.TabIndex = 8
        lblInside.Text = "Inside"
        '
        'InsidePanel_1
        '
        InsidePanel_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        InsidePanel_1.BackColor = System.Drawing.Color.White
        InsidePanel_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        InsidePanel_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        InsidePanel_1.ContextMenuStrip = mnuPopupPanel
        InsidePanel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        InsidePanel_1.ForeColor = System.Drawing.SystemColors.WindowText
        InsidePanel_1.Location = New System.Drawing.Point(167, 22)
        InsidePanel_1.Margin = New System.Windows.Forms.Padding(4)
        InsidePanel_1.Name = "InsidePanel_1"
        InsidePanel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        InsidePanel_1.Size = New System.Drawing.Size(157, 58)
        InsidePanel_1.TabIndex = 156
        InsidePanel_1.Tag = "1"
        InsidePanel_1.Visible = False
        '
        'lblOutside
        '
        lblOutside.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblOutside.AutoSize = True
        lblOutside.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        lblOutside.ForeColor = System.Drawing.Color.Black
        lblOutside.Location = New System.Drawing.Point(20, 405)
        lblOutside.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblOutside.Name = "lblOutside"
        lblOutside.Size = New System.Drawing.Size(43, 13)
        lblOutside.TabIndex = 7
        lblOutside.Tag = "0"
        lblOutside.Text = "Outside"
        '
        'InsidePanel_0
        '
        InsidePanel_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        InsidePanel_0.BackColor = System.Drawing.Color.White
        InsidePanel_0.BackgroundImage = CType(resources.GetObject("InsidePanel_0.BackgroundImage"), System.Drawing.Image)
        InsidePanel_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        InsidePanel_0.ContextMenuStrip = mnuPopupPanel
        InsidePanel_0.Controls.Add(lblInsidePanelBar)
        InsidePanel_0.Controls.Add(MarkInside_3)
        InsidePanel_0.Controls.Add(MarkInside_2)
        InsidePanel_0.Controls.Add(MarkInside_1)
        InsidePanel_0.Controls.Add(lblInMark3)
        InsidePanel_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        InsidePanel_0.ForeColor = System.Drawing.SystemColors.WindowText
        InsidePanel_0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        InsidePanel_0.Location = New System.Drawing.Point(167, 120)
        InsidePanel_0.Margin = New System.Windows.Forms.Padding(4)
        InsidePanel_0.Name = "InsidePanel_0"
        InsidePanel_0.Size = New System.Drawing.Size(157, 259)
        InsidePanel_0.TabIndex = 6
        InsidePanel_0.Tag = "0"
        '
        'lblInsidePanelBar
        '
        lblInsidePanelBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        lblInsidePanelBar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblInsidePanelBar.ForeColor = System.Drawing.Color.Black
        lblInsidePanelBar.Location = New System.Drawing.Point(4, 4)
        lblInsidePanelBar.Margin = New System.Windows.Forms.Padding(0)
        lblInsidePanelBar.Name = "lblInsidePanelBar"
        lblInsidePanelBar.Size = New System.Drawing.Size(147, 4)
        lblInsidePanelBar.TabIndex = 192
        lblInsidePanelBar.Tag = "0"
        lblInsidePanelBar.Visible = False
        '
        'MarkInside_3
        '
        MarkInside_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        MarkInside_3.BackColor = System.Drawing.Color.Black
        MarkInside_3.Location = New System.Drawing.Point(0, 84)
        MarkInside_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MarkInside_3.Name = "MarkInside_3"
        MarkInside_3.Size = New System.Drawing.Size(13, 2)
        MarkInside_3.TabIndex = 191
        '
        'MarkInside_2
        '
        MarkInside_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        MarkInside_2.BackColor = System.Drawing.Color.Black
        MarkInside_2.Location = New System.Drawing.Point(0, 129)
        MarkInside_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MarkInside_2.Name = "MarkInside_2"
        MarkInside_2.Size = New System.Drawing.Size(13, 2)
        MarkInside_2.TabIndex = 190
        '
        'MarkInside_1
        '
        MarkInside_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        MarkInside_1.BackColor = System.Drawing.Color.Black
        MarkInside_1.Location = New System.Drawing.Point(0, 156)
        MarkInside_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MarkInside_1.Name = "MarkInside_1"
        MarkInside_1.Size = New System.Drawing.Size(13, 2)
        MarkInside_1.TabIndex = 188
        '
        'lblInMark3
        '
        lblInMark3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        lblInMark3.BackColor = System.Drawing.Color.Black
        lblInMark3.Location = New System.Drawing.Point(0, 195)
        lblInMark3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblInMark3.Name = "lblInMark3"
        lblInMark3.Size = New System.Drawing.Size(153, 2)
        lblInMark3.TabIndex = 175
        '
        'OutsidePanel_0
        '
        OutsidePanel_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        OutsidePanel_0.BackColor = System.Drawing.Color.White
        OutsidePanel_0.BackgroundImage = CType(resources.GetObject("OutsidePanel_0.BackgroundImage"), System.Drawing.Image)
        OutsidePanel_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        OutsidePanel_0.ContextMenuStrip = mnuPopupPanel
        OutsidePanel_0.Controls.Add(lblOutsidePanelBar)
        OutsidePanel_0.Controls.Add(MarkOutside_1)
        OutsidePanel_0.Controls.Add(MarkOutside_3)
        OutsidePanel_0.Controls.Add(MarkOutside_2)
        OutsidePanel_0.Controls.Add(lblOutMark3)
        OutsidePanel_0.Location = New System.Drawing.Point(1, 120)
        OutsidePanel_0.Margin = New System.Windows.Forms.Padding(4)
        OutsidePanel_0.Name = "OutsidePanel_0"
        OutsidePanel_0.Size = New System.Drawing.Size(157, 259)
        OutsidePanel_0.TabIndex = 5
        OutsidePanel_0.Tag = "0"
        '
        'lblOutsidePanelBar
        '
        lblOutsidePanelBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        lblOutsidePanelBar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOutsidePanelBar.ForeColor = System.Drawing.Color.Black
        lblOutsidePanelBar.Location = New System.Drawing.Point(4, 4)
        lblOutsidePanelBar.Margin = New System.Windows.Forms.Padding(0)
        lblOutsidePanelBar.Name = "lblOutsidePanelBar"
        lblOutsidePanelBar.Size = New System.Drawing.Size(147, 4)
        lblOutsidePanelBar.TabIndex = 190
        lblOutsidePanelBar.Tag = "0"
        lblOutsidePanelBar.Visible = False
        '
        'MarkOutside_1
        '
        MarkOutside_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        MarkOutside_1.BackColor = System.Drawing.Color.Black
        MarkOutside_1.Location = New System.Drawing.Point(0, 156)
        MarkOutside_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MarkOutside_1.Name = "MarkOutside_1"
        MarkOutside_1.Size = New System.Drawing.Size(13, 2)
        MarkOutside_1.TabIndex = 189
        '
        'MarkOutside_3
        '
        MarkOutside_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        MarkOutside_3.BackColor = System.Drawing.Color.Black
        MarkOutside_3.Location = New System.Drawing.Point(0, 84)
        MarkOutside_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MarkOutside_3.Name = "MarkOutside_3"
        MarkOutside_3.Size = New System.Drawing.Size(13, 2)
        MarkOutside_3.TabIndex = 188
        '
        'MarkOutside_2
        '
        MarkOutside_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        MarkOutside_2.BackColor = System.Drawing.Color.Black
        MarkOutside_2.Location = New System.Drawing.Point(0, 129)
        MarkOutside_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MarkOutside_2.Name = "MarkOutside_2"
        MarkOutside_2.Size = New System.Drawing.Size(13, 2)
        MarkOutside_2.TabIndex = 187
        '
        'lblOutMark3
        '
        lblOutMark3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        lblOutMark3.BackColor = System.Drawing.Color.Black
        lblOutMark3.Location = New System.Drawing.Point(0, 193)
        lblOutMark3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblOutMark3.Name = "lblOutMark3"
        lblOutMark3.Size = New System.Drawing.Size(153, 2)
        lblOutMark3.TabIndex = 175
        '
        'lblPanelOut0
        '
        lblPanelOut0.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        lblPanelOut0.BackColor = System.Drawing.Color.Transparent
        lblPanelOut0.ContextMenuStrip = mnuPopupPanel
        lblPanelOut0.Cursor = System.Windows.Forms.Cursors.Hand
        lblPanelOut0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        lblPanelOut0.ForeColor = System.Drawing.Color.Blue
        lblPanelOut0.Location = New System.Drawing.Point(8, 406)
        lblPanelOut0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblPanelOut0.Name = "lblPanelOut0"
        lblPanelOut0.Size = New System.Drawing.Size(309, 17)
        lblPanelOut0.TabIndex = 176
        lblPanelOut0.Tag = "0"
        lblPanelOut0.Text = "Elevated Panel Wall"
        lblPanelOut0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTopTrimText
        '
        lblTopTrimText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblTopTrimText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        lblTopTrimText.ForeColor = System.Drawing.Color.Black
        lblTopTrimText.Location = New System.Drawing.Point(4, -2)
        lblTopTrimText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblTopTrimText.Name = "lblTopTrimText"
        lblTopTrimText.Size = New System.Drawing.Size(152, 19)
        lblTopTrimText.TabIndex = 171
        lblTopTrimText.Text = "Top Trim"
        lblTopTrimText.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblToptrim
        '
        lblToptrim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblToptrim.AutoSize = True
        lblToptrim.Cursor = System.Windows.Forms.Cursors.Hand
        lblToptrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        lblToptrim.ForeColor = System.Drawing.Color.Fuchsia
        lblToptrim.Location = New System.Drawing.Point(167, -2)
        lblToptrim.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblToptrim.Name = "lblToptrim"
        lblToptrim.Size = New System.Drawing.Size(16, 13)
        lblToptrim.TabIndex = 169
        lblToptrim.Text = "N"
        '
        'picTopTrimOption
        '
        picTopTrimOption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        picTopTrimOption.BackColor = System.Drawing.Color.Transparent
        picTopTrimOption.ContextMenuStrip = mnuPopupPanel
        picTopTrimOption.Location = New System.Drawing.Point(253, 3)
        picTopTrimOption.Margin = New System.Windows.Forms.Padding(4)
        picTopTrimOption.Name = "picTopTrimOption"
        picTopTrimOption.Size = New System.Drawing.Size(15, 14)
        picTopTrimOption.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        picTopTrimOption.TabIndex = 182
        picTopTrimOption.TabStop = False
        picTopTrimOption.Tag = "0"
        picTopTrimOption.Visible = False
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Label1.Location = New System.Drawing.Point(0, 0)
        Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(400, 566)
        Label1.TabIndex = 0
        '
        'pnlProperty
        '
        pnlProperty.BackColor = System.Drawing.Color.Transparent
        pnlProperty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlProperty.Controls.Add(Label115)
        pnlProperty.Controls.Add(cboTypes)
        pnlProperty.Controls.Add(Label146)
        pnlProperty.Controls.Add(txtPanelTypeDescription)
        pnlProperty.Controls.Add(tlbPanelType)
        pnlProperty.Controls.Add(C1DockingTab)
        pnlProperty.Location = New System.Drawing.Point(853, 0)
        pnlProperty.Margin = New System.Windows.Forms.Padding(4)
        pnlProperty.Name = "pnlProperty"
        pnlProperty.Size = New System.Drawing.Size(226, 566)
        pnlProperty.TabIndex = 223
        '
        'Label115
        '
        Label115.BackColor = System.Drawing.SystemColors.InactiveBorder
        Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label115.Location = New System.Drawing.Point(4, 0)
        Label115.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label115.Name = "Label115"
        Label115.Size = New System.Drawing.Size(217, 20)
        Label115.TabIndex = 2
        Label115.Text = "Panel Type Name"
        '
        'cboTypes
        '
        cboTypes.FormattingEnabled = True
        cboTypes.Location = New System.Drawing.Point(4, 24)
        cboTypes.Margin = New System.Windows.Forms.Padding(4)
        cboTypes.Name = "cboTypes"
        cboTypes.Size = New System.Drawing.Size(216, 21)
        cboTypes.TabIndex = 227
        '
        'Label146
        '
        Label146.BackColor = System.Drawing.SystemColors.InactiveBorder
        Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label146.Location = New System.Drawing.Point(4, 49)
        Label146.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label146.Name = "Label146"
        Label146.Size = New System.Drawing.Size(217, 21)
        Label146.TabIndex = 7
        Label146.Text = "Panel Type Description"
        '
        'txtPanelTypeDescription
        '
        txtPanelTypeDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtPanelTypeDescription.Location = New System.Drawing.Point(4, 74)
        txtPanelTypeDescription.Margin = New System.Windows.Forms.Padding(4)
        txtPanelTypeDescription.Name = "txtPanelTypeDescription"
        txtPanelTypeDescription.Size = New System.Drawing.Size(217, 20)
        txtPanelTypeDescription.TabIndex = 4
        '
        'tlbPanelType
        '
        tlbPanelType.AutoSize = False
        tlbPanelType.Dock = System.Windows.Forms.DockStyle.None
        tlbPanelType.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tlbPanelType.ImageScalingSize = New System.Drawing.Size(20, 20)
        tlbPanelType.Items.AddRange(New System.Windows.Forms.ToolStripItem() {btnOpenPanelType, btnSavePanelType, btnPreviewPanelType, ToolStripButton6, mnuDeleteType, mnuRefreshType})
        tlbPanelType.Location = New System.Drawing.Point(0, 98)
        tlbPanelType.Name = "tlbPanelType"
        tlbPanelType.Size = New System.Drawing.Size(225, 32)
        tlbPanelType.TabIndex = 3
        '
        'btnOpenPanelType
        '
        btnOpenPanelType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        btnOpenPanelType.Image = CType(resources.GetObject("btnOpenPanelType.Image"), System.Drawing.Image)
        btnOpenPanelType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        btnOpenPanelType.ImageTransparentColor = System.Drawing.Color.White
        btnOpenPanelType.Name = "btnOpenPanelType"
        btnOpenPanelType.Size = New System.Drawing.Size(23, 29)
        btnOpenPanelType.Tag = "Open"
        btnOpenPanelType.ToolTipText = "Open selected panel type"
        '
        'btnSavePanelType
        '
        btnSavePanelType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        btnSavePanelType.Image = CType(resources.GetObject("btnSavePanelType.Image"), System.Drawing.Image)
        btnSavePanelType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        btnSavePanelType.ImageTransparentColor = System.Drawing.Color.White
        btnSavePanelType.Name = "btnSavePanelType"
        btnSavePanelType.Size = New System.Drawing.Size(23, 29)
        btnSavePanelType.Tag = "Save"
        btnSavePanelType.ToolTipText = "Save panel type"
        '
        'btnPreviewPanelType
        '
        btnPreviewPanelType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        btnPreviewPanelType.Image = CType(resources.GetObject("btnPreviewPanelType.Image"), System.Drawing.Image)
        btnPreviewPanelType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        btnPreviewPanelType.ImageTransparentColor = System.Drawing.Color.White
        btnPreviewPanelType.Name = "btnPreviewPanelType"
        btnPreviewPanelType.Size = New System.Drawing.Size(23, 29)
        btnPreviewPanelType.Tag = "Preview"
        btnPreviewPanelType.ToolTipText = "Preview Panel Type(s)"
        '
        'ToolStripButton6
        '
        ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton6.ImageTransparentColor = System.Drawing.Color.White
        ToolStripButton6.Name = "ToolStripButton6"
        ToolStripButton6.Size = New System.Drawing.Size(23, 29)
        ToolStripButton6.Tag = "Select"
        ToolStripButton6.ToolTipText = "Select all panel types"
        '
        'mnuDeleteType
        '
        mnuDeleteType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        mnuDeleteType.Image = CType(resources.GetObject("mnuDeleteType.Image"), System.Drawing.Image)
        mnuDeleteType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        mnuDeleteType.ImageTransparentColor = System.Drawing.Color.White
        mnuDeleteType.Name = "mnuDeleteType"
        mnuDeleteType.Size = New System.Drawing.Size(23, 29)
        mnuDeleteType.Tag = "Delete"
        mnuDeleteType.ToolTipText = "Delete selected panel type(s)"
        '
        'mnuRefreshType
        '
        mnuRefreshType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        mnuRefreshType.Image = CType(resources.GetObject("mnuRefreshType.Image"), System.Drawing.Image)
        mnuRefreshType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        mnuRefreshType.ImageTransparentColor = System.Drawing.Color.White
        mnuRefreshType.Name = "mnuRefreshType"
        mnuRefreshType.Size = New System.Drawing.Size(23, 29)
        mnuRefreshType.Tag = "Refresh"
        '
        'C1DockingTab
        '
        C1DockingTab.Alignment = System.Windows.Forms.TabAlignment.Bottom
        C1DockingTab.BorderStyle = System.Windows.Forms.BorderStyle.None
        C1DockingTab.Controls.Add(c1dtpPanelTypes)
        C1DockingTab.Controls.Add(c1dtpProperties)
        C1DockingTab.Indent = 2
        C1DockingTab.Location = New System.Drawing.Point(4, 134)
        C1DockingTab.Margin = New System.Windows.Forms.Padding(4)
        C1DockingTab.Name = "C1DockingTab"
        C1DockingTab.Padding = New System.Drawing.Point(3, 0)
        C1DockingTab.SelectedTabBold = True
        C1DockingTab.Size = New System.Drawing.Size(225, 418)
        C1DockingTab.TabIndex = 0
        C1DockingTab.TabSizeMode = C1.Win.Command.TabSizeModeEnum.FillLeft
        '
        'c1dtpPanelTypes
        '
        c1dtpPanelTypes.BackColor = System.Drawing.Color.Gainsboro
        c1dtpPanelTypes.Controls.Add(lstTypesList)
        c1dtpPanelTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c1dtpPanelTypes.Location = New System.Drawing.Point(0, 0)
        c1dtpPanelTypes.Name = "c1dtpPanelTypes"
        c1dtpPanelTypes.Size = New System.Drawing.Size(225, 400)
        c1dtpPanelTypes.TabBackColor = System.Drawing.Color.Silver
        c1dtpPanelTypes.TabBackColorSelected = System.Drawing.Color.Lime
        c1dtpPanelTypes.TabForeColor = System.Drawing.Color.Black
        c1dtpPanelTypes.TabForeColorSelected = System.Drawing.SystemColors.ControlText
        c1dtpPanelTypes.TabIndex = 0
        c1dtpPanelTypes.Text = "Panel Types"
        '
        'lstTypesList
        '
        lstTypesList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lstTypesList.Dock = System.Windows.Forms.DockStyle.Fill
        lstTypesList.FormattingEnabled = True
        lstTypesList.HorizontalScrollbar = True
        lstTypesList.ItemHeight = 13
        lstTypesList.Location = New System.Drawing.Point(0, 0)
        lstTypesList.Margin = New System.Windows.Forms.Padding(4)
        lstTypesList.Name = "lstTypesList"
        lstTypesList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        lstTypesList.Size = New System.Drawing.Size(225, 400)
        lstTypesList.TabIndex = 2
        lstTypesList.TabStop = False
        '
        'c1dtpProperties
        '
        c1dtpProperties.BackColor = System.Drawing.Color.Gainsboro
        c1dtpProperties.Controls.Add(lblProperties)
        c1dtpProperties.Controls.Add(PanelPropertyGrid)
        c1dtpProperties.Controls.Add(ToptrimPropertyGrid)
        c1dtpProperties.Controls.Add(ElementPropertyGrid)
        c1dtpProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c1dtpProperties.Location = New System.Drawing.Point(0, 0)
        c1dtpProperties.Name = "c1dtpProperties"
        c1dtpProperties.Size = New System.Drawing.Size(225, 400)
        c1dtpProperties.TabBackColor = System.Drawing.Color.Silver
        c1dtpProperties.TabBackColorSelected = System.Drawing.Color.Lime
        c1dtpProperties.TabForeColor = System.Drawing.Color.Black
        c1dtpProperties.TabIndex = 1
        c1dtpProperties.Text = "Properties"
        '
        'lblProperties
        '
        lblProperties.BackColor = System.Drawing.Color.Silver
        lblProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblProperties.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        lblProperties.Location = New System.Drawing.Point(0, 0)
        lblProperties.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblProperties.Name = "lblProperties"
        lblProperties.Size = New System.Drawing.Size(203, 21)
        lblProperties.TabIndex = 4
        lblProperties.Text = "Panel Properties:"
        lblProperties.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PanelPropertyGrid
        '
        PanelPropertyGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        PanelPropertyGrid.BackColor = System.Drawing.Color.LightSteelBlue
        PanelPropertyGrid.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        PanelPropertyGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PanelPropertyGrid.LineColor = System.Drawing.SystemColors.ButtonFace
        PanelPropertyGrid.Location = New System.Drawing.Point(0, 25)
        PanelPropertyGrid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        PanelPropertyGrid.Name = "PanelPropertyGrid"
        PanelPropertyGrid.Size = New System.Drawing.Size(203, 192)
        PanelPropertyGrid.TabIndex = 1
        PanelPropertyGrid.ToolbarVisible = False
        PanelPropertyGrid.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        '
        'ToptrimPropertyGrid
        '
        ToptrimPropertyGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        ToptrimPropertyGrid.BackColor = System.Drawing.Color.LightSteelBlue
        ToptrimPropertyGrid.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ToptrimPropertyGrid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToptrimPropertyGrid.LineColor = System.Drawing.SystemColors.ButtonFace
        ToptrimPropertyGrid.Location = New System.Drawing.Point(0, 25)
        ToptrimPropertyGrid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        ToptrimPropertyGrid.Name = "ToptrimPropertyGrid"
        ToptrimPropertyGrid.Size = New System.Drawing.Size(203, 192)
        ToptrimPropertyGrid.TabIndex = 223
        ToptrimPropertyGrid.ToolbarVisible = False
        ToptrimPropertyGrid.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        '
        'ElementPropertyGrid
        '
        ElementPropertyGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        ElementPropertyGrid.BackColor = System.Drawing.Color.LightSteelBlue
        ElementPropertyGrid.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ElementPropertyGrid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ElementPropertyGrid.LineColor = System.Drawing.SystemColors.ButtonFace
        ElementPropertyGrid.Location = New System.Drawing.Point(0, 25)
        ElementPropertyGrid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        ElementPropertyGrid.Name = "ElementPropertyGrid"
        ElementPropertyGrid.Size = New System.Drawing.Size(203, 192)
        ElementPropertyGrid.TabIndex = 215
        ElementPropertyGrid.ToolbarVisible = False
        ElementPropertyGrid.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        '
        'Tab_Page0
        '
        Tab_Page0.Controls.Add(TabPage2)
        Tab_Page0.Controls.Add(TabPage20)
        Tab_Page0.Controls.Add(TabPage37)
        Tab_Page0.Controls.Add(TabPage22)
        Tab_Page0.Controls.Add(TabPage23)
        Tab_Page0.Location = New System.Drawing.Point(403, 78)
        Tab_Page0.Margin = New System.Windows.Forms.Padding(4)
        Tab_Page0.Name = "Tab_Page0"
        Tab_Page0.Padding = New System.Drawing.Point(10, 3)
        Tab_Page0.SelectedIndex = 0
        Tab_Page0.Size = New System.Drawing.Size(397, 490)
        Tab_Page0.TabIndex = 89
        Tab_Page0.TabStop = False
        Tab_Page0.Tag = "0"
        '
        'TabPage2
        '
        TabPage2.AutoScroll = True
        TabPage2.AutoScrollMargin = New System.Drawing.Size(10, 0)
        TabPage2.BackColor = System.Drawing.Color.White
        TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage2.Controls.Add(Ex_Solid9)
        TabPage2.Controls.Add(Ex_Solid8)
        TabPage2.Controls.Add(Ex_Solid7)
        TabPage2.Controls.Add(Ex_Solid6)
        TabPage2.Controls.Add(Ex_Solid5)
        TabPage2.Controls.Add(Ex_Solid4)
        TabPage2.Controls.Add(Ex_Solid3)
        TabPage2.Controls.Add(Ex_Solid2)
        TabPage2.Controls.Add(Ex_Solid1)
        TabPage2.Controls.Add(Ex_Solid0)
        TabPage2.Controls.Add(Label60)
        TabPage2.Controls.Add(Ex_Solid27)
        TabPage2.Controls.Add(Ex_Solid21)
        TabPage2.Location = New System.Drawing.Point(4, 22)
        TabPage2.Margin = New System.Windows.Forms.Padding(4)
        TabPage2.Name = "TabPage2"
        TabPage2.Size = New System.Drawing.Size(389, 464)
        TabPage2.TabIndex = 1
        TabPage2.Text = "UNESD "
        '
        'Ex_Solid9
        '
        Ex_Solid9.ACADColor = "999"
        Ex_Solid9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_Solid9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Ex_Solid9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Ex_Solid9.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_Solid9.Caption = "37'' H"
        Ex_Solid9.Complete = False
        Ex_Solid9.Imported = False
        Ex_Solid9.Index = CType(0, Short)
        Ex_Solid9.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.None
        Ex_Solid9.Level = CType(0, Short)
        Ex_Solid9.Location = New System.Drawing.Point(356, 46)
        Ex_Solid9.Margin = New System.Windows.Forms.Padding(5)
        Ex_Solid9.Name = "Ex_Solid9"
        Ex_Solid9.PanelLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Solid9.PartNumber = Nothing
        Ex_Solid9.Picture = Nothing
        Ex_Solid9.Place_Type = TDIPAD.TileTypes.None_PT
        Ex_Solid9.Placeable = DragButtonLib.v8.PBDragButton.PlacementConstants.None
        Ex_Solid9.Placed = False
        Ex_Solid9.PlacedLeft = 0
        Ex_Solid9.PlacedLevel = CType(0, Short)
        Ex_Solid9.PlacedLocation = TDIPAD.PanelLocations.PanelOutside
        Ex_Solid9.PlacedTop = 0
        Ex_Solid9.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.N
        Ex_Solid9.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.N
        Ex_Solid9.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.None
        Ex_Solid9.Size = New System.Drawing.Size(154, 111)
        Ex_Solid9.StackOnLevel = CType(0, Short)
        Ex_Solid9.StretchSide = TDIPAD.StrecthSides.N
        Ex_Solid9.TabIndex = 140
        Ex_Solid9.Tag = "37"
        Ex_Solid9.TileBottom = 0
        Ex_Solid9.TileHeight = TDIPAD.TileHeights.TH_37
        Ex_Solid9.Type = TDIPAD.TileTypes.None_PT
        Ex_Solid9.VeritcalPosition = 0
        Ex_Solid9.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.N
        Ex_Solid9.WhiteboardTrayOption = TDIPAD.WhiteboardTrayOptions.N
        '
        'Ex_Solid8
        '
        Ex_Solid8.ACADColor = "999"
        Ex_Solid8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Ex_Solid8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    End Sub
End Class
