Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

        'NOTE:  The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.TabG_3.BackgroundImage = CType(resources.GetObject("TabG_3.BackgroundImage"), System.Drawing.Image)
        Me.TabG_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabG_3.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TabG_3.FlatAppearance.BorderSize = 2
        Me.TabG_3.Location = New System.Drawing.Point(668, 0)
        Me.TabG_3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabG_3.Name = "TabG_3"
        Me.TabG_3.Size = New System.Drawing.Size(88, 39)
        Me.TabG_3.TabIndex = 67
        Me.TabG_3.Tag = "3"
        Me.ToolTip.SetToolTip(Me.TabG_3, "Whiteboard")
        Me.TabG_3.UseVisualStyleBackColor = True
        '
        'TABG_14
        '
        Me.TABG_14.Appearance = System.Windows.Forms.Appearance.Button
        Me.TABG_14.BackColor = System.Drawing.SystemColors.Control
        Me.TABG_14.BackgroundImage = CType(resources.GetObject("TABG_14.BackgroundImage"), System.Drawing.Image)
        Me.TABG_14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TABG_14.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.TABG_14.FlatAppearance.BorderSize = 2
        Me.TABG_14.Location = New System.Drawing.Point(800, 105)
        Me.TABG_14.Margin = New System.Windows.Forms.Padding(4)
        Me.TABG_14.Name = "TABG_14"
        Me.TABG_14.Size = New System.Drawing.Size(47, 94)
        Me.TABG_14.TabIndex = 224
        Me.TABG_14.Tag = "14"
        Me.ToolTip.SetToolTip(Me.TABG_14, "Standard Panel Walls")
        Me.TABG_14.UseVisualStyleBackColor = False
        '
        'Tab_Page9
        '
        Me.Tab_Page9.Controls.Add(Me.tbUYPFR)
        Me.Tab_Page9.Controls.Add(Me.tbUYPER)
        Me.Tab_Page9.Controls.Add(Me.tbUYPCR)
        Me.Tab_Page9.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page9.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page9.Name = "Tab_Page9"
        Me.Tab_Page9.Padding = New System.Drawing.Point(30, 3)
        Me.Tab_Page9.SelectedIndex = 0
        Me.Tab_Page9.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page9.TabIndex = 226
        Me.Tab_Page9.Tag = "9"
        Me.ToolTip.SetToolTip(Me.Tab_Page9, "Panel Walls with Inset Glass")
        '
        'tbUYPFR
        '
        Me.tbUYPFR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUYPFR.Controls.Add(Me.Label9)
        Me.tbUYPFR.Controls.Add(Me.Ex_FlushGlassInset_Panel2)
        Me.tbUYPFR.Controls.Add(Me.Label6)
        Me.tbUYPFR.Controls.Add(Me.Ex_FlushGlassInset_Panel1)
        Me.tbUYPFR.Controls.Add(Me.Label7)
        Me.tbUYPFR.Controls.Add(Me.Ex_FlushGlassInset_Panel0)
        Me.tbUYPFR.Controls.Add(Me.Label19)
        Me.tbUYPFR.Location = New System.Drawing.Point(4, 22)
        Me.tbUYPFR.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUYPFR.Name = "tbUYPFR"
        Me.tbUYPFR.Padding = New System.Windows.Forms.Padding(4)
        Me.tbUYPFR.Size = New System.Drawing.Size(389, 464)
        Me.tbUYPFR.TabIndex = 0
        Me.tbUYPFR.Text = "UYPFR "
        Me.tbUYPFR.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(75, 270)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(36, 14)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "29""  H"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushGlassInset_Panel2
        '
        Me.Ex_FlushGlassInset_Panel2.Image = CType(resources.GetObject("Ex_FlushGlassInset_Panel2.Image"), System.Drawing.Image)
        Me.Ex_FlushGlassInset_Panel2.InitialImage = Nothing
        Me.Ex_FlushGlassInset_Panel2.Location = New System.Drawing.Point(237, 131)
        Me.Ex_FlushGlassInset_Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushGlassInset_Panel2.Name = "Ex_FlushGlassInset_Panel2"
        Me.Ex_FlushGlassInset_Panel2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_FlushGlassInset_Panel2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushGlassInset_Panel2.TabIndex = 111
        Me.Ex_FlushGlassInset_Panel2.TabStop = False
        Me.Ex_FlushGlassInset_Panel2.Tag = "2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(251, 270)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(36, 14)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "51""  H"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushGlassInset_Panel1
        '
        Me.Ex_FlushGlassInset_Panel1.Image = CType(resources.GetObject("Ex_FlushGlassInset_Panel1.Image"), System.Drawing.Image)
        Me.Ex_FlushGlassInset_Panel1.InitialImage = Nothing
        Me.Ex_FlushGlassInset_Panel1.Location = New System.Drawing.Point(149, 161)
        Me.Ex_FlushGlassInset_Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushGlassInset_Panel1.Name = "Ex_FlushGlassInset_Panel1"
        Me.Ex_FlushGlassInset_Panel1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_FlushGlassInset_Panel1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushGlassInset_Panel1.TabIndex = 112
        Me.Ex_FlushGlassInset_Panel1.TabStop = False
        Me.Ex_FlushGlassInset_Panel1.Tag = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(163, 270)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(36, 14)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "42""  H"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_FlushGlassInset_Panel0
        '
        Me.Ex_FlushGlassInset_Panel0.Image = CType(resources.GetObject("Ex_FlushGlassInset_Panel0.Image"), System.Drawing.Image)
        Me.Ex_FlushGlassInset_Panel0.Location = New System.Drawing.Point(61, 186)
        Me.Ex_FlushGlassInset_Panel0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_FlushGlassInset_Panel0.Name = "Ex_FlushGlassInset_Panel0"
        Me.Ex_FlushGlassInset_Panel0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_FlushGlassInset_Panel0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_FlushGlassInset_Panel0.TabIndex = 109
        Me.Ex_FlushGlassInset_Panel0.TabStop = False
        Me.Ex_FlushGlassInset_Panel0.Tag = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(61, 31)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(188, 14)
        Me.Label19.TabIndex = 108
        Me.Label19.Text = "Flush Panel with Inset Glass (UYPFR)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbUYPER
        '
        Me.tbUYPER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUYPER.Controls.Add(Me.Ex_ElevatedGlassInset_Panel1)
        Me.tbUYPER.Controls.Add(Me.Ex_ElevatedGlassInset_Panel2)
        Me.tbUYPER.Controls.Add(Me.Label18)
        Me.tbUYPER.Controls.Add(Me.Label27)
        Me.tbUYPER.Controls.Add(Me.Ex_ElevatedGlassInset_Panel0)
        Me.tbUYPER.Controls.Add(Me.Label30)
        Me.tbUYPER.Controls.Add(Me.Label26)
        Me.tbUYPER.Location = New System.Drawing.Point(4, 24)
        Me.tbUYPER.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUYPER.Name = "tbUYPER"
        Me.tbUYPER.Padding = New System.Windows.Forms.Padding(4)
        Me.tbUYPER.Size = New System.Drawing.Size(389, 462)
        Me.tbUYPER.TabIndex = 3
        Me.tbUYPER.Text = "UYPER"
        Me.tbUYPER.UseVisualStyleBackColor = True
        '
        'Ex_ElevatedGlassInset_Panel1
        '
        Me.Ex_ElevatedGlassInset_Panel1.Image = My.Resources.Resources.elevated_42
        Me.Ex_ElevatedGlassInset_Panel1.InitialImage = Nothing
        Me.Ex_ElevatedGlassInset_Panel1.Location = New System.Drawing.Point(149, 161)
        Me.Ex_ElevatedGlassInset_Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedGlassInset_Panel1.Name = "Ex_ElevatedGlassInset_Panel1"
        Me.Ex_ElevatedGlassInset_Panel1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_ElevatedGlassInset_Panel1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedGlassInset_Panel1.TabIndex = 114
        Me.Ex_ElevatedGlassInset_Panel1.TabStop = False
        Me.Ex_ElevatedGlassInset_Panel1.Tag = "1"
        '
        'Ex_ElevatedGlassInset_Panel2
        '
        Me.Ex_ElevatedGlassInset_Panel2.Image = CType(resources.GetObject("Ex_ElevatedGlassInset_Panel2.Image"), System.Drawing.Image)
        Me.Ex_ElevatedGlassInset_Panel2.InitialImage = Nothing
        Me.Ex_ElevatedGlassInset_Panel2.Location = New System.Drawing.Point(237, 131)
        Me.Ex_ElevatedGlassInset_Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedGlassInset_Panel2.Name = "Ex_ElevatedGlassInset_Panel2"
        Me.Ex_ElevatedGlassInset_Panel2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_ElevatedGlassInset_Panel2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedGlassInset_Panel2.TabIndex = 112
        Me.Ex_ElevatedGlassInset_Panel2.TabStop = False
        Me.Ex_ElevatedGlassInset_Panel2.Tag = "2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(251, 270)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(36, 14)
        Me.Label18.TabIndex = 113
        Me.Label18.Text = "51""  H"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(75, 270)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(36, 14)
        Me.Label27.TabIndex = 110
        Me.Label27.Text = "29""  H"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_ElevatedGlassInset_Panel0
        '
        Me.Ex_ElevatedGlassInset_Panel0.Image = My.Resources.Resources.elevated_29
        Me.Ex_ElevatedGlassInset_Panel0.InitialImage = Nothing
        Me.Ex_ElevatedGlassInset_Panel0.Location = New System.Drawing.Point(61, 191)
        Me.Ex_ElevatedGlassInset_Panel0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ElevatedGlassInset_Panel0.Name = "Ex_ElevatedGlassInset_Panel0"
        Me.Ex_ElevatedGlassInset_Panel0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_ElevatedGlassInset_Panel0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ElevatedGlassInset_Panel0.TabIndex = 111
        Me.Ex_ElevatedGlassInset_Panel0.TabStop = False
        Me.Ex_ElevatedGlassInset_Panel0.Tag = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(163, 270)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(36, 14)
        Me.Label30.TabIndex = 115
        Me.Label30.Text = "42""  H"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(52, 31)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(203, 14)
        Me.Label26.TabIndex = 109
        Me.Label26.Text = "Elevated Panel with Inset Glass (UYPER)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbUYPCR
        '
        Me.tbUYPCR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUYPCR.Controls.Add(Me.Ex_ConvertibleGlassInset_Panel2)
        Me.tbUYPCR.Controls.Add(Me.Label33)
        Me.tbUYPCR.Controls.Add(Me.Label34)
        Me.tbUYPCR.Controls.Add(Me.Ex_ConvertibleGlassInset_Panel1)
        Me.tbUYPCR.Controls.Add(Me.Ex_ConvertibleGlassInset_Panel0)
        Me.tbUYPCR.Controls.Add(Me.Label36)
        Me.tbUYPCR.Controls.Add(Me.Label38)
        Me.tbUYPCR.Location = New System.Drawing.Point(4, 24)
        Me.tbUYPCR.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUYPCR.Name = "tbUYPCR"
        Me.tbUYPCR.Size = New System.Drawing.Size(389, 462)
        Me.tbUYPCR.TabIndex = 4
        Me.tbUYPCR.Text = "UYPCR"
        Me.tbUYPCR.UseVisualStyleBackColor = True
        '
        'Ex_ConvertibleGlassInset_Panel2
        '
        Me.Ex_ConvertibleGlassInset_Panel2.Image = CType(resources.GetObject("Ex_ConvertibleGlassInset_Panel2.Image"), System.Drawing.Image)
        Me.Ex_ConvertibleGlassInset_Panel2.InitialImage = Nothing
        Me.Ex_ConvertibleGlassInset_Panel2.Location = New System.Drawing.Point(237, 131)
        Me.Ex_ConvertibleGlassInset_Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ConvertibleGlassInset_Panel2.Name = "Ex_ConvertibleGlassInset_Panel2"
        Me.Ex_ConvertibleGlassInset_Panel2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_ConvertibleGlassInset_Panel2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ConvertibleGlassInset_Panel2.TabIndex = 106
        Me.Ex_ConvertibleGlassInset_Panel2.TabStop = False
        Me.Ex_ConvertibleGlassInset_Panel2.Tag = "2"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(43, 31)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(217, 14)
        Me.Label33.TabIndex = 109
        Me.Label33.Text = "Convertible Panel with Inset Glass (UYPCR)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(251, 270)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(36, 14)
        Me.Label34.TabIndex = 104
        Me.Label34.Text = "51""  H"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_ConvertibleGlassInset_Panel1
        '
        Me.Ex_ConvertibleGlassInset_Panel1.Image = CType(resources.GetObject("Ex_ConvertibleGlassInset_Panel1.Image"), System.Drawing.Image)
        Me.Ex_ConvertibleGlassInset_Panel1.InitialImage = Nothing
        Me.Ex_ConvertibleGlassInset_Panel1.Location = New System.Drawing.Point(149, 161)
        Me.Ex_ConvertibleGlassInset_Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ConvertibleGlassInset_Panel1.Name = "Ex_ConvertibleGlassInset_Panel1"
        Me.Ex_ConvertibleGlassInset_Panel1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_ConvertibleGlassInset_Panel1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ConvertibleGlassInset_Panel1.TabIndex = 107
        Me.Ex_ConvertibleGlassInset_Panel1.TabStop = False
        Me.Ex_ConvertibleGlassInset_Panel1.Tag = "1"
        '
        'Ex_ConvertibleGlassInset_Panel0
        '
        Me.Ex_ConvertibleGlassInset_Panel0.Image = CType(resources.GetObject("Ex_ConvertibleGlassInset_Panel0.Image"), System.Drawing.Image)
        Me.Ex_ConvertibleGlassInset_Panel0.InitialImage = Nothing
        Me.Ex_ConvertibleGlassInset_Panel0.Location = New System.Drawing.Point(61, 191)
        Me.Ex_ConvertibleGlassInset_Panel0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_ConvertibleGlassInset_Panel0.Name = "Ex_ConvertibleGlassInset_Panel0"
        Me.Ex_ConvertibleGlassInset_Panel0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_ConvertibleGlassInset_Panel0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_ConvertibleGlassInset_Panel0.TabIndex = 102
        Me.Ex_ConvertibleGlassInset_Panel0.TabStop = False
        Me.Ex_ConvertibleGlassInset_Panel0.Tag = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(163, 270)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(36, 14)
        Me.Label36.TabIndex = 108
        Me.Label36.Text = "42""  H"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(75, 270)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(36, 14)
        Me.Label38.TabIndex = 101
        Me.Label38.Text = "29""  H"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tab_Page14
        '
        Me.Tab_Page14.Controls.Add(Me.tbUNPFR)
        Me.Tab_Page14.Controls.Add(Me.tbUNPER)
        Me.Tab_Page14.Controls.Add(Me.tbUNPC)
        Me.Tab_Page14.Location = New System.Drawing.Point(403, 78)
        Me.Tab_Page14.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab_Page14.Name = "Tab_Page14"
        Me.Tab_Page14.Padding = New System.Drawing.Point(31, 3)
        Me.Tab_Page14.SelectedIndex = 0
        Me.Tab_Page14.Size = New System.Drawing.Size(397, 490)
        Me.Tab_Page14.TabIndex = 0
        Me.Tab_Page14.Tag = "14"
        Me.ToolTip.SetToolTip(Me.Tab_Page14, "Standard Panel Wall")
        '
        'tbUNPFR
        '
        Me.tbUNPFR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUNPFR.Controls.Add(Me.Label93)
        Me.tbUNPFR.Controls.Add(Me.Ex_Flush_Wall2)
        Me.tbUNPFR.Controls.Add(Me.Label120)
        Me.tbUNPFR.Controls.Add(Me.Ex_Flush_Wall3)
        Me.tbUNPFR.Controls.Add(Me.Label121)
        Me.tbUNPFR.Controls.Add(Me.Label97)
        Me.tbUNPFR.Controls.Add(Me.Ex_Flush_Wall1)
        Me.tbUNPFR.Controls.Add(Me.Label118)
        Me.tbUNPFR.Controls.Add(Me.Ex_Flush_Wall0)
        Me.tbUNPFR.Location = New System.Drawing.Point(4, 22)
        Me.tbUNPFR.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUNPFR.Name = "tbUNPFR"
        Me.tbUNPFR.Padding = New System.Windows.Forms.Padding(4)
        Me.tbUNPFR.Size = New System.Drawing.Size(389, 464)
        Me.tbUNPFR.TabIndex = 1
        Me.tbUNPFR.Text = "UNPFR "
        Me.tbUNPFR.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Location = New System.Drawing.Point(101, 31)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label93.Size = New System.Drawing.Size(129, 14)
        Me.Label93.TabIndex = 91
        Me.Label93.Text = "Flush Panel Wall (UNPFR)"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Flush_Wall2
        '
        Me.Ex_Flush_Wall2.Image = CType(resources.GetObject("Ex_Flush_Wall2.Image"), System.Drawing.Image)
        Me.Ex_Flush_Wall2.InitialImage = Nothing
        Me.Ex_Flush_Wall2.Location = New System.Drawing.Point(193, 162)
        Me.Ex_Flush_Wall2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Flush_Wall2.Name = "Ex_Flush_Wall2"
        Me.Ex_Flush_Wall2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_Flush_Wall2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Flush_Wall2.TabIndex = 87
        Me.Ex_Flush_Wall2.TabStop = False
        Me.Ex_Flush_Wall2.Tag = "2"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label120.Location = New System.Drawing.Point(207, 302)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(36, 14)
        Me.Label120.TabIndex = 84
        Me.Label120.Text = "51""  H"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Flush_Wall3
        '
        Me.Ex_Flush_Wall3.Image = CType(resources.GetObject("Ex_Flush_Wall3.Image"), System.Drawing.Image)
        Me.Ex_Flush_Wall3.InitialImage = Nothing
        Me.Ex_Flush_Wall3.Location = New System.Drawing.Point(281, 132)
        Me.Ex_Flush_Wall3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Flush_Wall3.Name = "Ex_Flush_Wall3"
        Me.Ex_Flush_Wall3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_Flush_Wall3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Flush_Wall3.TabIndex = 86
        Me.Ex_Flush_Wall3.TabStop = False
        Me.Ex_Flush_Wall3.Tag = "3"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label121.Location = New System.Drawing.Point(295, 302)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label121.Size = New System.Drawing.Size(36, 14)
        Me.Label121.TabIndex = 83
        Me.Label121.Text = "66""  H"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(31, 302)
        Me.Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label97.Size = New System.Drawing.Size(36, 14)
        Me.Label97.TabIndex = 74
        Me.Label97.Text = "29""  H"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Flush_Wall1
        '
        Me.Ex_Flush_Wall1.Image = CType(resources.GetObject("Ex_Flush_Wall1.Image"), System.Drawing.Image)
        Me.Ex_Flush_Wall1.InitialImage = Nothing
        Me.Ex_Flush_Wall1.Location = New System.Drawing.Point(105, 192)
        Me.Ex_Flush_Wall1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Flush_Wall1.Name = "Ex_Flush_Wall1"
        Me.Ex_Flush_Wall1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_Flush_Wall1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Flush_Wall1.TabIndex = 89
        Me.Ex_Flush_Wall1.TabStop = False
        Me.Ex_Flush_Wall1.Tag = "1"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label118.Location = New System.Drawing.Point(119, 302)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label118.Size = New System.Drawing.Size(36, 14)
        Me.Label118.TabIndex = 90
        Me.Label118.Text = "42""  H"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Flush_Wall0
        '
        Me.Ex_Flush_Wall0.Image = My.Resources.Resources.Flush_29
        Me.Ex_Flush_Wall0.InitialImage = Nothing
        Me.Ex_Flush_Wall0.Location = New System.Drawing.Point(17, 223)
        Me.Ex_Flush_Wall0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Flush_Wall0.Name = "Ex_Flush_Wall0"
        Me.Ex_Flush_Wall0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_Flush_Wall0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Flush_Wall0.TabIndex = 75
        Me.Ex_Flush_Wall0.TabStop = False
        Me.Ex_Flush_Wall0.Tag = "0"
        '
        'tbUNPER
        '
        Me.tbUNPER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUNPER.Controls.Add(Me.Label100)
        Me.tbUNPER.Controls.Add(Me.Ex_Elevated_Wall1)
        Me.tbUNPER.Controls.Add(Me.Ex_Elevated_Wall2)
        Me.tbUNPER.Controls.Add(Me.Ex_Elevated_Wall3)
        Me.tbUNPER.Controls.Add(Me.Label96)
        Me.tbUNPER.Controls.Add(Me.Label103)
        Me.tbUNPER.Controls.Add(Me.Ex_Elevated_Wall0)
        Me.tbUNPER.Controls.Add(Me.Label2)
        Me.tbUNPER.Controls.Add(Me.Label101)
        Me.tbUNPER.Location = New System.Drawing.Point(4, 24)
        Me.tbUNPER.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUNPER.Name = "tbUNPER"
        Me.tbUNPER.Size = New System.Drawing.Size(389, 462)
        Me.tbUNPER.TabIndex = 2
        Me.tbUNPER.Text = "UNPER"
        Me.tbUNPER.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(91, 31)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label100.Size = New System.Drawing.Size(144, 14)
        Me.Label100.TabIndex = 92
        Me.Label100.Text = "Elevated Panel Wall (UNPER)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Elevated_Wall1
        '
        Me.Ex_Elevated_Wall1.Image = CType(resources.GetObject("Ex_Elevated_Wall1.Image"), System.Drawing.Image)
        Me.Ex_Elevated_Wall1.InitialImage = Nothing
        Me.Ex_Elevated_Wall1.Location = New System.Drawing.Point(105, 192)
        Me.Ex_Elevated_Wall1.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Elevated_Wall1.Name = "Ex_Elevated_Wall1"
        Me.Ex_Elevated_Wall1.Size = New System.Drawing.Size(75, 102)
        Me.Ex_Elevated_Wall1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Elevated_Wall1.TabIndex = 79
        Me.Ex_Elevated_Wall1.TabStop = False
        Me.Ex_Elevated_Wall1.Tag = "1"
        '
        'Ex_Elevated_Wall2
        '
        Me.Ex_Elevated_Wall2.Image = CType(resources.GetObject("Ex_Elevated_Wall2.Image"), System.Drawing.Image)
        Me.Ex_Elevated_Wall2.InitialImage = Nothing
        Me.Ex_Elevated_Wall2.Location = New System.Drawing.Point(193, 162)
        Me.Ex_Elevated_Wall2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Elevated_Wall2.Name = "Ex_Elevated_Wall2"
        Me.Ex_Elevated_Wall2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_Elevated_Wall2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Elevated_Wall2.TabIndex = 76
        Me.Ex_Elevated_Wall2.TabStop = False
        Me.Ex_Elevated_Wall2.Tag = "2"
        '
        'Ex_Elevated_Wall3
        '
        Me.Ex_Elevated_Wall3.Image = CType(resources.GetObject("Ex_Elevated_Wall3.Image"), System.Drawing.Image)
        Me.Ex_Elevated_Wall3.InitialImage = Nothing
        Me.Ex_Elevated_Wall3.Location = New System.Drawing.Point(281, 132)
        Me.Ex_Elevated_Wall3.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Elevated_Wall3.Name = "Ex_Elevated_Wall3"
        Me.Ex_Elevated_Wall3.Size = New System.Drawing.Size(75, 162)
        Me.Ex_Elevated_Wall3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Elevated_Wall3.TabIndex = 74
        Me.Ex_Elevated_Wall3.TabStop = False
        Me.Ex_Elevated_Wall3.Tag = "3"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(207, 302)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label96.Size = New System.Drawing.Size(36, 14)
        Me.Label96.TabIndex = 78
        Me.Label96.Text = "51""  H"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Location = New System.Drawing.Point(31, 302)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label103.Size = New System.Drawing.Size(36, 14)
        Me.Label103.TabIndex = 65
        Me.Label103.Text = "29""  H"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Elevated_Wall0
        '
        Me.Ex_Elevated_Wall0.Image = CType(resources.GetObject("Ex_Elevated_Wall0.Image"), System.Drawing.Image)
        Me.Ex_Elevated_Wall0.InitialImage = Nothing
        Me.Ex_Elevated_Wall0.Location = New System.Drawing.Point(17, 223)
        Me.Ex_Elevated_Wall0.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Elevated_Wall0.Name = "Ex_Elevated_Wall0"
        Me.Ex_Elevated_Wall0.Size = New System.Drawing.Size(75, 72)
        Me.Ex_Elevated_Wall0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Elevated_Wall0.TabIndex = 73
        Me.Ex_Elevated_Wall0.TabStop = False
        Me.Ex_Elevated_Wall0.Tag = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(119, 302)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(36, 14)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "42""  H"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(295, 302)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label101.Size = New System.Drawing.Size(36, 14)
        Me.Label101.TabIndex = 67
        Me.Label101.Text = "66""  H"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbUNPC
        '
        Me.tbUNPC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUNPC.Controls.Add(Me.Ex_Convertible_Wall2)
        Me.tbUNPC.Controls.Add(Me.Label102)
        Me.tbUNPC.Controls.Add(Me.Label105)
        Me.tbUNPC.Controls.Add(Me.Label106)
        Me.tbUNPC.Controls.Add(Me.Ex_Convertible_Wall1)
        Me.tbUNPC.Controls.Add(Me.Ex_Convertible_Wall0)
        Me.tbUNPC.Controls.Add(Me.Ex_Convertible_Wall3)
        Me.tbUNPC.Controls.Add(Me.Label104)
        Me.tbUNPC.Controls.Add(Me.Label108)
        Me.tbUNPC.Location = New System.Drawing.Point(4, 24)
        Me.tbUNPC.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUNPC.Name = "tbUNPC"
        Me.tbUNPC.Padding = New System.Windows.Forms.Padding(4)
        Me.tbUNPC.Size = New System.Drawing.Size(389, 462)
        Me.tbUNPC.TabIndex = 0
        Me.tbUNPC.Text = "UNPC"
        Me.tbUNPC.UseVisualStyleBackColor = True
        '
        'Ex_Convertible_Wall2
        '
        Me.Ex_Convertible_Wall2.Image = CType(resources.GetObject("Ex_Convertible_Wall2.Image"), System.Drawing.Image)
        Me.Ex_Convertible_Wall2.InitialImage = Nothing
        Me.Ex_Convertible_Wall2.Location = New System.Drawing.Point(193, 162)
        Me.Ex_Convertible_Wall2.Margin = New System.Windows.Forms.Padding(4)
        Me.Ex_Convertible_Wall2.Name = "Ex_Convertible_Wall2"
        Me.Ex_Convertible_Wall2.Size = New System.Drawing.Size(75, 132)
        Me.Ex_Convertible_Wall2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ex_Convertible_Wall2.TabIndex = 97
        Me.Ex_Convertible_Wall2.TabStop = False
        Me.Ex_Convertible_Wall2.Tag = "2"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(87, 31)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label102.Size = New System.Drawing.Size(151, 14)
        Me.Label102.TabIndex = 100
        Me.Label102.Text = "Convertible Panel Wall (UNPC)"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(207, 302)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label105.Size = New System.Drawing.Size(36, 14)
        Me.Label105.TabIndex = 95
        Me.Label105.Text = "51""  H"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(295, 302)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label106.Size = New System.Drawing.Size(36, 14)
        Me.Label106.TabIndex = 94
        Me.Label106.Text = "66""  H"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ex_Convertible_Wall1
        '
        Me.Ex_Convertible_Wall1.Image = CType(resources.GetObject("Ex_Convertible_Wall1.Image"), System.Drawing.Image)
        Me.Ex_Convertible_Wall1.InitialImage = Nothing
        Me.Ex_Convertible_Wall1.Location = New System.Drawing.Point(105, 192)
        Me.Ex_Convertible_Wall1.Margin = New System.Windows.Forms.Padding(4)
    End Sub
End Class
