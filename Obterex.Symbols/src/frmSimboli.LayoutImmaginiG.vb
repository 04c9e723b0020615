Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmSimboli))
        '
        '_ImgG1_5
        '
        Me._ImgG1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG1_5.Image = CType(resources.GetObject("_ImgG1_5.Image"), System.Drawing.Image)
        Me._ImgG1_5.Location = New System.Drawing.Point(144, 24)
        Me._ImgG1_5.Name = "_ImgG1_5"
        Me._ImgG1_5.Size = New System.Drawing.Size(25, 25)
        Me._ImgG1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG1_5.TabIndex = 29
        Me._ImgG1_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG1_5, "Lato Nord-Est")
        '
        '_ImgG1_6
        '
        Me._ImgG1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG1_6.Image = CType(resources.GetObject("_ImgG1_6.Image"), System.Drawing.Image)
        Me._ImgG1_6.Location = New System.Drawing.Point(176, 24)
        Me._ImgG1_6.Name = "_ImgG1_6"
        Me._ImgG1_6.Size = New System.Drawing.Size(25, 25)
        Me._ImgG1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG1_6.TabIndex = 30
        Me._ImgG1_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG1_6, "Lato Sud-Est")
        '
        '_ImgG1_1
        '
        Me._ImgG1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG1_1.Image = CType(resources.GetObject("_ImgG1_1.Image"), System.Drawing.Image)
        Me._ImgG1_1.Location = New System.Drawing.Point(16, 24)
        Me._ImgG1_1.Name = "_ImgG1_1"
        Me._ImgG1_1.Size = New System.Drawing.Size(25, 25)
        Me._ImgG1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG1_1.TabIndex = 31
        Me._ImgG1_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG1_1, "Lato Nord")
        '
        '_ImgG1_2
        '
        Me._ImgG1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG1_2.Image = CType(resources.GetObject("_ImgG1_2.Image"), System.Drawing.Image)
        Me._ImgG1_2.Location = New System.Drawing.Point(48, 24)
        Me._ImgG1_2.Name = "_ImgG1_2"
        Me._ImgG1_2.Size = New System.Drawing.Size(25, 25)
        Me._ImgG1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG1_2.TabIndex = 32
        Me._ImgG1_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG1_2, "Lato Est")
        '
        'TabG2
        '
        Me.TabG2.Controls.Add(Me.CartellaG2)
        Me.TabG2.Location = New System.Drawing.Point(4, 22)
        Me.TabG2.Name = "TabG2"
        Me.TabG2.Size = New System.Drawing.Size(289, 167)
        Me.TabG2.TabIndex = 1
        Me.TabG2.Text = "Punta-Parte-Piede-Estremità"
        Me.ToolTip1.SetToolTip(Me.TabG2, "Punta-Parte-Piede-Estremità")
        Me.TabG2.ToolTipText = "Punta-Parte-Piede-Estremità"
        Me.TabG2.UseVisualStyleBackColor = True
        '
        'CartellaG2
        '
        Me.CartellaG2.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaG2.Controls.Add(Me._ImgG2_1)
        Me.CartellaG2.Controls.Add(Me._ImgG2_4)
        Me.CartellaG2.Controls.Add(Me._ImgG2_3)
        Me.CartellaG2.Controls.Add(Me._ImgG2_2)
        Me.CartellaG2.Controls.Add(Me._ImgG2_0)
        Me.CartellaG2.Controls.Add(Me._ImgG2_5)
        Me.CartellaG2.Controls.Add(Me._ImgG2_6)
        Me.CartellaG2.Controls.Add(Me._ImgG2_7)
        Me.CartellaG2.Controls.Add(Me._ImgG2_8)
        Me.CartellaG2.Controls.Add(Me._ImgG2_9)
        Me.CartellaG2.Controls.Add(Me._ImgG2_10)
        Me.CartellaG2.Controls.Add(Me._ImgG2_11)
        Me.CartellaG2.Controls.Add(Me._ImgG2_12)
        Me.CartellaG2.Controls.Add(Me._ImgG2_13)
        Me.CartellaG2.Controls.Add(Me._ImgG2_14)
        Me.CartellaG2.Controls.Add(Me._ImgG2_15)
        Me.CartellaG2.Controls.Add(Me._ImgG2_16)
        Me.CartellaG2.Controls.Add(Me._ImgG2_17)
        Me.CartellaG2.Controls.Add(Me._ImgG2_18)
        Me.CartellaG2.Controls.Add(Me._ImgG2_19)
        Me.CartellaG2.Controls.Add(Me._ImgG2_20)
        Me.CartellaG2.Controls.Add(Me._ImgG2_21)
        Me.CartellaG2.Controls.Add(Me._ImgG2_22)
        Me.CartellaG2.Controls.Add(Me._ImgG2_23)
        Me.CartellaG2.Controls.Add(Me._ImgG2_24)
        Me.CartellaG2.Controls.Add(Me._ImgG2_25)
        Me.CartellaG2.Controls.Add(Me._ImgG2_26)
        Me.CartellaG2.Controls.Add(Me._ImgG2_27)
        Me.CartellaG2.Controls.Add(Me._ImgG2_28)
        Me.CartellaG2.Controls.Add(Me._ImgG2_29)
        Me.CartellaG2.Controls.Add(Me._ImgG2_30)
        Me.CartellaG2.Controls.Add(Me._ImgG2_31)
        Me.CartellaG2.Controls.Add(Me._ImgG2_32)
        Me.CartellaG2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaG2.Location = New System.Drawing.Point(4, 3)
        Me.CartellaG2.Name = "CartellaG2"
        Me.CartellaG2.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaG2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaG2.Size = New System.Drawing.Size(281, 161)
        Me.CartellaG2.TabIndex = 2
        Me.CartellaG2.TabStop = False
        '
        '_ImgG2_1
        '
        Me._ImgG2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_1.Image = CType(resources.GetObject("_ImgG2_1.Image"), System.Drawing.Image)
        Me._ImgG2_1.Location = New System.Drawing.Point(16, 24)
        Me._ImgG2_1.Name = "_ImgG2_1"
        Me._ImgG2_1.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_1.TabIndex = 0
        Me._ImgG2_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_1, "Punta Nord")
        '
        '_ImgG2_4
        '
        Me._ImgG2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_4.Image = CType(resources.GetObject("_ImgG2_4.Image"), System.Drawing.Image)
        Me._ImgG2_4.Location = New System.Drawing.Point(112, 24)
        Me._ImgG2_4.Name = "_ImgG2_4"
        Me._ImgG2_4.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_4.TabIndex = 1
        Me._ImgG2_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_4, "Punta Ovest")
        '
        '_ImgG2_3
        '
        Me._ImgG2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_3.Image = CType(resources.GetObject("_ImgG2_3.Image"), System.Drawing.Image)
        Me._ImgG2_3.Location = New System.Drawing.Point(80, 24)
        Me._ImgG2_3.Name = "_ImgG2_3"
        Me._ImgG2_3.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_3.TabIndex = 2
        Me._ImgG2_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_3, "Punta Sud")
        '
        '_ImgG2_2
        '
        Me._ImgG2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_2.Image = CType(resources.GetObject("_ImgG2_2.Image"), System.Drawing.Image)
        Me._ImgG2_2.Location = New System.Drawing.Point(48, 24)
        Me._ImgG2_2.Name = "_ImgG2_2"
        Me._ImgG2_2.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_2.TabIndex = 3
        Me._ImgG2_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_2, "Punta Est")
        '
        '_ImgG2_0
        '
        Me._ImgG2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_0.Location = New System.Drawing.Point(272, 8)
        Me._ImgG2_0.Name = "_ImgG2_0"
        Me._ImgG2_0.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_0.TabIndex = 4
        Me._ImgG2_0.TabStop = False
        '
        '_ImgG2_5
        '
        Me._ImgG2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_5.Image = CType(resources.GetObject("_ImgG2_5.Image"), System.Drawing.Image)
        Me._ImgG2_5.Location = New System.Drawing.Point(144, 24)
        Me._ImgG2_5.Name = "_ImgG2_5"
        Me._ImgG2_5.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_5.TabIndex = 5
        Me._ImgG2_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_5, "Punta Nord-Est")
        '
        '_ImgG2_6
        '
        Me._ImgG2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_6.Image = CType(resources.GetObject("_ImgG2_6.Image"), System.Drawing.Image)
        Me._ImgG2_6.Location = New System.Drawing.Point(176, 24)
        Me._ImgG2_6.Name = "_ImgG2_6"
        Me._ImgG2_6.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_6.TabIndex = 6
        Me._ImgG2_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_6, "Punta Sud-Est")
        '
        '_ImgG2_7
        '
        Me._ImgG2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_7.Image = CType(resources.GetObject("_ImgG2_7.Image"), System.Drawing.Image)
        Me._ImgG2_7.Location = New System.Drawing.Point(208, 24)
        Me._ImgG2_7.Name = "_ImgG2_7"
        Me._ImgG2_7.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_7.TabIndex = 7
        Me._ImgG2_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_7, "Punta Sud-Ovest")
        '
        '_ImgG2_8
        '
        Me._ImgG2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_8.Image = CType(resources.GetObject("_ImgG2_8.Image"), System.Drawing.Image)
        Me._ImgG2_8.Location = New System.Drawing.Point(240, 24)
        Me._ImgG2_8.Name = "_ImgG2_8"
        Me._ImgG2_8.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_8.TabIndex = 8
        Me._ImgG2_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_8, "Punta Nord-Ovest")
        '
        '_ImgG2_9
        '
        Me._ImgG2_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_9.Image = CType(resources.GetObject("_ImgG2_9.Image"), System.Drawing.Image)
        Me._ImgG2_9.Location = New System.Drawing.Point(16, 56)
        Me._ImgG2_9.Name = "_ImgG2_9"
        Me._ImgG2_9.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_9.TabIndex = 9
        Me._ImgG2_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_9, "Parte Nord")
        '
        '_ImgG2_10
        '
        Me._ImgG2_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_10.Image = CType(resources.GetObject("_ImgG2_10.Image"), System.Drawing.Image)
        Me._ImgG2_10.Location = New System.Drawing.Point(48, 56)
        Me._ImgG2_10.Name = "_ImgG2_10"
        Me._ImgG2_10.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_10.TabIndex = 10
        Me._ImgG2_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_10, "Parte Est")
        '
        '_ImgG2_11
        '
        Me._ImgG2_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_11.Image = CType(resources.GetObject("_ImgG2_11.Image"), System.Drawing.Image)
        Me._ImgG2_11.Location = New System.Drawing.Point(80, 56)
        Me._ImgG2_11.Name = "_ImgG2_11"
        Me._ImgG2_11.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_11.TabIndex = 11
        Me._ImgG2_11.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_11, "Parte Sud")
        '
        '_ImgG2_12
        '
        Me._ImgG2_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_12.Image = CType(resources.GetObject("_ImgG2_12.Image"), System.Drawing.Image)
        Me._ImgG2_12.Location = New System.Drawing.Point(112, 56)
        Me._ImgG2_12.Name = "_ImgG2_12"
        Me._ImgG2_12.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_12.TabIndex = 12
        Me._ImgG2_12.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_12, "Parte Ovest")
        '
        '_ImgG2_13
        '
        Me._ImgG2_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_13.Image = CType(resources.GetObject("_ImgG2_13.Image"), System.Drawing.Image)
        Me._ImgG2_13.Location = New System.Drawing.Point(144, 56)
        Me._ImgG2_13.Name = "_ImgG2_13"
        Me._ImgG2_13.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_13.TabIndex = 13
        Me._ImgG2_13.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_13, "Parte Nord-Est")
        '
        '_ImgG2_14
        '
        Me._ImgG2_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_14.Image = CType(resources.GetObject("_ImgG2_14.Image"), System.Drawing.Image)
        Me._ImgG2_14.Location = New System.Drawing.Point(176, 56)
        Me._ImgG2_14.Name = "_ImgG2_14"
        Me._ImgG2_14.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_14.TabIndex = 14
        Me._ImgG2_14.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_14, "Parte Sud-Est")
        '
        '_ImgG2_15
        '
        Me._ImgG2_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_15.Image = CType(resources.GetObject("_ImgG2_15.Image"), System.Drawing.Image)
        Me._ImgG2_15.Location = New System.Drawing.Point(208, 56)
        Me._ImgG2_15.Name = "_ImgG2_15"
        Me._ImgG2_15.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_15.TabIndex = 15
        Me._ImgG2_15.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_15, "Parte Sud-Ovest")
        '
        '_ImgG2_16
        '
        Me._ImgG2_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_16.Image = CType(resources.GetObject("_ImgG2_16.Image"), System.Drawing.Image)
        Me._ImgG2_16.Location = New System.Drawing.Point(240, 56)
        Me._ImgG2_16.Name = "_ImgG2_16"
        Me._ImgG2_16.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_16.TabIndex = 16
        Me._ImgG2_16.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_16, "Parte Nord-Ovest")
        '
        '_ImgG2_17
        '
        Me._ImgG2_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_17.Image = CType(resources.GetObject("_ImgG2_17.Image"), System.Drawing.Image)
        Me._ImgG2_17.Location = New System.Drawing.Point(16, 88)
        Me._ImgG2_17.Name = "_ImgG2_17"
        Me._ImgG2_17.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_17.TabIndex = 17
        Me._ImgG2_17.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_17, "Piede Nord")
        '
        '_ImgG2_18
        '
        Me._ImgG2_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_18.Image = CType(resources.GetObject("_ImgG2_18.Image"), System.Drawing.Image)
        Me._ImgG2_18.Location = New System.Drawing.Point(48, 88)
        Me._ImgG2_18.Name = "_ImgG2_18"
        Me._ImgG2_18.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_18.TabIndex = 18
        Me._ImgG2_18.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_18, "Piede Est")
        '
        '_ImgG2_19
        '
        Me._ImgG2_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_19.Image = CType(resources.GetObject("_ImgG2_19.Image"), System.Drawing.Image)
        Me._ImgG2_19.Location = New System.Drawing.Point(80, 88)
        Me._ImgG2_19.Name = "_ImgG2_19"
        Me._ImgG2_19.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_19.TabIndex = 19
        Me._ImgG2_19.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_19, "Piede Sud")
        '
        '_ImgG2_20
        '
        Me._ImgG2_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_20.Image = CType(resources.GetObject("_ImgG2_20.Image"), System.Drawing.Image)
        Me._ImgG2_20.Location = New System.Drawing.Point(112, 88)
        Me._ImgG2_20.Name = "_ImgG2_20"
        Me._ImgG2_20.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_20.TabIndex = 20
        Me._ImgG2_20.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_20, "Piede Ovest")
        '
        '_ImgG2_21
        '
        Me._ImgG2_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_21.Image = CType(resources.GetObject("_ImgG2_21.Image"), System.Drawing.Image)
        Me._ImgG2_21.Location = New System.Drawing.Point(144, 88)
        Me._ImgG2_21.Name = "_ImgG2_21"
        Me._ImgG2_21.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_21.TabIndex = 21
        Me._ImgG2_21.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_21, "Piede Nord-Est")
        '
        '_ImgG2_22
        '
        Me._ImgG2_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_22.Image = CType(resources.GetObject("_ImgG2_22.Image"), System.Drawing.Image)
        Me._ImgG2_22.Location = New System.Drawing.Point(176, 88)
        Me._ImgG2_22.Name = "_ImgG2_22"
        Me._ImgG2_22.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_22.TabIndex = 22
        Me._ImgG2_22.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_22, "Piede Sud-Est")
        '
        '_ImgG2_23
        '
        Me._ImgG2_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_23.Image = CType(resources.GetObject("_ImgG2_23.Image"), System.Drawing.Image)
        Me._ImgG2_23.Location = New System.Drawing.Point(208, 88)
        Me._ImgG2_23.Name = "_ImgG2_23"
        Me._ImgG2_23.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_23.TabIndex = 23
        Me._ImgG2_23.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_23, "Piede Sud-Ovest")
        '
        '_ImgG2_24
        '
        Me._ImgG2_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_24.Image = CType(resources.GetObject("_ImgG2_24.Image"), System.Drawing.Image)
        Me._ImgG2_24.Location = New System.Drawing.Point(240, 88)
        Me._ImgG2_24.Name = "_ImgG2_24"
        Me._ImgG2_24.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_24.TabIndex = 24
        Me._ImgG2_24.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_24, "Piede Nord-Ovest")
        '
        '_ImgG2_25
        '
        Me._ImgG2_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_25.Image = CType(resources.GetObject("_ImgG2_25.Image"), System.Drawing.Image)
        Me._ImgG2_25.Location = New System.Drawing.Point(16, 120)
        Me._ImgG2_25.Name = "_ImgG2_25"
        Me._ImgG2_25.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_25.TabIndex = 25
        Me._ImgG2_25.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_25, "Estremità Nord")
        '
        '_ImgG2_26
        '
        Me._ImgG2_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_26.Image = CType(resources.GetObject("_ImgG2_26.Image"), System.Drawing.Image)
        Me._ImgG2_26.Location = New System.Drawing.Point(48, 120)
        Me._ImgG2_26.Name = "_ImgG2_26"
        Me._ImgG2_26.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_26.TabIndex = 26
        Me._ImgG2_26.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_26, "Estremità Est")
        '
        '_ImgG2_27
        '
        Me._ImgG2_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_27.Image = CType(resources.GetObject("_ImgG2_27.Image"), System.Drawing.Image)
        Me._ImgG2_27.Location = New System.Drawing.Point(80, 120)
        Me._ImgG2_27.Name = "_ImgG2_27"
        Me._ImgG2_27.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_27.TabIndex = 27
        Me._ImgG2_27.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_27, "Estremità Sud")
        '
        '_ImgG2_28
        '
        Me._ImgG2_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_28.Image = CType(resources.GetObject("_ImgG2_28.Image"), System.Drawing.Image)
        Me._ImgG2_28.Location = New System.Drawing.Point(112, 120)
        Me._ImgG2_28.Name = "_ImgG2_28"
        Me._ImgG2_28.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_28.TabIndex = 28
        Me._ImgG2_28.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_28, "Estremità Ovest")
        '
        '_ImgG2_29
        '
        Me._ImgG2_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_29.Image = CType(resources.GetObject("_ImgG2_29.Image"), System.Drawing.Image)
        Me._ImgG2_29.Location = New System.Drawing.Point(144, 120)
        Me._ImgG2_29.Name = "_ImgG2_29"
        Me._ImgG2_29.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_29.TabIndex = 29
        Me._ImgG2_29.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_29, "Estremità Nord-Est")
        '
        '_ImgG2_30
        '
        Me._ImgG2_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_30.Image = CType(resources.GetObject("_ImgG2_30.Image"), System.Drawing.Image)
        Me._ImgG2_30.Location = New System.Drawing.Point(176, 120)
        Me._ImgG2_30.Name = "_ImgG2_30"
        Me._ImgG2_30.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_30.TabIndex = 30
        Me._ImgG2_30.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_30, "Estremità Sud-Est")
        '
        '_ImgG2_31
        '
        Me._ImgG2_31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_31.Image = CType(resources.GetObject("_ImgG2_31.Image"), System.Drawing.Image)
        Me._ImgG2_31.Location = New System.Drawing.Point(208, 120)
        Me._ImgG2_31.Name = "_ImgG2_31"
        Me._ImgG2_31.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_31.TabIndex = 31
        Me._ImgG2_31.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_31, "Estremità Sud-Ovest")
        '
        '_ImgG2_32
        '
        Me._ImgG2_32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG2_32.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG2_32.Image = CType(resources.GetObject("_ImgG2_32.Image"), System.Drawing.Image)
        Me._ImgG2_32.Location = New System.Drawing.Point(240, 120)
        Me._ImgG2_32.Name = "_ImgG2_32"
        Me._ImgG2_32.Size = New System.Drawing.Size(25, 25)
        Me._ImgG2_32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG2_32.TabIndex = 32
        Me._ImgG2_32.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG2_32, "Estremità Nord-Ovest")
        '
        '_ImgG3_7
        '
        Me._ImgG3_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_7.Image = CType(resources.GetObject("_ImgG3_7.Image"), System.Drawing.Image)
        Me._ImgG3_7.Location = New System.Drawing.Point(112, 24)
        Me._ImgG3_7.Name = "_ImgG3_7"
        Me._ImgG3_7.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_7.TabIndex = 0
        Me._ImgG3_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_7, "Sotto (l'oggetto)")
        '
        '_ImgG3_4
        '
        Me._ImgG3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_4.Image = CType(resources.GetObject("_ImgG3_4.Image"), System.Drawing.Image)
        Me._ImgG3_4.Location = New System.Drawing.Point(144, 24)
        Me._ImgG3_4.Name = "_ImgG3_4"
        Me._ImgG3_4.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_4.TabIndex = 1
        Me._ImgG3_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_4, "Al piede (direzione non precisata)")
        '
        '_ImgG3_1
        '
        Me._ImgG3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_1.Image = CType(resources.GetObject("_ImgG3_1.Image"), System.Drawing.Image)
        Me._ImgG3_1.Location = New System.Drawing.Point(16, 24)
        Me._ImgG3_1.Name = "_ImgG3_1"
        Me._ImgG3_1.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_1.TabIndex = 2
        Me._ImgG3_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_1, "Parte Superiore (sopra)")
        '
        '_ImgG3_5
        '
        Me._ImgG3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_5.Image = CType(resources.GetObject("_ImgG3_5.Image"), System.Drawing.Image)
        Me._ImgG3_5.Location = New System.Drawing.Point(176, 24)
        Me._ImgG3_5.Name = "_ImgG3_5"
        Me._ImgG3_5.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_5.TabIndex = 3
        Me._ImgG3_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_5, "Tra (i due oggetti)")
        '
        '_ImgG3_3
        '
        Me._ImgG3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_3.Image = CType(resources.GetObject("_ImgG3_3.Image"), System.Drawing.Image)
        Me._ImgG3_3.Location = New System.Drawing.Point(80, 24)
        Me._ImgG3_3.Name = "_ImgG3_3"
        Me._ImgG3_3.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_3.TabIndex = 4
        Me._ImgG3_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_3, "Sopra (l'oggetto)")
        '
        '_ImgG3_2
        '
        Me._ImgG3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_2.Image = CType(resources.GetObject("_ImgG3_2.Image"), System.Drawing.Image)
        Me._ImgG3_2.Location = New System.Drawing.Point(48, 24)
        Me._ImgG3_2.Name = "_ImgG3_2"
        Me._ImgG3_2.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_2.TabIndex = 5
        Me._ImgG3_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_2, "Parte Inferiore (sotto)")
        '
        '_ImgG3_6
        '
        Me._ImgG3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgG3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgG3_6.Image = CType(resources.GetObject("_ImgG3_6.Image"), System.Drawing.Image)
        Me._ImgG3_6.Location = New System.Drawing.Point(240, 133)
        Me._ImgG3_6.Name = "_ImgG3_6"
        Me._ImgG3_6.Size = New System.Drawing.Size(25, 25)
        Me._ImgG3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgG3_6.TabIndex = 7
        Me._ImgG3_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgG3_6, "Curva")
        Me._ImgG3_6.Visible = False
        '
        '_ImgD1_17
        '
        Me._ImgD1_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_17.Image = CType(resources.GetObject("_ImgD1_17.Image"), System.Drawing.Image)
        Me._ImgD1_17.Location = New System.Drawing.Point(240, 56)
        Me._ImgD1_17.Name = "_ImgD1_17"
        Me._ImgD1_17.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_17.TabIndex = 0
        Me._ImgD1_17.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_17, "Formicaio")
        '
        '_ImgD1_16
        '
        Me._ImgD1_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_16.Image = CType(resources.GetObject("_ImgD1_16.Image"), System.Drawing.Image)
        Me._ImgD1_16.Location = New System.Drawing.Point(208, 56)
        Me._ImgD1_16.Name = "_ImgD1_16"
        Me._ImgD1_16.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_16.TabIndex = 1
        Me._ImgD1_16.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_16, "Terreno accidentato (tane di animali)")
        '
        '_ImgD1_14
        '
        Me._ImgD1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_14.Image = CType(resources.GetObject("_ImgD1_14.Image"), System.Drawing.Image)
        Me._ImgD1_14.Location = New System.Drawing.Point(144, 56)
        Me._ImgD1_14.Name = "_ImgD1_14"
        Me._ImgD1_14.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_14.TabIndex = 2
        Me._ImgD1_14.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_14, "Buca")
        '
        '_ImgD1_15
        '
        Me._ImgD1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_15.Image = CType(resources.GetObject("_ImgD1_15.Image"), System.Drawing.Image)
        Me._ImgD1_15.Location = New System.Drawing.Point(176, 56)
        Me._ImgD1_15.Name = "_ImgD1_15"
        Me._ImgD1_15.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_15.TabIndex = 3
        Me._ImgD1_15.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_15, "Buca profonda")
        '
        '_ImgD1_12
        '
        Me._ImgD1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_12.Image = CType(resources.GetObject("_ImgD1_12.Image"), System.Drawing.Image)
        Me._ImgD1_12.Location = New System.Drawing.Point(80, 56)
        Me._ImgD1_12.Name = "_ImgD1_12"
        Me._ImgD1_12.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_12.TabIndex = 4
        Me._ImgD1_12.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_12, "Sella")
        '
        '_ImgD1_13
        '
        Me._ImgD1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_13.Image = CType(resources.GetObject("_ImgD1_13.Image"), System.Drawing.Image)
        Me._ImgD1_13.Location = New System.Drawing.Point(112, 56)
        Me._ImgD1_13.Name = "_ImgD1_13"
        Me._ImgD1_13.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_13.TabIndex = 5
        Me._ImgD1_13.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_13, "Depressione")
        '
        '_ImgD1_11
        '
        Me._ImgD1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_11.Image = CType(resources.GetObject("_ImgD1_11.Image"), System.Drawing.Image)
        Me._ImgD1_11.Location = New System.Drawing.Point(48, 56)
        Me._ImgD1_11.Name = "_ImgD1_11"
        Me._ImgD1_11.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_11.TabIndex = 6
        Me._ImgD1_11.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_11, "Cocuzzolo")
        '
        '_ImgD1_10
        '
        Me._ImgD1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_10.Image = CType(resources.GetObject("_ImgD1_10.Image"), System.Drawing.Image)
        Me._ImgD1_10.Location = New System.Drawing.Point(16, 56)
        Me._ImgD1_10.Name = "_ImgD1_10"
        Me._ImgD1_10.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_10.TabIndex = 7
        Me._ImgD1_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_10, "Collinetta")
        '
        '_ImgD1_9
        '
        Me._ImgD1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_9.Image = CType(resources.GetObject("_ImgD1_9.Image"), System.Drawing.Image)
        Me._ImgD1_9.Location = New System.Drawing.Point(240, 24)
        Me._ImgD1_9.Name = "_ImgD1_9"
        Me._ImgD1_9.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_9.TabIndex = 8
        Me._ImgD1_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_9, "Canaletta asciutta")
        '
        '_ImgD1_7
        '
        Me._ImgD1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_7.Image = CType(resources.GetObject("_ImgD1_7.Image"), System.Drawing.Image)
        Me._ImgD1_7.Location = New System.Drawing.Point(80, 24)
        Me._ImgD1_7.Name = "_ImgD1_7"
        Me._ImgD1_7.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_7.TabIndex = 9
        Me._ImgD1_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_7, "Avvallamento")
        '
        '_ImgD1_6
        '
        Me._ImgD1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_6.Image = CType(resources.GetObject("_ImgD1_6.Image"), System.Drawing.Image)
        Me._ImgD1_6.Location = New System.Drawing.Point(240, 104)
        Me._ImgD1_6.Name = "_ImgD1_6"
        Me._ImgD1_6.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_6.TabIndex = 10
        Me._ImgD1_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_6, "Cresta")
        Me._ImgD1_6.Visible = False
        '
        '_ImgD1_8
        '
        Me._ImgD1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_8.Image = CType(resources.GetObject("_ImgD1_8.Image"), System.Drawing.Image)
        Me._ImgD1_8.Location = New System.Drawing.Point(208, 24)
        Me._ImgD1_8.Name = "_ImgD1_8"
        Me._ImgD1_8.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_8.TabIndex = 11
        Me._ImgD1_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_8, "Fosso")
        '
        '_ImgD1_5
        '
        Me._ImgD1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_5.Image = CType(resources.GetObject("_ImgD1_5.Image"), System.Drawing.Image)
        Me._ImgD1_5.Location = New System.Drawing.Point(48, 24)
        Me._ImgD1_5.Name = "_ImgD1_5"
        Me._ImgD1_5.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_5.TabIndex = 12
        Me._ImgD1_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_5, "Sperone, Naso")
        '
        '_ImgD1_3
        '
        Me._ImgD1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_3.Image = CType(resources.GetObject("_ImgD1_3.Image"), System.Drawing.Image)
        Me._ImgD1_3.Location = New System.Drawing.Point(176, 24)
        Me._ImgD1_3.Name = "_ImgD1_3"
        Me._ImgD1_3.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_3.TabIndex = 13
        Me._ImgD1_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_3, "Terrapieno, Argine")
        '
        '_ImgD1_4
        '
        Me._ImgD1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_4.Image = CType(resources.GetObject("_ImgD1_4.Image"), System.Drawing.Image)
        Me._ImgD1_4.Location = New System.Drawing.Point(16, 24)
        Me._ImgD1_4.Name = "_ImgD1_4"
        Me._ImgD1_4.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_4.TabIndex = 14
        Me._ImgD1_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_4, "Terrazza")
        '
        '_ImgD1_1
        '
        Me._ImgD1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_1.Image = CType(resources.GetObject("_ImgD1_1.Image"), System.Drawing.Image)
        Me._ImgD1_1.Location = New System.Drawing.Point(112, 24)
        Me._ImgD1_1.Name = "_ImgD1_1"
        Me._ImgD1_1.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_1.TabIndex = 15
        Me._ImgD1_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_1, "Scarpata")
        '
        '_ImgD1_2
        '
        Me._ImgD1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD1_2.Image = CType(resources.GetObject("_ImgD1_2.Image"), System.Drawing.Image)
        Me._ImgD1_2.Location = New System.Drawing.Point(144, 24)
        Me._ImgD1_2.Name = "_ImgD1_2"
        Me._ImgD1_2.Size = New System.Drawing.Size(25, 25)
        Me._ImgD1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD1_2.TabIndex = 16
        Me._ImgD1_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD1_2, "Cava")
        '
        '_ImgD2_10
        '
        Me._ImgD2_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_10.Image = CType(resources.GetObject("_ImgD2_10.Image"), System.Drawing.Image)
        Me._ImgD2_10.Location = New System.Drawing.Point(48, 24)
        Me._ImgD2_10.Name = "_ImgD2_10"
        Me._ImgD2_10.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_10.TabIndex = 0
        Me._ImgD2_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_10, "Spuntone di roccia")
        '
        '_ImgD2_2
        '
        Me._ImgD2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_2.Image = CType(resources.GetObject("_ImgD2_2.Image"), System.Drawing.Image)
        Me._ImgD2_2.Location = New System.Drawing.Point(240, 24)
        Me._ImgD2_2.Name = "_ImgD2_2"
        Me._ImgD2_2.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_2.TabIndex = 2
        Me._ImgD2_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_2, "Affioramento roccioso")
        '
        '_ImgD2_1
        '
        Me._ImgD2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_1.Image = CType(resources.GetObject("_ImgD2_1.Image"), System.Drawing.Image)
        Me._ImgD2_1.Location = New System.Drawing.Point(16, 24)
        Me._ImgD2_1.Name = "_ImgD2_1"
        Me._ImgD2_1.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_1.TabIndex = 3
        Me._ImgD2_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_1, "Parete rocciosa")
        '
        '_ImgD2_4
        '
        Me._ImgD2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_4.Image = CType(resources.GetObject("_ImgD2_4.Image"), System.Drawing.Image)
        Me._ImgD2_4.Location = New System.Drawing.Point(112, 24)
        Me._ImgD2_4.Name = "_ImgD2_4"
        Me._ImgD2_4.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_4.TabIndex = 4
        Me._ImgD2_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_4, "Masso")
        '
        '_ImgD2_3
        '
        Me._ImgD2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_3.Image = CType(resources.GetObject("_ImgD2_3.Image"), System.Drawing.Image)
        Me._ImgD2_3.Location = New System.Drawing.Point(80, 24)
        Me._ImgD2_3.Name = "_ImgD2_3"
        Me._ImgD2_3.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_3.TabIndex = 5
        Me._ImgD2_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_3, "Grotta")
        '
        '_ImgD2_5
        '
        Me._ImgD2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_5.Image = CType(resources.GetObject("_ImgD2_5.Image"), System.Drawing.Image)
        Me._ImgD2_5.Location = New System.Drawing.Point(144, 24)
        Me._ImgD2_5.Name = "_ImgD2_5"
        Me._ImgD2_5.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_5.TabIndex = 6
        Me._ImgD2_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_5, "Zona di massi")
        '
        '_ImgD2_8
        '
        Me._ImgD2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_8.Image = CType(resources.GetObject("_ImgD2_8.Image"), System.Drawing.Image)
        Me._ImgD2_8.Location = New System.Drawing.Point(16, 56)
        Me._ImgD2_8.Name = "_ImgD2_8"
        Me._ImgD2_8.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_8.TabIndex = 7
        Me._ImgD2_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_8, "Gola (fra pareti rocciose)")
        '
        '_ImgD2_6
        '
        Me._ImgD2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_6.Image = CType(resources.GetObject("_ImgD2_6.Image"), System.Drawing.Image)
        Me._ImgD2_6.Location = New System.Drawing.Point(208, 24)
        Me._ImgD2_6.Name = "_ImgD2_6"
        Me._ImgD2_6.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_6.TabIndex = 8
        Me._ImgD2_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_6, "Pietraia")
        '
        '_ImgD2_7
        '
        Me._ImgD2_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_7.Image = CType(resources.GetObject("_ImgD2_7.Image"), System.Drawing.Image)
        Me._ImgD2_7.Location = New System.Drawing.Point(240, 112)
        Me._ImgD2_7.Name = "_ImgD2_7"
        Me._ImgD2_7.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_7.TabIndex = 9
        Me._ImgD2_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_7, "Cumulo di pietre")
        Me._ImgD2_7.Visible = False
        '
        '_ImgD2_9
        '
        Me._ImgD2_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD2_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD2_9.Image = CType(resources.GetObject("_ImgD2_9.Image"), System.Drawing.Image)
        Me._ImgD2_9.Location = New System.Drawing.Point(176, 24)
        Me._ImgD2_9.Name = "_ImgD2_9"
        Me._ImgD2_9.Size = New System.Drawing.Size(25, 25)
        Me._ImgD2_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD2_9.TabIndex = 10
        Me._ImgD2_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD2_9, "Gruppo di sassi")
        '
        '_ImgD3_13
        '
        Me._ImgD3_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_13.Image = CType(resources.GetObject("_ImgD3_13.Image"), System.Drawing.Image)
        Me._ImgD3_13.Location = New System.Drawing.Point(80, 56)
        Me._ImgD3_13.Name = "_ImgD3_13"
        Me._ImgD3_13.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_13.TabIndex = 0
        Me._ImgD3_13.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_13, "Serbatoio d'acqua, contenitore")
        '
        '_ImgD3_2
        '
        Me._ImgD3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_2.Image = CType(resources.GetObject("_ImgD3_2.Image"), System.Drawing.Image)
        Me._ImgD3_2.Location = New System.Drawing.Point(48, 24)
        Me._ImgD3_2.Name = "_ImgD3_2"
        Me._ImgD3_2.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_2.TabIndex = 2
        Me._ImgD3_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_2, "Stagno")
        '
        '_ImgD3_1
        '
        Me._ImgD3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_1.Image = CType(resources.GetObject("_ImgD3_1.Image"), System.Drawing.Image)
        Me._ImgD3_1.Location = New System.Drawing.Point(16, 24)
        Me._ImgD3_1.Name = "_ImgD3_1"
        Me._ImgD3_1.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_1.TabIndex = 3
        Me._ImgD3_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_1, "Lago")
        '
        '_ImgD3_4
        '
        Me._ImgD3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_4.Image = CType(resources.GetObject("_ImgD3_4.Image"), System.Drawing.Image)
        Me._ImgD3_4.Location = New System.Drawing.Point(112, 24)
        Me._ImgD3_4.Name = "_ImgD3_4"
        Me._ImgD3_4.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_4.TabIndex = 4
        Me._ImgD3_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_4, "Ruscello")
        '
        '_ImgD3_3
        '
        Me._ImgD3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_3.Image = CType(resources.GetObject("_ImgD3_3.Image"), System.Drawing.Image)
        Me._ImgD3_3.Location = New System.Drawing.Point(80, 24)
        Me._ImgD3_3.Name = "_ImgD3_3"
        Me._ImgD3_3.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_3.TabIndex = 5
        Me._ImgD3_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_3, "Pozza")
        '
        '_ImgD3_5
        '
        Me._ImgD3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_5.Image = CType(resources.GetObject("_ImgD3_5.Image"), System.Drawing.Image)
        Me._ImgD3_5.Location = New System.Drawing.Point(144, 24)
        Me._ImgD3_5.Name = "_ImgD3_5"
        Me._ImgD3_5.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_5.TabIndex = 6
        Me._ImgD3_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_5, "Canale")
        '
        '_ImgD3_8
        '
        Me._ImgD3_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_8.Image = CType(resources.GetObject("_ImgD3_8.Image"), System.Drawing.Image)
        Me._ImgD3_8.Location = New System.Drawing.Point(240, 24)
        Me._ImgD3_8.Name = "_ImgD3_8"
        Me._ImgD3_8.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_8.TabIndex = 7
        Me._ImgD3_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_8, "Isola (nella palude)")
        '
        '_ImgD3_6
        '
        Me._ImgD3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_6.Image = CType(resources.GetObject("_ImgD3_6.Image"), System.Drawing.Image)
        Me._ImgD3_6.Location = New System.Drawing.Point(208, 24)
        Me._ImgD3_6.Name = "_ImgD3_6"
        Me._ImgD3_6.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_6.TabIndex = 8
        Me._ImgD3_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_6, "Palude")
        '
        '_ImgD3_7
        '
        Me._ImgD3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_7.Image = CType(resources.GetObject("_ImgD3_7.Image"), System.Drawing.Image)
        Me._ImgD3_7.Location = New System.Drawing.Point(248, 112)
        Me._ImgD3_7.Name = "_ImgD3_7"
        Me._ImgD3_7.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_7.TabIndex = 9
        Me._ImgD3_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_7, "Piccola palude")
        Me._ImgD3_7.Visible = False
        '
        '_ImgD3_9
        '
        Me._ImgD3_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_9.Image = CType(resources.GetObject("_ImgD3_9.Image"), System.Drawing.Image)
        Me._ImgD3_9.Location = New System.Drawing.Point(16, 56)
        Me._ImgD3_9.Name = "_ImgD3_9"
        Me._ImgD3_9.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_9.TabIndex = 10
        Me._ImgD3_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_9, "Punto d'acqua (pozzo, fontana)")
        '
        '_ImgD3_10
        '
        Me._ImgD3_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgD3_10.Image = CType(resources.GetObject("_ImgD3_10.Image"), System.Drawing.Image)
        Me._ImgD3_10.Location = New System.Drawing.Point(48, 56)
        Me._ImgD3_10.Name = "_ImgD3_10"
        Me._ImgD3_10.Size = New System.Drawing.Size(25, 25)
        Me._ImgD3_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgD3_10.TabIndex = 11
        Me._ImgD3_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me._ImgD3_10, "Sorgente")
        '
        '_ImgD3_11
        '
        Me._ImgD3_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgD3_11.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
