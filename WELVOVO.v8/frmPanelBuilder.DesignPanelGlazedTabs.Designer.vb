Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.pnlSideLabel.Controls.Add(Me.lblDoorSwing)
        Me.pnlSideLabel.Location = New System.Drawing.Point(1, 398)
        Me.pnlSideLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlSideLabel.Name = "pnlSideLabel"
        Me.pnlSideLabel.Size = New System.Drawing.Size(256, 20)
        Me.pnlSideLabel.TabIndex = 103
        '
        'pnlDesign
        '
        Me.pnlDesign.BackColor = System.Drawing.Color.White
        Me.pnlDesign.Controls.Add(Me.pnlType)
        Me.pnlDesign.Controls.Add(Me.lblPanelType)
        Me.pnlDesign.Controls.Add(Me.picHeightBox)
        Me.pnlDesign.Location = New System.Drawing.Point(9, 10)
        Me.pnlDesign.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlDesign.Name = "pnlDesign"
        Me.pnlDesign.Size = New System.Drawing.Size(386, 554)
        Me.pnlDesign.TabIndex = 2
        '
        'pnlType
        '
        Me.pnlType.BackColor = System.Drawing.Color.Transparent
        Me.pnlType.ContextMenuStrip = Me.mnuPopupPanel
        Me.pnlType.Controls.Add(Me.InsidePanel_2)
        Me.pnlType.Controls.Add(Me.InsidePanel_1)
        Me.pnlType.Controls.Add(Me.OutsidePanel_2)
        Me.pnlType.Controls.Add(Me.pnlTopTrim)
        Me.pnlType.Controls.Add(Me.pnlSideLabel)
        Me.pnlType.Controls.Add(Me.pnlLablel0)
        Me.pnlType.Controls.Add(Me.OutsidePanel_3)
        Me.pnlType.Controls.Add(Me.pnlLablel1)
        Me.pnlType.Controls.Add(Me.OutsidePanel_0)
        Me.pnlType.Controls.Add(Me.pnlLablel2)
        Me.pnlType.Controls.Add(Me.pnlLablel3)
        Me.pnlType.Controls.Add(Me.OutsidePanel_1)
        Me.pnlType.Controls.Add(Me.InsidePanel_3)
        Me.pnlType.Controls.Add(Me.OutsidePanel_raceway)
        Me.pnlType.Controls.Add(Me.InsidePanel_0)
        Me.pnlType.Controls.Add(Me.InsidePanel_raceway)
        Me.pnlType.Location = New System.Drawing.Point(38, 121)
        Me.pnlType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Size = New System.Drawing.Size(346, 418)
        Me.pnlType.TabIndex = 69
        Me.pnlType.Visible = False
        '
        'InsidePanel_2
        '
        Me.InsidePanel_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InsidePanel_2.BackgroundImage = CType(resources.GetObject("InsidePanel_2.BackgroundImage"), System.Drawing.Image)
        Me.InsidePanel_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.InsidePanel_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InsidePanel_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsidePanel_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InsidePanel_2.Location = New System.Drawing.Point(134, 73)
        Me.InsidePanel_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.InsidePanel_2.Name = "InsidePanel_2"
        Me.InsidePanel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InsidePanel_2.Size = New System.Drawing.Size(117, 55)
        Me.InsidePanel_2.TabIndex = 155
        Me.InsidePanel_2.Tag = "2"
        Me.InsidePanel_2.Visible = False
        '
        'OutsidePanel_2
        '
        Me.OutsidePanel_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OutsidePanel_2.BackgroundImage = CType(resources.GetObject("OutsidePanel_2.BackgroundImage"), System.Drawing.Image)
        Me.OutsidePanel_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OutsidePanel_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutsidePanel_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutsidePanel_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OutsidePanel_2.Location = New System.Drawing.Point(1, 73)
        Me.OutsidePanel_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OutsidePanel_2.Name = "OutsidePanel_2"
        Me.OutsidePanel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OutsidePanel_2.Size = New System.Drawing.Size(117, 55)
        Me.OutsidePanel_2.TabIndex = 166
        Me.OutsidePanel_2.Tag = "2"
        Me.OutsidePanel_2.Visible = False
        '
        'pnlTopTrim
        '
        Me.pnlTopTrim.BackColor = System.Drawing.Color.White
        Me.pnlTopTrim.Controls.Add(Me.lblTopTrimText)
        Me.pnlTopTrim.Controls.Add(Me.lblTopTrim)
        Me.pnlTopTrim.Controls.Add(Me.picTopTrimOption)
        Me.pnlTopTrim.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopTrim.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTopTrim.Name = "pnlTopTrim"
        Me.pnlTopTrim.Size = New System.Drawing.Size(256, 20)
        Me.pnlTopTrim.TabIndex = 118
        Me.pnlTopTrim.Visible = False
        '
        'pnlLablel0
        '
        Me.pnlLablel0.ContextMenuStrip = Me.mnuPopupPanel
        Me.pnlLablel0.Controls.Add(Me.outsidePic_0)
        Me.pnlLablel0.Controls.Add(Me.lblPanelPartnumber0)
        Me.pnlLablel0.Location = New System.Drawing.Point(255, 316)
        Me.pnlLablel0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlLablel0.Name = "pnlLablel0"
        Me.pnlLablel0.Size = New System.Drawing.Size(86, 20)
        Me.pnlLablel0.TabIndex = 104
        Me.pnlLablel0.Tag = "0"
        Me.pnlLablel0.Visible = False
        '
        'OutsidePanel_3
        '
        Me.OutsidePanel_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OutsidePanel_3.BackgroundImage = CType(resources.GetObject("OutsidePanel_3.BackgroundImage"), System.Drawing.Image)
        Me.OutsidePanel_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OutsidePanel_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutsidePanel_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutsidePanel_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OutsidePanel_3.Location = New System.Drawing.Point(1, 30)
        Me.OutsidePanel_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OutsidePanel_3.Name = "OutsidePanel_3"
        Me.OutsidePanel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OutsidePanel_3.Size = New System.Drawing.Size(117, 60)
        Me.OutsidePanel_3.TabIndex = 167
        Me.OutsidePanel_3.Tag = "3"
        Me.OutsidePanel_3.Visible = False
        '
        'pnlLablel1
        '
        Me.pnlLablel1.ContextMenuStrip = Me.mnuPopupPanel
        Me.pnlLablel1.Controls.Add(Me.outsidePic_1)
        Me.pnlLablel1.Controls.Add(Me.lblPanelPartnumber1)
        Me.pnlLablel1.Location = New System.Drawing.Point(255, 286)
        Me.pnlLablel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlLablel1.Name = "pnlLablel1"
        Me.pnlLablel1.Size = New System.Drawing.Size(86, 20)
        Me.pnlLablel1.TabIndex = 103
        Me.pnlLablel1.Tag = "1"
        Me.pnlLablel1.Visible = False
        '
        'OutsidePanel_0
        '
        Me.OutsidePanel_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OutsidePanel_0.BackgroundImage = CType(resources.GetObject("OutsidePanel_0.BackgroundImage"), System.Drawing.Image)
        Me.OutsidePanel_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OutsidePanel_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutsidePanel_0.Controls.Add(Me.lblOutMark2)
        Me.OutsidePanel_0.Controls.Add(Me.lblOutMark3)
        Me.OutsidePanel_0.Controls.Add(Me.lblOutMark1)
        Me.OutsidePanel_0.Controls.Add(Me.lblOutMark0)
        Me.OutsidePanel_0.Location = New System.Drawing.Point(1, 267)
        Me.OutsidePanel_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OutsidePanel_0.Name = "OutsidePanel_0"
        Me.OutsidePanel_0.Size = New System.Drawing.Size(117, 110)
        Me.OutsidePanel_0.TabIndex = 5
        Me.OutsidePanel_0.Tag = "0"
        Me.OutsidePanel_0.Visible = False
        '
        'pnlLablel2
        '
        Me.pnlLablel2.ContextMenuStrip = Me.mnuPopupPanel
        Me.pnlLablel2.Controls.Add(Me.outsidePic_2)
        Me.pnlLablel2.Controls.Add(Me.lblPanelPartnumber2)
        Me.pnlLablel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLablel2.Location = New System.Drawing.Point(255, 256)
        Me.pnlLablel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlLablel2.Name = "pnlLablel2"
        Me.pnlLablel2.Size = New System.Drawing.Size(86, 20)
        Me.pnlLablel2.TabIndex = 70
        Me.pnlLablel2.Tag = "2"
        Me.pnlLablel2.Visible = False
        '
        'outsidePic_2
        '
        Me.outsidePic_2.BackColor = System.Drawing.Color.Transparent
        Me.outsidePic_2.ContextMenuStrip = Me.mnuPopupPanel
        Me.outsidePic_2.Location = New System.Drawing.Point(70, 2)
        Me.outsidePic_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.outsidePic_2.Name = "outsidePic_2"
        Me.outsidePic_2.Size = New System.Drawing.Size(12, 14)
        Me.outsidePic_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.outsidePic_2.TabIndex = 182
        Me.outsidePic_2.TabStop = False
        Me.outsidePic_2.Tag = "2"
        Me.outsidePic_2.Visible = False
        '
        'lblPanelPartnumber2
        '
        Me.lblPanelPartnumber2.AutoSize = True
        Me.lblPanelPartnumber2.BackColor = System.Drawing.Color.White
        Me.lblPanelPartnumber2.ContextMenuStrip = Me.mnuPopupPanel
        Me.lblPanelPartnumber2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPanelPartnumber2.ForeColor = System.Drawing.Color.Black
        Me.lblPanelPartnumber2.Location = New System.Drawing.Point(1, 2)
        Me.lblPanelPartnumber2.Name = "lblPanelPartnumber2"
        Me.lblPanelPartnumber2.Size = New System.Drawing.Size(51, 14)
        Me.lblPanelPartnumber2.TabIndex = 177
        Me.lblPanelPartnumber2.Tag = "2"
        Me.lblPanelPartnumber2.Text = "Add - On"
        Me.lblPanelPartnumber2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLablel3
        '
        Me.pnlLablel3.ContextMenuStrip = Me.mnuPopupPanel
        Me.pnlLablel3.Controls.Add(Me.outsidePic_3)
        Me.pnlLablel3.Controls.Add(Me.lblPanelPartnumber3)
        Me.pnlLablel3.Location = New System.Drawing.Point(255, 224)
        Me.pnlLablel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlLablel3.Name = "pnlLablel3"
        Me.pnlLablel3.Size = New System.Drawing.Size(86, 20)
        Me.pnlLablel3.TabIndex = 69
        Me.pnlLablel3.Tag = "3"
        Me.pnlLablel3.Visible = False
        '
        'outsidePic_3
        '
        Me.outsidePic_3.BackColor = System.Drawing.Color.Transparent
        Me.outsidePic_3.ContextMenuStrip = Me.mnuPopupPanel
        Me.outsidePic_3.Location = New System.Drawing.Point(70, 2)
        Me.outsidePic_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.outsidePic_3.Name = "outsidePic_3"
        Me.outsidePic_3.Size = New System.Drawing.Size(12, 14)
        Me.outsidePic_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.outsidePic_3.TabIndex = 183
        Me.outsidePic_3.TabStop = False
        Me.outsidePic_3.Tag = "3"
        Me.outsidePic_3.Visible = False
        '
        'lblPanelPartnumber3
        '
        Me.lblPanelPartnumber3.AutoSize = True
        Me.lblPanelPartnumber3.BackColor = System.Drawing.Color.White
        Me.lblPanelPartnumber3.ContextMenuStrip = Me.mnuPopupPanel
        Me.lblPanelPartnumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPanelPartnumber3.ForeColor = System.Drawing.Color.Black
        Me.lblPanelPartnumber3.Location = New System.Drawing.Point(1, 2)
        Me.lblPanelPartnumber3.Name = "lblPanelPartnumber3"
        Me.lblPanelPartnumber3.Size = New System.Drawing.Size(49, 13)
        Me.lblPanelPartnumber3.TabIndex = 177
        Me.lblPanelPartnumber3.Tag = "3"
        Me.lblPanelPartnumber3.Text = "Add - On"
        Me.lblPanelPartnumber3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutsidePanel_1
        '
        Me.OutsidePanel_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OutsidePanel_1.BackgroundImage = CType(resources.GetObject("OutsidePanel_1.BackgroundImage"), System.Drawing.Image)
        Me.OutsidePanel_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OutsidePanel_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutsidePanel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutsidePanel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OutsidePanel_1.Location = New System.Drawing.Point(1, 201)
        Me.OutsidePanel_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OutsidePanel_1.Name = "OutsidePanel_1"
        Me.OutsidePanel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OutsidePanel_1.Size = New System.Drawing.Size(117, 55)
        Me.OutsidePanel_1.TabIndex = 168
        Me.OutsidePanel_1.Tag = "1"
        Me.OutsidePanel_1.Visible = False
        '
        'InsidePanel_3
        '
        Me.InsidePanel_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InsidePanel_3.BackgroundImage = CType(resources.GetObject("InsidePanel_3.BackgroundImage"), System.Drawing.Image)
        Me.InsidePanel_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.InsidePanel_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InsidePanel_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsidePanel_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InsidePanel_3.Location = New System.Drawing.Point(134, 30)
        Me.InsidePanel_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.InsidePanel_3.Name = "InsidePanel_3"
        Me.InsidePanel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InsidePanel_3.Size = New System.Drawing.Size(117, 55)
        Me.InsidePanel_3.TabIndex = 163
        Me.InsidePanel_3.Tag = "3"
        Me.InsidePanel_3.Visible = False
        '
        'OutsidePanel_raceway
        '
        Me.OutsidePanel_raceway.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OutsidePanel_raceway.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OutsidePanel_raceway.BackgroundImage = CType(resources.GetObject("OutsidePanel_raceway.BackgroundImage"), System.Drawing.Image)
        Me.OutsidePanel_raceway.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OutsidePanel_raceway.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutsidePanel_raceway.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OutsidePanel_raceway.Location = New System.Drawing.Point(1, 375)
        Me.OutsidePanel_raceway.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OutsidePanel_raceway.Name = "OutsidePanel_raceway"
        Me.OutsidePanel_raceway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OutsidePanel_raceway.Size = New System.Drawing.Size(117, 22)
        Me.OutsidePanel_raceway.TabIndex = 149
        Me.OutsidePanel_raceway.Visible = False
        '
        'InsidePanel_0
        '
        Me.InsidePanel_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InsidePanel_0.BackgroundImage = CType(resources.GetObject("InsidePanel_0.BackgroundImage"), System.Drawing.Image)
        Me.InsidePanel_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.InsidePanel_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InsidePanel_0.Controls.Add(Me.lblInMark2)
        Me.InsidePanel_0.Controls.Add(Me.lblInMark3)
        Me.InsidePanel_0.Controls.Add(Me.lblInMark0)
        Me.InsidePanel_0.Controls.Add(Me.lblInMark1)
        Me.InsidePanel_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsidePanel_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InsidePanel_0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InsidePanel_0.Location = New System.Drawing.Point(134, 267)
        Me.InsidePanel_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.InsidePanel_0.Name = "InsidePanel_0"
        Me.InsidePanel_0.Size = New System.Drawing.Size(117, 110)
        Me.InsidePanel_0.TabIndex = 6
        Me.InsidePanel_0.Tag = "0"
        Me.InsidePanel_0.Visible = False
        '
        'lblInMark2
        '
        Me.lblInMark2.BackColor = System.Drawing.Color.Black
        Me.lblInMark2.Location = New System.Drawing.Point(2, 166)
        Me.lblInMark2.Name = "lblInMark2"
        Me.lblInMark2.Size = New System.Drawing.Size(122, 2)
        Me.lblInMark2.TabIndex = 174
        '
        'lblInMark3
        '
        Me.lblInMark3.BackColor = System.Drawing.Color.Black
        Me.lblInMark3.Location = New System.Drawing.Point(2, 222)
        Me.lblInMark3.Name = "lblInMark3"
        Me.lblInMark3.Size = New System.Drawing.Size(122, 2)
        Me.lblInMark3.TabIndex = 175
        '
        'lblInMark0
        '
        Me.lblInMark0.BackColor = System.Drawing.Color.Black
        Me.lblInMark0.Location = New System.Drawing.Point(0, 55)
        Me.lblInMark0.Name = "lblInMark0"
        Me.lblInMark0.Size = New System.Drawing.Size(122, 2)
        Me.lblInMark0.TabIndex = 173
        '
        'lblInMark1
        '
        Me.lblInMark1.BackColor = System.Drawing.Color.Black
        Me.lblInMark1.Location = New System.Drawing.Point(0, 110)
        Me.lblInMark1.Name = "lblInMark1"
        Me.lblInMark1.Size = New System.Drawing.Size(122, 2)
        Me.lblInMark1.TabIndex = 171
        '
        'InsidePanel_raceway
        '
        Me.InsidePanel_raceway.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InsidePanel_raceway.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InsidePanel_raceway.BackgroundImage = CType(resources.GetObject("InsidePanel_raceway.BackgroundImage"), System.Drawing.Image)
        Me.InsidePanel_raceway.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.InsidePanel_raceway.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InsidePanel_raceway.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsidePanel_raceway.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InsidePanel_raceway.Location = New System.Drawing.Point(134, 375)
        Me.InsidePanel_raceway.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.InsidePanel_raceway.Name = "InsidePanel_raceway"
        Me.InsidePanel_raceway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InsidePanel_raceway.Size = New System.Drawing.Size(117, 22)
        Me.InsidePanel_raceway.TabIndex = 148
        Me.InsidePanel_raceway.Visible = False
        '
        'lblPanelType
        '
        Me.lblPanelType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPanelType.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPanelType.Location = New System.Drawing.Point(3, 52)
        Me.lblPanelType.Name = "lblPanelType"
        Me.lblPanelType.Size = New System.Drawing.Size(390, 25)
        Me.lblPanelType.TabIndex = 172
        Me.lblPanelType.Text = "Standard Panel"
        Me.lblPanelType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPanelType.Visible = False
        '
        'picHeightBox
        '
        Me.picHeightBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.picHeightBox.Controls.Add(Me.lblTotalHeight)
        Me.picHeightBox.Controls.Add(Me.lblBaseHeight)
        Me.picHeightBox.Controls.Add(Me.LabelBaseHeight)
        Me.picHeightBox.Controls.Add(Me.lblNumberOfAddOn)
        Me.picHeightBox.Controls.Add(Me.lblAddOnHeight)
        Me.picHeightBox.Controls.Add(Me.LabelTotalHeight)
        Me.picHeightBox.Controls.Add(Me.LabelStackHeight)
        Me.picHeightBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picHeightBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picHeightBox.Location = New System.Drawing.Point(1, 0)
        Me.picHeightBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picHeightBox.Name = "picHeightBox"
        Me.picHeightBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picHeightBox.Size = New System.Drawing.Size(393, 37)
        Me.picHeightBox.TabIndex = 158
        '
        'lblTotalHeight
        '
        Me.lblTotalHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTotalHeight.AutoSize = True
        Me.lblTotalHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTotalHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalHeight.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblTotalHeight.Location = New System.Drawing.Point(106, 10)
        Me.lblTotalHeight.Name = "lblTotalHeight"
        Me.lblTotalHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalHeight.Size = New System.Drawing.Size(25, 13)
        Me.lblTotalHeight.TabIndex = 27
        Me.lblTotalHeight.Text = "000"
        '
        'lblBaseHeight
        '
        Me.lblBaseHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBaseHeight.AutoSize = True
        Me.lblBaseHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblBaseHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseHeight.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblBaseHeight.Location = New System.Drawing.Point(201, 10)
        Me.lblBaseHeight.Name = "lblBaseHeight"
        Me.lblBaseHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseHeight.Size = New System.Drawing.Size(19, 13)
        Me.lblBaseHeight.TabIndex = 24
        Me.lblBaseHeight.Text = "00"
        '
        'LabelBaseHeight
        '
        Me.LabelBaseHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelBaseHeight.AutoSize = True
        Me.LabelBaseHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelBaseHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBaseHeight.ForeColor = System.Drawing.Color.Black
        Me.LabelBaseHeight.Location = New System.Drawing.Point(130, 10)
        Me.LabelBaseHeight.Name = "LabelBaseHeight"
        Me.LabelBaseHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBaseHeight.Size = New System.Drawing.Size(68, 13)
        Me.LabelBaseHeight.TabIndex = 25
        Me.LabelBaseHeight.Text = "Base Height:"
        '
        'lblNumberOfAddOn
        '
        Me.lblNumberOfAddOn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblNumberOfAddOn.AutoSize = True
        Me.lblNumberOfAddOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblNumberOfAddOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberOfAddOn.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.lblNumberOfAddOn.Location = New System.Drawing.Point(326, 10)
        Me.lblNumberOfAddOn.Name = "lblNumberOfAddOn"
        Me.lblNumberOfAddOn.Size = New System.Drawing.Size(19, 13)
        Me.lblNumberOfAddOn.TabIndex = 30
        Me.lblNumberOfAddOn.Text = "(0)"
        '
        'lblAddOnHeight
        '
        Me.lblAddOnHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblAddOnHeight.AutoSize = True
        Me.lblAddOnHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblAddOnHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddOnHeight.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblAddOnHeight.Location = New System.Drawing.Point(302, 10)
        Me.lblAddOnHeight.Name = "lblAddOnHeight"
        Me.lblAddOnHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddOnHeight.Size = New System.Drawing.Size(19, 13)
        Me.lblAddOnHeight.TabIndex = 26
        Me.lblAddOnHeight.Text = "00"
        '
        'LabelTotalHeight
        '
        Me.LabelTotalHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelTotalHeight.AutoSize = True
        Me.LabelTotalHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelTotalHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTotalHeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelTotalHeight.Location = New System.Drawing.Point(41, 10)
        Me.LabelTotalHeight.Name = "LabelTotalHeight"
        Me.LabelTotalHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTotalHeight.Size = New System.Drawing.Size(68, 13)
        Me.LabelTotalHeight.TabIndex = 29
        Me.LabelTotalHeight.Text = "Total Height:"
        '
        'LabelStackHeight
        '
        Me.LabelStackHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelStackHeight.AutoSize = True
        Me.LabelStackHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelStackHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStackHeight.ForeColor = System.Drawing.Color.Black
        Me.LabelStackHeight.Location = New System.Drawing.Point(222, 10)
        Me.LabelStackHeight.Name = "LabelStackHeight"
        Me.LabelStackHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStackHeight.Size = New System.Drawing.Size(80, 13)
        Me.LabelStackHeight.TabIndex = 28
        Me.LabelStackHeight.Text = "Add-On Height:"
        '
        'TabPage29
        '
        Me.TabPage29.BackColor = System.Drawing.Color.White
        Me.TabPage29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage29.Controls.Add(Me.Label123)
        Me.TabPage29.Controls.Add(Me.Label15)
        Me.TabPage29.Controls.Add(Me.Ex_DoubleGlazedSym21)
        Me.TabPage29.Controls.Add(Me.Ex_DoubleGlazedSym15)
        Me.TabPage29.Controls.Add(Me.Label122)
        Me.TabPage29.Controls.Add(Me.Label22)
        Me.TabPage29.Controls.Add(Me.Ex_DoubleGlazedSym12)
        Me.TabPage29.Controls.Add(Me.Ex_DoubleGlazedSym24)
        Me.TabPage29.Controls.Add(Me.Label21)
        Me.TabPage29.Controls.Add(Me.Label20)
        Me.TabPage29.Controls.Add(Me.Ex_DoubleGlazedSym30)
        Me.TabPage29.Location = New System.Drawing.Point(4, 24)
        Me.TabPage29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Size = New System.Drawing.Size(306, 473)
        Me.TabPage29.TabIndex = 5
        Me.TabPage29.Text = "KETDW"
        '
        'Ex_DoubleGlazedSym15
        '
        Me.Ex_DoubleGlazedSym15.Image = My.Resources.Resources.Glazed_15
        Me.Ex_DoubleGlazedSym15.Location = New System.Drawing.Point(150, 66)
        Me.Ex_DoubleGlazedSym15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazedSym15.Name = "Ex_DoubleGlazedSym15"
        Me.Ex_DoubleGlazedSym15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_DoubleGlazedSym15.TabIndex = 105
        Me.Ex_DoubleGlazedSym15.TabStop = False
        Me.Ex_DoubleGlazedSym15.Tag = "3"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Location = New System.Drawing.Point(50, 112)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(39, 15)
        Me.Label122.TabIndex = 114
        Me.Label122.Text = "12""  H"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(190, 115)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 15)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "15""  H"
        '
        'Ex_DoubleGlazedSym12
        '
        Me.Ex_DoubleGlazedSym12.Image = My.Resources.Resources.Glazed_12
        Me.Ex_DoubleGlazedSym12.Location = New System.Drawing.Point(10, 66)
        Me.Ex_DoubleGlazedSym12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazedSym12.Name = "Ex_DoubleGlazedSym12"
        Me.Ex_DoubleGlazedSym12.Size = New System.Drawing.Size(115, 36)
        Me.Ex_DoubleGlazedSym12.TabIndex = 113
        Me.Ex_DoubleGlazedSym12.TabStop = False
        Me.Ex_DoubleGlazedSym12.Tag = "2"
        '
        'Ex_DoubleGlazedSym24
        '
        Me.Ex_DoubleGlazedSym24.Image = My.Resources.Resources.Glazed_24
        Me.Ex_DoubleGlazedSym24.Location = New System.Drawing.Point(150, 153)
        Me.Ex_DoubleGlazedSym24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazedSym24.Name = "Ex_DoubleGlazedSym24"
        Me.Ex_DoubleGlazedSym24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_DoubleGlazedSym24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_DoubleGlazedSym24.TabIndex = 107
        Me.Ex_DoubleGlazedSym24.TabStop = False
        Me.Ex_DoubleGlazedSym24.Tag = "6"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(190, 229)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 15)
        Me.Label21.TabIndex = 108
        Me.Label21.Text = "24""  H"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(54, 390)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 15)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "30""  H"
        '
        'Ex_DoubleGlazedSym30
        '
        Me.Ex_DoubleGlazedSym30.Image = My.Resources.Resources.Glazed_30
        Me.Ex_DoubleGlazedSym30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_DoubleGlazedSym30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_DoubleGlazedSym30.Name = "Ex_DoubleGlazedSym30"
        Me.Ex_DoubleGlazedSym30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_DoubleGlazedSym30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ex_DoubleGlazedSym30.TabIndex = 109
        Me.Ex_DoubleGlazedSym30.TabStop = False
        Me.Ex_DoubleGlazedSym30.Tag = "8"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(194, 232)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 15)
        Me.Label27.TabIndex = 102
        Me.Label27.Text = "24""  H"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(194, 118)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(39, 15)
        Me.Label94.TabIndex = 100
        Me.Label94.Text = "15""  H"
        '
        'TabPage9
        '
        Me.TabPage9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(305, 434)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "KEUAC"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Ex_Glazed21
        '
        Me.Ex_Glazed21.Image = My.Resources.Resources.Glazed_21
        Me.Ex_Glazed21.Location = New System.Drawing.Point(10, 162)
        Me.Ex_Glazed21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Glazed21.Name = "Ex_Glazed21"
        Me.Ex_Glazed21.Size = New System.Drawing.Size(115, 63)
        Me.Ex_Glazed21.TabIndex = 71
        Me.Ex_Glazed21.TabStop = False
        Me.Ex_Glazed21.Tag = "5"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(50, 232)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 15)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "21""  H"
        '
        'Ex_Glazed12
        '
        Me.Ex_Glazed12.Image = My.Resources.Resources.Glazed_12
        Me.Ex_Glazed12.Location = New System.Drawing.Point(10, 66)
        Me.Ex_Glazed12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Glazed12.Name = "Ex_Glazed12"
        Me.Ex_Glazed12.Size = New System.Drawing.Size(115, 36)
        Me.Ex_Glazed12.TabIndex = 69
        Me.Ex_Glazed12.TabStop = False
        Me.Ex_Glazed12.Tag = "2"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(51, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 15)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "12""  H"
        '
        'TabPage24
        '
        Me.TabPage24.AutoScrollMargin = New System.Drawing.Size(17, 0)
        Me.TabPage24.BackColor = System.Drawing.Color.White
        Me.TabPage24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage24.Controls.Add(Me.Ex_Glazed21)
        Me.TabPage24.Controls.Add(Me.Label13)
        Me.TabPage24.Controls.Add(Me.Ex_Glazed12)
        Me.TabPage24.Controls.Add(Me.Label12)
        Me.TabPage24.Controls.Add(Me.Label157)
        Me.TabPage24.Controls.Add(Me.Ex_Glazed15)
        Me.TabPage24.Controls.Add(Me.Label55)
        Me.TabPage24.Controls.Add(Me.Ex_Glazed24)
        Me.TabPage24.Controls.Add(Me.Label54)
        Me.TabPage24.Controls.Add(Me.Label53)
        Me.TabPage24.Controls.Add(Me.Ex_Glazed30)
        Me.TabPage24.Location = New System.Drawing.Point(4, 24)
        Me.TabPage24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Size = New System.Drawing.Size(306, 473)
        Me.TabPage24.TabIndex = 1
        Me.TabPage24.Text = "KETS"
        Me.TabPage24.ToolTipText = "Power/Communications - Square Profile"
        '
        'Ex_Glazed15
        '
        Me.Ex_Glazed15.Image = My.Resources.Resources.Glazed_15
        Me.Ex_Glazed15.Location = New System.Drawing.Point(150, 66)
        Me.Ex_Glazed15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Glazed15.Name = "Ex_Glazed15"
        Me.Ex_Glazed15.Size = New System.Drawing.Size(115, 45)
        Me.Ex_Glazed15.TabIndex = 54
        Me.Ex_Glazed15.TabStop = False
        Me.Ex_Glazed15.Tag = "3"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(189, 120)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(39, 15)
        Me.Label55.TabIndex = 55
        Me.Label55.Text = "15""  H"
        '
        'Ex_Glazed24
        '
        Me.Ex_Glazed24.Image = My.Resources.Resources.Glazed_24
        Me.Ex_Glazed24.Location = New System.Drawing.Point(150, 153)
        Me.Ex_Glazed24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Glazed24.Name = "Ex_Glazed24"
        Me.Ex_Glazed24.Size = New System.Drawing.Size(115, 72)
        Me.Ex_Glazed24.TabIndex = 56
        Me.Ex_Glazed24.TabStop = False
        Me.Ex_Glazed24.Tag = "6"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(194, 229)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(39, 15)
        Me.Label54.TabIndex = 57
        Me.Label54.Text = "24""  H"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(49, 384)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 15)
        Me.Label53.TabIndex = 59
        Me.Label53.Text = "30""  H"
        '
        'Ex_Glazed30
        '
        Me.Ex_Glazed30.Image = My.Resources.Resources.Glazed_30
        Me.Ex_Glazed30.Location = New System.Drawing.Point(10, 293)
        Me.Ex_Glazed30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Glazed30.Name = "Ex_Glazed30"
        Me.Ex_Glazed30.Size = New System.Drawing.Size(115, 90)
        Me.Ex_Glazed30.TabIndex = 58
        Me.Ex_Glazed30.TabStop = False
        Me.Ex_Glazed30.Tag = "8"
        '
        'TabPage21
        '
        Me.TabPage21.AutoScroll = True
        Me.TabPage21.BackColor = System.Drawing.Color.White
        Me.TabPage21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage21.Location = New System.Drawing.Point(4, 24)
        Me.TabPage21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage21.Size = New System.Drawing.Size(305, 434)
        Me.TabPage21.TabIndex = 0
        Me.TabPage21.Text = "KEUAS"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'Tab_Page11
        '
        Me.Tab_Page11.Controls.Add(Me.TabPage24)
        Me.Tab_Page11.Controls.Add(Me.TabPage4)
        Me.Tab_Page11.Controls.Add(Me.tbpgKETCW)
        Me.Tab_Page11.Controls.Add(Me.TabPage28)
        Me.Tab_Page11.Controls.Add(Me.TabPage29)
        Me.Tab_Page11.Controls.Add(Me.tbpgKETDCW)
        Me.Tab_Page11.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page11.Name = "Tab_Page11"
        Me.Tab_Page11.Padding = New System.Drawing.Point(5, 3)
        Me.Tab_Page11.SelectedIndex = 0
        Me.Tab_Page11.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page11.TabIndex = 80
        Me.Tab_Page11.TabStop = False
        Me.Tab_Page11.Tag = "11"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage4.Controls.Add(Me.Label120)
        Me.TabPage4.Controls.Add(Me.Ex_GlazedSymmetric12)
        Me.TabPage4.Controls.Add(Me.Label119)
        Me.TabPage4.Controls.Add(Me.Label156)
        Me.TabPage4.Controls.Add(Me.Ex_GlazedSymmetric15)
        Me.TabPage4.Controls.Add(Me.Label56)
        Me.TabPage4.Controls.Add(Me.Label154)
        Me.TabPage4.Controls.Add(Me.Ex_GlazedSymmetric30)
        Me.TabPage4.Controls.Add(Me.Ex_GlazedSymmetric24)
        Me.TabPage4.Controls.Add(Me.Label153)
        Me.TabPage4.Controls.Add(Me.Ex_GlazedSymmetric21)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(306, 473)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "KETW"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Location = New System.Drawing.Point(51, 231)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(39, 15)
        Me.Label120.TabIndex = 71
        Me.Label120.Text = "21""  H"
        '
        'Ex_GlazedSymmetric12
        '
        Me.Ex_GlazedSymmetric12.Image = My.Resources.Resources.Glazed_Frost_12
        Me.Ex_GlazedSymmetric12.Location = New System.Drawing.Point(10, 66)
        Me.Ex_GlazedSymmetric12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_GlazedSymmetric12.Name = "Ex_GlazedSymmetric12"
        Me.Ex_GlazedSymmetric12.Size = New System.Drawing.Size(115, 36)
        Me.Ex_GlazedSymmetric12.TabIndex = 68
        Me.Ex_GlazedSymmetric12.TabStop = False
        Me.Ex_GlazedSymmetric12.Tag = "2"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Location = New System.Drawing.Point(50, 112)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(39, 15)
    End Sub
End Class
