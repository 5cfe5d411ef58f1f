Partial Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmPanelBuilder))
        Me.Ex_Architectural_Floor41.Name = "Ex_Architectural_Floor41"
        Me.Ex_Architectural_Floor41.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Architectural_Floor41.TabIndex = 68
        Me.Ex_Architectural_Floor41.TabStop = False
        Me.Ex_Architectural_Floor41.Tag = "11"
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Location = New System.Drawing.Point(50, 356)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(39, 15)
        Me.Label91.TabIndex = 70
        Me.Label91.Text = "35""  H"
        Me.Ex_Architectural_Floor35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_Floor35.Image = CType(resources.GetObject("Ex_Architectural_Floor35.Image"), System.Drawing.Image)
        Me.Ex_Architectural_Floor35.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Architectural_Floor35.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_Floor35.Name = "Ex_Architectural_Floor35"
        Me.Ex_Architectural_Floor35.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Architectural_Floor35.TabIndex = 67
        Me.Ex_Architectural_Floor35.TabStop = False
        Me.Ex_Architectural_Floor35.Tag = "9"
        Me.Ex_Architectural_Floor20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Architectural_Floor20.Image = CType(resources.GetObject("Ex_Architectural_Floor20.Image"), System.Drawing.Image)
        Me.Ex_Architectural_Floor20.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Architectural_Floor20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Architectural_Floor20.Name = "Ex_Architectural_Floor20"
        Me.Ex_Architectural_Floor20.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Architectural_Floor20.TabIndex = 66
        Me.Ex_Architectural_Floor20.TabStop = False
        Me.Ex_Architectural_Floor20.Tag = "4"
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(190, 356)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(39, 15)
        Me.Label90.TabIndex = 71
        Me.Label90.Text = "41""  H"
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Location = New System.Drawing.Point(50, 91)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(39, 15)
        Me.Label92.TabIndex = 69
        Me.Label92.Text = "20""  H"
        Me.TabPage97.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage97.Controls.Add(Me.Label256)
        Me.TabPage97.Controls.Add(Me.Ex_Arch_Floor_Corridor29)
        Me.TabPage97.Controls.Add(Me.Ex_Arch_Floor_Corridor20)
        Me.TabPage97.Controls.Add(Me.Label219)
        Me.TabPage97.Controls.Add(Me.Ex_Arch_Floor_Corridor41)
        Me.TabPage97.Controls.Add(Me.Label220)
        Me.TabPage97.Controls.Add(Me.Label218)
        Me.TabPage97.Controls.Add(Me.Ex_Arch_Floor_Corridor35)
        Me.TabPage97.Location = New System.Drawing.Point(4, 24)
        Me.TabPage97.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage97.Name = "TabPage97"
        Me.TabPage97.Size = New System.Drawing.Size(306, 443)
        Me.TabPage97.TabIndex = 1
        Me.TabPage97.Text = "Corridor Width - KERFC"
        Me.TabPage97.UseVisualStyleBackColor = True
        Me.Label256.AutoSize = True
        Me.Label256.BackColor = System.Drawing.Color.Transparent
        Me.Label256.Location = New System.Drawing.Point(190, 122)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(39, 15)
        Me.Label256.TabIndex = 80
        Me.Label256.Text = "29""  H"
        Me.Ex_Arch_Floor_Corridor29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Arch_Floor_Corridor29.Image = CType(resources.GetObject("Ex_Arch_Floor_Corridor29.Image"), System.Drawing.Image)
        Me.Ex_Arch_Floor_Corridor29.Location = New System.Drawing.Point(150, 11)
        Me.Ex_Arch_Floor_Corridor29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Arch_Floor_Corridor29.Name = "Ex_Arch_Floor_Corridor29"
        Me.Ex_Arch_Floor_Corridor29.Size = New System.Drawing.Size(115, 88)
        Me.Ex_Arch_Floor_Corridor29.TabIndex = 79
        Me.Ex_Arch_Floor_Corridor29.TabStop = False
        Me.Ex_Arch_Floor_Corridor29.Tag = "7"
        Me.Ex_Arch_Floor_Corridor20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Arch_Floor_Corridor20.Image = CType(resources.GetObject("Ex_Arch_Floor_Corridor20.Image"), System.Drawing.Image)
        Me.Ex_Arch_Floor_Corridor20.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Arch_Floor_Corridor20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Arch_Floor_Corridor20.Name = "Ex_Arch_Floor_Corridor20"
        Me.Ex_Arch_Floor_Corridor20.Size = New System.Drawing.Size(115, 60)
        Me.Ex_Arch_Floor_Corridor20.TabIndex = 73
        Me.Ex_Arch_Floor_Corridor20.TabStop = False
        Me.Ex_Arch_Floor_Corridor20.Tag = "4"
        Me.Label219.AutoSize = True
        Me.Label219.BackColor = System.Drawing.Color.Transparent
        Me.Label219.Location = New System.Drawing.Point(50, 356)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(39, 15)
        Me.Label219.TabIndex = 77
        Me.Label219.Text = "35""  H"
        Me.Ex_Arch_Floor_Corridor41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Arch_Floor_Corridor41.Image = CType(resources.GetObject("Ex_Arch_Floor_Corridor41.Image"), System.Drawing.Image)
        Me.Ex_Arch_Floor_Corridor41.Location = New System.Drawing.Point(150, 198)
        Me.Ex_Arch_Floor_Corridor41.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Arch_Floor_Corridor41.Name = "Ex_Arch_Floor_Corridor41"
        Me.Ex_Arch_Floor_Corridor41.Size = New System.Drawing.Size(115, 123)
        Me.Ex_Arch_Floor_Corridor41.TabIndex = 75
        Me.Ex_Arch_Floor_Corridor41.TabStop = False
        Me.Ex_Arch_Floor_Corridor41.Tag = "11"
        Me.Label220.AutoSize = True
        Me.Label220.BackColor = System.Drawing.Color.Transparent
        Me.Label220.Location = New System.Drawing.Point(50, 91)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(39, 15)
        Me.Label220.TabIndex = 76
        Me.Label220.Text = "20""  H"
        Me.Label218.AutoSize = True
        Me.Label218.BackColor = System.Drawing.Color.Transparent
        Me.Label218.Location = New System.Drawing.Point(190, 356)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(39, 15)
        Me.Label218.TabIndex = 78
        Me.Label218.Text = "41""  H"
        Me.Ex_Arch_Floor_Corridor35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Arch_Floor_Corridor35.Image = CType(resources.GetObject("Ex_Arch_Floor_Corridor35.Image"), System.Drawing.Image)
        Me.Ex_Arch_Floor_Corridor35.Location = New System.Drawing.Point(10, 220)
        Me.Ex_Arch_Floor_Corridor35.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Arch_Floor_Corridor35.Name = "Ex_Arch_Floor_Corridor35"
        Me.Ex_Arch_Floor_Corridor35.Size = New System.Drawing.Size(115, 106)
        Me.Ex_Arch_Floor_Corridor35.TabIndex = 74
        Me.Ex_Arch_Floor_Corridor35.TabStop = False
        Me.Ex_Arch_Floor_Corridor35.Tag = "9"
        Me.TabPage16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage16.Location = New System.Drawing.Point(4, 24)
        Me.TabPage16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(305, 434)
        Me.TabPage16.TabIndex = 3
        Me.TabPage16.Text = "VKEC"
        Me.TabPage16.UseVisualStyleBackColor = True
        Me.tbpgKEBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbpgKEBW.Controls.Add(Me.Label275)
        Me.tbpgKEBW.Controls.Add(Me.TabControl24)
        Me.tbpgKEBW.Location = New System.Drawing.Point(4, 24)
        Me.tbpgKEBW.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpgKEBW.Name = "tbpgKEBW"
        Me.tbpgKEBW.Size = New System.Drawing.Size(306, 473)
        Me.tbpgKEBW.TabIndex = 5
        Me.tbpgKEBW.Text = "KEBW"
        Me.tbpgKEBW.UseVisualStyleBackColor = True
        Me.TabControl24.Controls.Add(Me.TabPage10)
        Me.TabControl24.Controls.Add(Me.TabPage100)
        Me.TabControl24.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl24.Name = "TabControl24"
        Me.TabControl24.Padding = New System.Drawing.Point(53, 3)
        Me.TabControl24.SelectedIndex = 0
        Me.TabControl24.Size = New System.Drawing.Size(314, 471)
        Me.TabControl24.TabIndex = 165
        Me.TabControl24.TabStop = False
        Me.TabControl24.Tag = "0"
        Me.TabPage10.BackColor = System.Drawing.Color.White
        Me.TabPage10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage10.Controls.Add(Me.Ex_Baseboard3)
        Me.TabPage10.Controls.Add(Me.Label175)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage10.Size = New System.Drawing.Size(306, 443)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "KEBWS"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.Color.Transparent
        Me.Label175.Location = New System.Drawing.Point(52, 30)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(30, 15)
        Me.Label175.TabIndex = 96
        Me.Label175.Text = "5"" H"
        Me.TabPage100.BackColor = System.Drawing.Color.White
        Me.TabPage100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage100.Controls.Add(Me.Label207)
        Me.TabPage100.Controls.Add(Me.Ex_Baseboard6)
        Me.TabPage100.Location = New System.Drawing.Point(4, 24)
        Me.TabPage100.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage100.Name = "TabPage100"
        Me.TabPage100.Size = New System.Drawing.Size(306, 443)
        Me.TabPage100.TabIndex = 1
        Me.TabPage100.Text = "KEBWC"
        Me.Label207.AutoSize = True
        Me.Label207.BackColor = System.Drawing.Color.Transparent
        Me.Label207.Location = New System.Drawing.Point(52, 30)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(30, 15)
        Me.Label207.TabIndex = 103
        Me.Label207.Text = "5"" H"
        Me.Ex_Baseboard6.Image = CType(resources.GetObject("Ex_Baseboard6.Image"), System.Drawing.Image)
        Me.Ex_Baseboard6.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard6.Name = "Ex_Baseboard6"
        Me.Ex_Baseboard6.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard6.TabIndex = 102
        Me.Ex_Baseboard6.TabStop = False
        Me.Ex_Baseboard6.Tag = "13"
        Me.Label269.AutoSize = True
        Me.Label269.BackColor = System.Drawing.Color.Transparent
        Me.Label269.Location = New System.Drawing.Point(51, 6)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(151, 15)
        Me.Label269.TabIndex = 105
        Me.Label269.Text = "Baseboard Element - Fabric"
        Me.Ex_Baseboard5.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Baseboard5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Baseboard5.Image = My.Resources.Resources.Fabric
        Me.Ex_Baseboard5.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard5.Name = "Ex_Baseboard5"
        Me.Ex_Baseboard5.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard5.TabIndex = 100
        Me.Ex_Baseboard5.TabStop = False
        Me.Ex_Baseboard5.Tag = "13"
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.Color.Transparent
        Me.Label208.Location = New System.Drawing.Point(52, 30)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(30, 15)
        Me.Label208.TabIndex = 101
        Me.Label208.Text = "5"" H"
        Me.Ex_Baseboard4.BackColor = System.Drawing.Color.Silver
        Me.Ex_Baseboard4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Baseboard4.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard4.Name = "Ex_Baseboard4"
        Me.Ex_Baseboard4.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard4.TabIndex = 98
        Me.Ex_Baseboard4.TabStop = False
        Me.Ex_Baseboard4.Tag = "13"
        Me.Label209.AutoSize = True
        Me.Label209.BackColor = System.Drawing.Color.Transparent
        Me.Label209.Location = New System.Drawing.Point(52, 30)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(30, 15)
        Me.Label209.TabIndex = 99
        Me.Label209.Text = "5"" H"
        Me.TabPage8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage8.Controls.Add(Me.Label205)
        Me.TabPage8.Controls.Add(Me.TabControl22)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(306, 473)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "KEBM"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.Color.Transparent
        Me.Label205.Location = New System.Drawing.Point(58, 6)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(149, 15)
        Me.Label205.TabIndex = 97
        Me.Label205.Text = "Baseboard Element - Metal"
        Me.TabControl22.Controls.Add(Me.TabPage82)
        Me.TabControl22.Controls.Add(Me.TabPage98)
        Me.TabControl22.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl22.Name = "TabControl22"
        Me.TabControl22.Padding = New System.Drawing.Point(13, 3)
        Me.TabControl22.SelectedIndex = 0
        Me.TabControl22.Size = New System.Drawing.Size(314, 442)
        Me.TabControl22.TabIndex = 224
        Me.TabControl22.TabStop = False
        Me.TabControl22.Tag = "0"
        Me.TabPage82.BackColor = System.Drawing.Color.White
        Me.TabPage82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage82.Controls.Add(Me.Ex_Baseboard1)
        Me.TabPage82.Controls.Add(Me.Label173)
        Me.TabPage82.Location = New System.Drawing.Point(4, 24)
        Me.TabPage82.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage82.Name = "TabPage82"
        Me.TabPage82.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage82.Size = New System.Drawing.Size(306, 414)
        Me.TabPage82.TabIndex = 0
        Me.TabPage82.Text = "Standard Width - KEBMS"
        Me.TabPage82.UseVisualStyleBackColor = True
        Me.Ex_Baseboard1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Ex_Baseboard1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Baseboard1.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard1.Name = "Ex_Baseboard1"
        Me.Ex_Baseboard1.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard1.TabIndex = 90
        Me.Ex_Baseboard1.TabStop = False
        Me.Ex_Baseboard1.Tag = "13"
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Location = New System.Drawing.Point(52, 30)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(30, 15)
        Me.Label173.TabIndex = 91
        Me.Label173.Text = "5"" H"
        Me.TabPage98.BackColor = System.Drawing.Color.White
        Me.TabPage98.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage98.Controls.Add(Me.Label209)
        Me.TabPage98.Controls.Add(Me.Ex_Baseboard4)
        Me.TabPage98.Location = New System.Drawing.Point(4, 24)
        Me.TabPage98.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage98.Name = "TabPage98"
        Me.TabPage98.Size = New System.Drawing.Size(306, 414)
        Me.TabPage98.TabIndex = 1
        Me.TabPage98.Text = "Corridor Width - KEBMC"
        Me.TabPage22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage22.Controls.Add(Me.Label269)
        Me.TabPage22.Controls.Add(Me.TabControl23)
        Me.TabPage22.Location = New System.Drawing.Point(4, 24)
        Me.TabPage22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Size = New System.Drawing.Size(306, 473)
        Me.TabPage22.TabIndex = 6
        Me.TabPage22.Text = "KEBF"
        Me.TabPage22.UseVisualStyleBackColor = True
        Me.TabControl23.Controls.Add(Me.TabPage12)
        Me.TabControl23.Controls.Add(Me.TabPage99)
        Me.TabControl23.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl23.Name = "TabControl23"
        Me.TabControl23.Padding = New System.Drawing.Point(55, 3)
        Me.TabControl23.SelectedIndex = 0
        Me.TabControl23.Size = New System.Drawing.Size(314, 442)
        Me.TabControl23.TabIndex = 165
        Me.TabControl23.TabStop = False
        Me.TabControl23.Tag = "0"
        Me.TabPage12.BackColor = System.Drawing.Color.White
        Me.TabPage12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage12.Controls.Add(Me.Label174)
        Me.TabPage12.Controls.Add(Me.Ex_Baseboard2)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage12.Size = New System.Drawing.Size(306, 414)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "KEBFS"
        Me.TabPage12.UseVisualStyleBackColor = True
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.Color.Transparent
        Me.Label174.Location = New System.Drawing.Point(52, 30)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(30, 15)
        Me.Label174.TabIndex = 94
        Me.Label174.Text = "5"" H"
        Me.Ex_Baseboard2.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.Ex_Baseboard2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Baseboard2.Image = My.Resources.Resources.Fabric
        Me.Ex_Baseboard2.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard2.Name = "Ex_Baseboard2"
        Me.Ex_Baseboard2.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard2.TabIndex = 93
        Me.Ex_Baseboard2.TabStop = False
        Me.Ex_Baseboard2.Tag = "13"
        Me.TabPage99.BackColor = System.Drawing.Color.White
        Me.TabPage99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage99.Controls.Add(Me.Ex_Baseboard5)
        Me.TabPage99.Controls.Add(Me.Label208)
        Me.TabPage99.Location = New System.Drawing.Point(4, 24)
        Me.TabPage99.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage99.Name = "TabPage99"
        Me.TabPage99.Size = New System.Drawing.Size(306, 414)
        Me.TabPage99.TabIndex = 1
        Me.TabPage99.Text = "KEBFC"
        Me.Tab_Page15.Controls.Add(Me.TabPage8)
        Me.Tab_Page15.Controls.Add(Me.TabPage22)
        Me.Tab_Page15.Controls.Add(Me.tbpgKEBW)
        Me.Tab_Page15.Controls.Add(Me.tbpgKEBA)
        Me.Tab_Page15.Location = New System.Drawing.Point(406, 78)
        Me.Tab_Page15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Tab_Page15.Name = "Tab_Page15"
        Me.Tab_Page15.Padding = New System.Drawing.Point(20, 3)
        Me.Tab_Page15.SelectedIndex = 0
        Me.Tab_Page15.Size = New System.Drawing.Size(314, 501)
        Me.Tab_Page15.TabIndex = 85
        Me.Tab_Page15.TabStop = False
        Me.Tab_Page15.Tag = "15"
        Me.tbpgKEBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbpgKEBA.Controls.Add(Me.Label114)
        Me.tbpgKEBA.Controls.Add(Me.TabControl25)
        Me.tbpgKEBA.Location = New System.Drawing.Point(4, 24)
        Me.tbpgKEBA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpgKEBA.Name = "tbpgKEBA"
        Me.tbpgKEBA.Size = New System.Drawing.Size(306, 473)
        Me.tbpgKEBA.TabIndex = 8
        Me.tbpgKEBA.Text = "KEBA"
        Me.tbpgKEBA.UseVisualStyleBackColor = True
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(38, 6)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(173, 15)
        Me.Label114.TabIndex = 103
        Me.Label114.Text = "Baseboard Elements - Laminate"
        Me.TabControl25.Controls.Add(Me.TabPage38)
        Me.TabControl25.Controls.Add(Me.TabPage101)
        Me.TabControl25.Location = New System.Drawing.Point(-6, 30)
        Me.TabControl25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl25.Name = "TabControl25"
        Me.TabControl25.Padding = New System.Drawing.Point(14, 3)
        Me.TabControl25.SelectedIndex = 0
        Me.TabControl25.Size = New System.Drawing.Size(314, 442)
        Me.TabControl25.TabIndex = 165
        Me.TabControl25.TabStop = False
        Me.TabControl25.Tag = "0"
        Me.TabPage38.AutoScroll = True
        Me.TabPage38.BackColor = System.Drawing.Color.White
        Me.TabPage38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage38.Controls.Add(Me.Label342)
        Me.TabPage38.Controls.Add(Me.Ex_Baseboard7)
        Me.TabPage38.Location = New System.Drawing.Point(4, 24)
        Me.TabPage38.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage38.Name = "TabPage38"
        Me.TabPage38.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage38.Size = New System.Drawing.Size(306, 414)
        Me.TabPage38.TabIndex = 0
        Me.TabPage38.Text = "Standard Width - KEBAS"
        Me.TabPage38.UseVisualStyleBackColor = True
        Me.Label342.AutoSize = True
        Me.Label342.BackColor = System.Drawing.Color.Transparent
        Me.Label342.Location = New System.Drawing.Point(52, 30)
        Me.Label342.Name = "Label342"
        Me.Label342.Size = New System.Drawing.Size(30, 15)
        Me.Label342.TabIndex = 99
        Me.Label342.Text = "5"" H"
        Me.Ex_Baseboard7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Baseboard7.Image = My.Resources.Resources.Laminate
        Me.Ex_Baseboard7.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard7.Name = "Ex_Baseboard7"
        Me.Ex_Baseboard7.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard7.TabIndex = 98
        Me.Ex_Baseboard7.TabStop = False
        Me.Ex_Baseboard7.Tag = "13"
        Me.TabPage101.BackColor = System.Drawing.Color.White
        Me.TabPage101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage101.Controls.Add(Me.Label276)
        Me.TabPage101.Controls.Add(Me.Ex_Baseboard8)
        Me.TabPage101.Location = New System.Drawing.Point(4, 24)
        Me.TabPage101.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage101.Name = "TabPage101"
        Me.TabPage101.Size = New System.Drawing.Size(306, 414)
        Me.TabPage101.TabIndex = 1
        Me.TabPage101.Text = "Corridor Width - KEBAC"
        Me.Label276.AutoSize = True
        Me.Label276.BackColor = System.Drawing.Color.Transparent
        Me.Label276.Location = New System.Drawing.Point(52, 30)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(30, 15)
        Me.Label276.TabIndex = 102
        Me.Label276.Text = "5"" H"
        Me.Ex_Baseboard8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ex_Baseboard8.Image = CType(resources.GetObject("Ex_Baseboard8.Image"), System.Drawing.Image)
        Me.Ex_Baseboard8.Location = New System.Drawing.Point(10, 11)
        Me.Ex_Baseboard8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ex_Baseboard8.Name = "Ex_Baseboard8"
        Me.Ex_Baseboard8.Size = New System.Drawing.Size(115, 15)
        Me.Ex_Baseboard8.TabIndex = 101
        Me.Ex_Baseboard8.TabStop = False
        Me.Ex_Baseboard8.Tag = "13"
        Me.mnuClearAll.Image = CType(resources.GetObject("mnuClearAll.Image"), System.Drawing.Image)
        Me.mnuClearAll.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuClearAll.Name = "mnuClearAll"
        Me.mnuClearAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuClearAll.Size = New System.Drawing.Size(267, 26)
        Me.mnuClearAll.Text = "Clear All Elements"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(264, 6)
        Me.mnuRemoveAll.Image = CType(resources.GetObject("mnuRemoveAll.Image"), System.Drawing.Image)
        Me.mnuRemoveAll.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuRemoveAll.Name = "mnuRemoveAll"
        Me.mnuRemoveAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuRemoveAll.Size = New System.Drawing.Size(267, 26)
        Me.mnuRemoveAll.Text = "Remove All Add-On Frame"
        Me.mnuMatch.Image = CType(resources.GetObject("mnuMatch.Image"), System.Drawing.Image)
        Me.mnuMatch.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuMatch.Name = "mnuMatch"
        Me.mnuMatch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuMatch.Size = New System.Drawing.Size(267, 26)
        Me.mnuMatch.Text = "Match Inside to Outside"
        Me.mnuRemoveTop.Image = CType(resources.GetObject("mnuRemoveTop.Image"), System.Drawing.Image)
        Me.mnuRemoveTop.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuRemoveTop.Name = "mnuRemoveTop"
        Me.mnuRemoveTop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuRemoveTop.Size = New System.Drawing.Size(267, 26)
        Me.mnuRemoveTop.Text = "Remove Top Add-On Frame"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(264, 6)
        Me.mnuSIFTag4.Name = "mnuSIFTag4"
        Me.mnuSIFTag4.Size = New System.Drawing.Size(233, 22)
        Me.mnuSIFTag4.Text = "SIF Tag4"
        Me.mnuProperties.Image = CType(resources.GetObject("mnuProperties.Image"), System.Drawing.Image)
        Me.mnuProperties.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.Size = New System.Drawing.Size(267, 26)
        Me.mnuProperties.Text = "Properties"
        Me.mnuPanelOptions.Image = CType(resources.GetObject("mnuPanelOptions.Image"), System.Drawing.Image)
        Me.mnuPanelOptions.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPanelOptions.Name = "mnuPanelOptions"
        Me.mnuPanelOptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuPanelOptions.Size = New System.Drawing.Size(267, 26)
        Me.mnuPanelOptions.Text = "&Panel Options"
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFlattened, Me.mnuPanelMatrix, Me.ToolStripSeparator3, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        Me.mnuFlattened.Checked = True
        Me.mnuFlattened.CheckOnClick = True
        Me.mnuFlattened.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFlattened.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFlattened.Name = "mnuFlattened"
        Me.mnuFlattened.Size = New System.Drawing.Size(192, 22)
        Me.mnuFlattened.Text = "Flattened (Mandatory)"
        Me.mnuPanelMatrix.Name = "mnuPanelMatrix"
        Me.mnuPanelMatrix.Size = New System.Drawing.Size(192, 22)
        Me.mnuPanelMatrix.Text = "Panel Matrix"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        Me.mnuAbout.Image = CType(resources.GetObject("mnuAbout.Image"), System.Drawing.Image)
        Me.mnuAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAbout.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(192, 22)
        Me.mnuAbout.Text = "&About PanelBuilder"
        Me.mnuPopupTile.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuPopupTile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCatalogView_Tile, Me.mnuMakeSpecials, Me.munRemoveSpecials, Me.mnuTileColor, Me.mnuTextColor, Me.mnuGlazingFinish, Me.mnuPattern, Me.mnuPowerType, Me.mnuInsertTile, Me.mnuDeleteTile, Me.ToolStripSeparator11, Me.mnuTileProperties})
        Me.mnuPopupTile.Name = "mnuPopupTile"
        Me.mnuPopupTile.Size = New System.Drawing.Size(167, 296)
        Me.mnuCatalogView_Tile.Image = CType(resources.GetObject("mnuCatalogView_Tile.Image"), System.Drawing.Image)
        Me.mnuCatalogView_Tile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuCatalogView_Tile.Name = "mnuCatalogView_Tile"
        Me.mnuCatalogView_Tile.Size = New System.Drawing.Size(166, 26)
        Me.mnuCatalogView_Tile.Text = "Catalog View"
        Me.mnuCatalogView_Tile.Visible = False
        Me.mnuMakeSpecials.Image = CType(resources.GetObject("mnuMakeSpecials.Image"), System.Drawing.Image)
        Me.mnuMakeSpecials.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuMakeSpecials.Name = "mnuMakeSpecials"
        Me.mnuMakeSpecials.Size = New System.Drawing.Size(166, 26)
        Me.mnuMakeSpecials.Text = "Make Specials"
        Me.munRemoveSpecials.Image = CType(resources.GetObject("munRemoveSpecials.Image"), System.Drawing.Image)
        Me.munRemoveSpecials.ImageTransparentColor = System.Drawing.Color.White
        Me.munRemoveSpecials.Name = "munRemoveSpecials"
        Me.munRemoveSpecials.Size = New System.Drawing.Size(166, 26)
        Me.munRemoveSpecials.Text = "Remove Specials"
        Me.mnuTileColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTileToDefault, Me.mnuDefaultToTile, Me.ToolStripSeparator12, Me.mnuEditColor})
        Me.mnuTileColor.Image = CType(resources.GetObject("mnuTileColor.Image"), System.Drawing.Image)
        Me.mnuTileColor.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTileColor.Name = "mnuTileColor"
        Me.mnuTileColor.Size = New System.Drawing.Size(166, 26)
        Me.mnuTileColor.Text = " Element Color"
        Me.mnuTileToDefault.Image = CType(resources.GetObject("mnuTileToDefault.Image"), System.Drawing.Image)
        Me.mnuTileToDefault.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTileToDefault.Name = "mnuTileToDefault"
        Me.mnuTileToDefault.Size = New System.Drawing.Size(255, 22)
        Me.mnuTileToDefault.Text = "Set Element Color to Default Color"
        Me.mnuDefaultToTile.Image = CType(resources.GetObject("mnuDefaultToTile.Image"), System.Drawing.Image)
        Me.mnuDefaultToTile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuDefaultToTile.Name = "mnuDefaultToTile"
        Me.mnuDefaultToTile.Size = New System.Drawing.Size(255, 22)
        Me.mnuDefaultToTile.Text = "Set Default Color to Element Color"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(252, 6)
        Me.mnuEditColor.Image = CType(resources.GetObject("mnuEditColor.Image"), System.Drawing.Image)
        Me.mnuEditColor.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuEditColor.Name = "mnuEditColor"
        Me.mnuEditColor.Size = New System.Drawing.Size(255, 22)
        Me.mnuEditColor.Text = "Edit Color"
        Me.mnuTextColor.Image = CType(resources.GetObject("mnuTextColor.Image"), System.Drawing.Image)
        Me.mnuTextColor.Name = "mnuTextColor"
        Me.mnuTextColor.Size = New System.Drawing.Size(166, 26)
        Me.mnuTextColor.Text = "Text Color"
        Me.mnuTextColor.Visible = False
        Me.mnuGlazingFinish.Image = CType(resources.GetObject("mnuGlazingFinish.Image"), System.Drawing.Image)
        Me.mnuGlazingFinish.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.mnuGlazingFinish.Name = "mnuGlazingFinish"
        Me.mnuGlazingFinish.Size = New System.Drawing.Size(166, 26)
        Me.mnuGlazingFinish.Text = "Glazing Finish"
        Me.mnuPattern.Image = CType(resources.GetObject("mnuPattern.Image"), System.Drawing.Image)
        Me.mnuPattern.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPattern.Name = "mnuPattern"
        Me.mnuPattern.Size = New System.Drawing.Size(166, 26)
        Me.mnuPattern.Text = "Pattern"
        Me.mnuPowerType.Image = CType(resources.GetObject("mnuPowerType.Image"), System.Drawing.Image)
        Me.mnuPowerType.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPowerType.Name = "mnuPowerType"
        Me.mnuPowerType.Size = New System.Drawing.Size(166, 26)
        Me.mnuPowerType.Text = "Power Options"
        Me.mnuInsertTile.Image = CType(resources.GetObject("mnuInsertTile.Image"), System.Drawing.Image)
        Me.mnuInsertTile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuInsertTile.Name = "mnuInsertTile"
        Me.mnuInsertTile.Size = New System.Drawing.Size(166, 26)
        Me.mnuInsertTile.Text = "Insert Element"
        Me.mnuInsertTile.Visible = False
        Me.mnuDeleteTile.Image = CType(resources.GetObject("mnuDeleteTile.Image"), System.Drawing.Image)
        Me.mnuDeleteTile.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuDeleteTile.Name = "mnuDeleteTile"
        Me.mnuDeleteTile.Size = New System.Drawing.Size(166, 26)
        Me.mnuDeleteTile.Text = "Delete Element"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(163, 6)
        Me.mnuTileProperties.Image = CType(resources.GetObject("mnuTileProperties.Image"), System.Drawing.Image)
        Me.mnuTileProperties.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTileProperties.Name = "mnuTileProperties"
        Me.mnuTileProperties.Size = New System.Drawing.Size(166, 26)
        Me.mnuTileProperties.Text = "Properties"
        Me.picStatusBarColor.AutoSize = False
        Me.picStatusBarColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.picStatusBarColor.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.picStatusBarColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.picStatusBarColor.Name = "picStatusBarColor"
        Me.picStatusBarColor.Size = New System.Drawing.Size(23, 23)
        Me.picStatusBarColor.ToolTipText = "Default Fabric Color"
        Me.StatusBar.AllowMerge = False
        Me.StatusBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel0, Me.stbPN, Me.ToolStripStatusLabel8, Me.stbFormate, Me.picStatusBarColor, Me.ToolStripStatusLabel1})
        Me.StatusBar.Location = New System.Drawing.Point(0, 650)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Padding = New System.Windows.Forms.Padding(1, 0, 15, 0)
        Me.StatusBar.Size = New System.Drawing.Size(954, 28)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.Stretch = False
        Me.StatusBar.TabIndex = 164
        Me.ToolStripStatusLabel0.AutoSize = False
        Me.ToolStripStatusLabel0.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel0.Image = CType(resources.GetObject("ToolStripStatusLabel0.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel0.Name = "ToolStripStatusLabel0"
        Me.ToolStripStatusLabel0.Size = New System.Drawing.Size(590, 23)
        Me.ToolStripStatusLabel0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stbPN.AutoSize = False
        Me.stbPN.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stbPN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.stbPN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbPN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stbPN.Name = "stbPN"
        Me.stbPN.Size = New System.Drawing.Size(90, 23)
        Me.stbPN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel8.AutoSize = False
        Me.ToolStripStatusLabel8.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(100, 23)
        Me.stbFormate.AutoSize = False
        Me.stbFormate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stbFormate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbFormate.ForeColor = System.Drawing.Color.Black
        Me.stbFormate.Name = "stbFormate"
        Me.stbFormate.Size = New System.Drawing.Size(150, 23)
        Me.stbFormate.Text = "Flattened (Mandatory)"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(120, 15)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.mnuPreviewPanelType.Image = CType(resources.GetObject("mnuPreviewPanelType.Image"), System.Drawing.Image)
        Me.mnuPreviewPanelType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPreviewPanelType.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPreviewPanelType.Name = "mnuPreviewPanelType"
        Me.mnuPreviewPanelType.Size = New System.Drawing.Size(179, 26)
        Me.mnuPreviewPanelType.Text = "Pre&view Panel Type"
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Size = New System.Drawing.Size(179, 26)
        Me.mnuPrint.Text = "&Print"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        Me.mnuSaveAs.Image = CType(resources.GetObject("mnuSaveAs.Image"), System.Drawing.Image)
        Me.mnuSaveAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSaveAs.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(179, 26)
    End Sub

End Class
