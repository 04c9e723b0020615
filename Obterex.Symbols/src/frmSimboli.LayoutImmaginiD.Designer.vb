Partial Class frmSimboli
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
Private Sub InitializeComponentPart3()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimboli))
_ImgD3_11.Image = CType(resources.GetObject("_ImgD3_11.Image"),System.Drawing.Image)
_ImgD3_11.Location = New System.Drawing.Point(176, 24)
_ImgD3_11.Name = "_ImgD3_11"
_ImgD3_11.Size = New System.Drawing.Size(25, 25)
_ImgD3_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD3_11.TabIndex = 12
_ImgD3_11.TabStop = false
ToolTip1.SetToolTip(_ImgD3_11, "Zona umida (rettilinea)")
_ImgD3_12.Cursor = System.Windows.Forms.Cursors.Default
_ImgD3_12.Image = CType(resources.GetObject("_ImgD3_12.Image"),System.Drawing.Image)
_ImgD3_12.Location = New System.Drawing.Point(216, 112)
_ImgD3_12.Name = "_ImgD3_12"
_ImgD3_12.Size = New System.Drawing.Size(25, 25)
_ImgD3_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD3_12.TabIndex = 13
_ImgD3_12.TabStop = false
ToolTip1.SetToolTip(_ImgD3_12, "Rigagnolo")
_ImgD3_12.Visible = false
_ImgD4_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_14.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_14.Image = CType(resources.GetObject("_ImgD4_14.Image"),System.Drawing.Image)
_ImgD4_14.Location = New System.Drawing.Point(16, 56)
_ImgD4_14.Name = "_ImgD4_14"
_ImgD4_14.Size = New System.Drawing.Size(25, 25)
_ImgD4_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_14.TabIndex = 0
_ImgD4_14.TabStop = false
ToolTip1.SetToolTip(_ImgD4_14, "Albero Isolato")
_ImgD4_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_13.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_13.Image = CType(resources.GetObject("_ImgD4_13.Image"),System.Drawing.Image)
_ImgD4_13.Location = New System.Drawing.Point(240, 24)
_ImgD4_13.Name = "_ImgD4_13"
_ImgD4_13.Size = New System.Drawing.Size(25, 25)
_ImgD4_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_13.TabIndex = 1
_ImgD4_13.TabStop = false
ToolTip1.SetToolTip(_ImgD4_13, "Boschetto")
_ImgD4_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_12.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_12.Image = CType(resources.GetObject("_ImgD4_12.Image"),System.Drawing.Image)
_ImgD4_12.Location = New System.Drawing.Point(48, 56)
_ImgD4_12.Name = "_ImgD4_12"
_ImgD4_12.Size = New System.Drawing.Size(25, 25)
_ImgD4_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_12.TabIndex = 2
_ImgD4_12.TabStop = false
ToolTip1.SetToolTip(_ImgD4_12, "Ceppo, radice")
_ImgD4_11.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_11.Image = CType(resources.GetObject("_ImgD4_11.Image"),System.Drawing.Image)
_ImgD4_11.Location = New System.Drawing.Point(184, 112)
_ImgD4_11.Name = "_ImgD4_11"
_ImgD4_11.Size = New System.Drawing.Size(25, 25)
_ImgD4_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_11.TabIndex = 3
_ImgD4_11.TabStop = false
ToolTip1.SetToolTip(_ImgD4_11, "Albero isolato")
_ImgD4_11.Visible = false
_ImgD4_10.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_10.Image = CType(resources.GetObject("_ImgD4_10.Image"),System.Drawing.Image)
_ImgD4_10.Location = New System.Drawing.Point(216, 112)
_ImgD4_10.Name = "_ImgD4_10"
_ImgD4_10.Size = New System.Drawing.Size(25, 25)
_ImgD4_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_10.TabIndex = 4
_ImgD4_10.TabStop = false
ToolTip1.SetToolTip(_ImgD4_10, "Siepe (naturale)")
_ImgD4_10.Visible = false
_ImgD4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_2.Image = CType(resources.GetObject("_ImgD4_2.Image"),System.Drawing.Image)
_ImgD4_2.Location = New System.Drawing.Point(48, 24)
_ImgD4_2.Name = "_ImgD4_2"
_ImgD4_2.Size = New System.Drawing.Size(25, 25)
_ImgD4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_2.TabIndex = 6
_ImgD4_2.TabStop = false
ToolTip1.SetToolTip(_ImgD4_2, "Terreno semi-aperto (con sterpaglia)")
_ImgD4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_1.Image = CType(resources.GetObject("_ImgD4_1.Image"),System.Drawing.Image)
_ImgD4_1.Location = New System.Drawing.Point(16, 24)
_ImgD4_1.Name = "_ImgD4_1"
_ImgD4_1.Size = New System.Drawing.Size(25, 25)
_ImgD4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_1.TabIndex = 7
_ImgD4_1.TabStop = false
ToolTip1.SetToolTip(_ImgD4_1, "Terreno aperto, Campo (prato)")
_ImgD4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_4.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_4.Image = CType(resources.GetObject("_ImgD4_4.Image"),System.Drawing.Image)
_ImgD4_4.Location = New System.Drawing.Point(112, 24)
_ImgD4_4.Name = "_ImgD4_4"
_ImgD4_4.Size = New System.Drawing.Size(25, 25)
_ImgD4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_4.TabIndex = 8
_ImgD4_4.TabStop = false
ToolTip1.SetToolTip(_ImgD4_4, "Radura")
_ImgD4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_3.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_3.Image = CType(resources.GetObject("_ImgD4_3.Image"),System.Drawing.Image)
_ImgD4_3.Location = New System.Drawing.Point(80, 24)
_ImgD4_3.Name = "_ImgD4_3"
_ImgD4_3.Size = New System.Drawing.Size(25, 25)
_ImgD4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_3.TabIndex = 9
_ImgD4_3.TabStop = false
ToolTip1.SetToolTip(_ImgD4_3, "Angolo di bosco")
_ImgD4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_5.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_5.Image = CType(resources.GetObject("_ImgD4_5.Image"),System.Drawing.Image)
_ImgD4_5.Location = New System.Drawing.Point(144, 24)
_ImgD4_5.Name = "_ImgD4_5"
_ImgD4_5.Size = New System.Drawing.Size(25, 25)
_ImgD4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_5.TabIndex = 10
_ImgD4_5.TabStop = false
ToolTip1.SetToolTip(_ImgD4_5, "Macchia, Cespuglio")
_ImgD4_8.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_8.Image = CType(resources.GetObject("_ImgD4_8.Image"),System.Drawing.Image)
_ImgD4_8.Location = New System.Drawing.Point(152, 112)
_ImgD4_8.Name = "_ImgD4_8"
_ImgD4_8.Size = New System.Drawing.Size(25, 25)
_ImgD4_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_8.TabIndex = 11
_ImgD4_8.TabStop = false
ToolTip1.SetToolTip(_ImgD4_8, "Boschetto")
_ImgD4_8.Visible = false
_ImgD4_6.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_6.Image = CType(resources.GetObject("_ImgD4_6.Image"),System.Drawing.Image)
_ImgD4_6.Location = New System.Drawing.Point(248, 112)
_ImgD4_6.Name = "_ImgD4_6"
_ImgD4_6.Size = New System.Drawing.Size(25, 25)
_ImgD4_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_6.TabIndex = 12
_ImgD4_6.TabStop = false
ToolTip1.SetToolTip(_ImgD4_6, "Disboscamento")
_ImgD4_6.Visible = false
_ImgD4_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_7.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_7.Image = CType(resources.GetObject("_ImgD4_7.Image"),System.Drawing.Image)
_ImgD4_7.Location = New System.Drawing.Point(208, 24)
_ImgD4_7.Name = "_ImgD4_7"
_ImgD4_7.Size = New System.Drawing.Size(25, 25)
_ImgD4_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_7.TabIndex = 13
_ImgD4_7.TabStop = false
ToolTip1.SetToolTip(_ImgD4_7, "Limite di vegetazione")
_ImgD4_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD4_9.Cursor = System.Windows.Forms.Cursors.Default
_ImgD4_9.Image = CType(resources.GetObject("_ImgD4_9.Image"),System.Drawing.Image)
_ImgD4_9.Location = New System.Drawing.Point(176, 24)
_ImgD4_9.Name = "_ImgD4_9"
_ImgD4_9.Size = New System.Drawing.Size(25, 25)
_ImgD4_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD4_9.TabIndex = 14
_ImgD4_9.TabStop = false
ToolTip1.SetToolTip(_ImgD4_9, "Siepe")
_ImgD5_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_22.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_22.Image = CType(resources.GetObject("_ImgD5_22.Image"),System.Drawing.Image)
_ImgD5_22.Location = New System.Drawing.Point(144, 88)
_ImgD5_22.Name = "_ImgD5_22"
_ImgD5_22.Size = New System.Drawing.Size(25, 25)
_ImgD5_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_22.TabIndex = 0
_ImgD5_22.TabStop = false
ToolTip1.SetToolTip(_ImgD5_22, "Porticato")
_ImgD5_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_21.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_21.Image = CType(resources.GetObject("_ImgD5_21.Image"),System.Drawing.Image)
_ImgD5_21.Location = New System.Drawing.Point(112, 88)
_ImgD5_21.Name = "_ImgD5_21"
_ImgD5_21.Size = New System.Drawing.Size(25, 25)
_ImgD5_21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_21.TabIndex = 1
_ImgD5_21.TabStop = false
ToolTip1.SetToolTip(_ImgD5_21, "Monumento o Statua")
_ImgD5_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_20.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_20.Image = CType(resources.GetObject("_ImgD5_20.Image"),System.Drawing.Image)
_ImgD5_20.Location = New System.Drawing.Point(80, 88)
_ImgD5_20.Name = "_ImgD5_20"
_ImgD5_20.Size = New System.Drawing.Size(25, 25)
_ImgD5_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_20.TabIndex = 2
_ImgD5_20.TabStop = false
ToolTip1.SetToolTip(_ImgD5_20, "Carbonaia, Piazzola")
_ImgD5_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_19.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_19.Image = CType(resources.GetObject("_ImgD5_19.Image"),System.Drawing.Image)
_ImgD5_19.Location = New System.Drawing.Point(240, 56)
_ImgD5_19.Name = "_ImgD5_19"
_ImgD5_19.Size = New System.Drawing.Size(25, 25)
_ImgD5_19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_19.TabIndex = 3
_ImgD5_19.TabStop = false
ToolTip1.SetToolTip(_ImgD5_19, "Piattaforma di caccia")
_ImgD5_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_18.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_18.Image = CType(resources.GetObject("_ImgD5_18.Image"),System.Drawing.Image)
_ImgD5_18.Location = New System.Drawing.Point(176, 88)
_ImgD5_18.Name = "_ImgD5_18"
_ImgD5_18.Size = New System.Drawing.Size(25, 25)
_ImgD5_18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_18.TabIndex = 4
_ImgD5_18.TabStop = false
ToolTip1.SetToolTip(_ImgD5_18, "Scala")
_ImgD5_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_17.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_17.Image = CType(resources.GetObject("_ImgD5_17.Image"),System.Drawing.Image)
_ImgD5_17.Location = New System.Drawing.Point(48, 88)
_ImgD5_17.Name = "_ImgD5_17"
_ImgD5_17.Size = New System.Drawing.Size(25, 25)
_ImgD5_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_17.TabIndex = 5
_ImgD5_17.TabStop = false
ToolTip1.SetToolTip(_ImgD5_17, "Mangiatoia")
_ImgD5_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_16.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_16.Image = CType(resources.GetObject("_ImgD5_16.Image"),System.Drawing.Image)
_ImgD5_16.Location = New System.Drawing.Point(16, 88)
_ImgD5_16.Name = "_ImgD5_16"
_ImgD5_16.Size = New System.Drawing.Size(25, 25)
_ImgD5_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_16.TabIndex = 6
_ImgD5_16.TabStop = false
ToolTip1.SetToolTip(_ImgD5_16, "Cippo")
_ImgD5_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_15.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_15.Image = CType(resources.GetObject("_ImgD5_15.Image"),System.Drawing.Image)
_ImgD5_15.Location = New System.Drawing.Point(176, 56)
_ImgD5_15.Name = "_ImgD5_15"
_ImgD5_15.Size = New System.Drawing.Size(25, 25)
_ImgD5_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_15.TabIndex = 7
_ImgD5_15.TabStop = false
ToolTip1.SetToolTip(_ImgD5_15, "Condotto")
_ImgD5_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_14.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_14.Image = CType(resources.GetObject("_ImgD5_14.Image"),System.Drawing.Image)
_ImgD5_14.Location = New System.Drawing.Point(112, 56)
_ImgD5_14.Name = "_ImgD5_14"
_ImgD5_14.Size = New System.Drawing.Size(25, 25)
_ImgD5_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_14.TabIndex = 8
_ImgD5_14.TabStop = false
ToolTip1.SetToolTip(_ImgD5_14, "Pave'")
_ImgD5_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_13.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_13.Image = CType(resources.GetObject("_ImgD5_13.Image"),System.Drawing.Image)
_ImgD5_13.Location = New System.Drawing.Point(48, 56)
_ImgD5_13.Name = "_ImgD5_13"
_ImgD5_13.Size = New System.Drawing.Size(25, 25)
_ImgD5_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_13.TabIndex = 9
_ImgD5_13.TabStop = false
ToolTip1.SetToolTip(_ImgD5_13, "Punto di passaggio")
_ImgD5_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_12.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_12.Image = CType(resources.GetObject("_ImgD5_12.Image"),System.Drawing.Image)
_ImgD5_12.Location = New System.Drawing.Point(208, 24)
_ImgD5_12.Name = "_ImgD5_12"
_ImgD5_12.Size = New System.Drawing.Size(25, 25)
_ImgD5_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_12.TabIndex = 10
_ImgD5_12.TabStop = false
ToolTip1.SetToolTip(_ImgD5_12, "Tunnel, sottopassaggio")
_ImgD5_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_2.Image = CType(resources.GetObject("_ImgD5_2.Image"),System.Drawing.Image)
_ImgD5_2.Location = New System.Drawing.Point(48, 24)
_ImgD5_2.Name = "_ImgD5_2"
_ImgD5_2.Size = New System.Drawing.Size(25, 25)
_ImgD5_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_2.TabIndex = 12
_ImgD5_2.TabStop = false
ToolTip1.SetToolTip(_ImgD5_2, "Sentiero")
_ImgD5_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_1.Image = CType(resources.GetObject("_ImgD5_1.Image"),System.Drawing.Image)
_ImgD5_1.Location = New System.Drawing.Point(16, 24)
_ImgD5_1.Name = "_ImgD5_1"
_ImgD5_1.Size = New System.Drawing.Size(25, 25)
_ImgD5_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_1.TabIndex = 13
_ImgD5_1.TabStop = false
ToolTip1.SetToolTip(_ImgD5_1, "Strada")
_ImgD5_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_4.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_4.Image = CType(resources.GetObject("_ImgD5_4.Image"),System.Drawing.Image)
_ImgD5_4.Location = New System.Drawing.Point(240, 24)
_ImgD5_4.Name = "_ImgD5_4"
_ImgD5_4.Size = New System.Drawing.Size(25, 25)
_ImgD5_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_4.TabIndex = 14
_ImgD5_4.TabStop = false
ToolTip1.SetToolTip(_ImgD5_4, "Muro")
_ImgD5_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_3.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_3.Image = CType(resources.GetObject("_ImgD5_3.Image"),System.Drawing.Image)
_ImgD5_3.Location = New System.Drawing.Point(80, 24)
_ImgD5_3.Name = "_ImgD5_3"
_ImgD5_3.Size = New System.Drawing.Size(25, 25)
_ImgD5_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_3.TabIndex = 15
_ImgD5_3.TabStop = false
ToolTip1.SetToolTip(_ImgD5_3, "Corridoio (Taglio nel bosco)")
_ImgD5_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_5.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_5.Image = CType(resources.GetObject("_ImgD5_5.Image"),System.Drawing.Image)
_ImgD5_5.Location = New System.Drawing.Point(16, 56)
_ImgD5_5.Name = "_ImgD5_5"
_ImgD5_5.Size = New System.Drawing.Size(25, 25)
_ImgD5_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_5.TabIndex = 16
_ImgD5_5.TabStop = false
ToolTip1.SetToolTip(_ImgD5_5, "Recinzione")
_ImgD5_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_8.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_8.Image = CType(resources.GetObject("_ImgD5_8.Image"),System.Drawing.Image)
_ImgD5_8.Location = New System.Drawing.Point(144, 56)
_ImgD5_8.Name = "_ImgD5_8"
_ImgD5_8.Size = New System.Drawing.Size(25, 25)
_ImgD5_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_8.TabIndex = 17
_ImgD5_8.TabStop = false
ToolTip1.SetToolTip(_ImgD5_8, "Rudere")
_ImgD5_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_6.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_6.Image = CType(resources.GetObject("_ImgD5_6.Image"),System.Drawing.Image)
_ImgD5_6.Location = New System.Drawing.Point(112, 24)
_ImgD5_6.Name = "_ImgD5_6"
_ImgD5_6.Size = New System.Drawing.Size(25, 25)
_ImgD5_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_6.TabIndex = 18
_ImgD5_6.TabStop = false
ToolTip1.SetToolTip(_ImgD5_6, "Ponticello")
_ImgD5_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_7.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_7.Image = CType(resources.GetObject("_ImgD5_7.Image"),System.Drawing.Image)
_ImgD5_7.Location = New System.Drawing.Point(80, 56)
_ImgD5_7.Name = "_ImgD5_7"
_ImgD5_7.Size = New System.Drawing.Size(25, 25)
_ImgD5_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_7.TabIndex = 19
_ImgD5_7.TabStop = false
ToolTip1.SetToolTip(_ImgD5_7, "Edificio")
_ImgD5_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_9.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_9.Image = CType(resources.GetObject("_ImgD5_9.Image"),System.Drawing.Image)
_ImgD5_9.Location = New System.Drawing.Point(208, 56)
_ImgD5_9.Name = "_ImgD5_9"
_ImgD5_9.Size = New System.Drawing.Size(25, 25)
_ImgD5_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_9.TabIndex = 20
_ImgD5_9.TabStop = false
ToolTip1.SetToolTip(_ImgD5_9, "Torre")
_ImgD5_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_10.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_10.Image = CType(resources.GetObject("_ImgD5_10.Image"),System.Drawing.Image)
_ImgD5_10.Location = New System.Drawing.Point(144, 24)
_ImgD5_10.Name = "_ImgD5_10"
_ImgD5_10.Size = New System.Drawing.Size(25, 25)
_ImgD5_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_10.TabIndex = 21
_ImgD5_10.TabStop = false
ToolTip1.SetToolTip(_ImgD5_10, "Linea elettrica")
_ImgD5_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_11.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_11.Image = CType(resources.GetObject("_ImgD5_11.Image"),System.Drawing.Image)
_ImgD5_11.Location = New System.Drawing.Point(176, 24)
_ImgD5_11.Name = "_ImgD5_11"
_ImgD5_11.Size = New System.Drawing.Size(25, 25)
_ImgD5_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_11.TabIndex = 22
_ImgD5_11.TabStop = false
ToolTip1.SetToolTip(_ImgD5_11, "Traliccio, Palo linea elettrica")
_ImgD6_13.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_13.Image = CType(resources.GetObject("_ImgD6_13.Image"),System.Drawing.Image)
_ImgD6_13.Location = New System.Drawing.Point(112, 80)
_ImgD6_13.Name = "_ImgD6_13"
_ImgD6_13.Size = New System.Drawing.Size(25, 25)
_ImgD6_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_13.TabIndex = 0
_ImgD6_13.TabStop = false
ToolTip1.SetToolTip(_ImgD6_13, "Piattaforma")
_ImgD6_13.Visible = false
_ImgD6_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD6_12.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_12.Image = CType(resources.GetObject("_ImgD6_12.Image"),System.Drawing.Image)
_ImgD6_12.Location = New System.Drawing.Point(48, 24)
_ImgD6_12.Name = "_ImgD6_12"
_ImgD6_12.Size = New System.Drawing.Size(25, 25)
_ImgD6_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_12.TabIndex = 1
_ImgD6_12.TabStop = false
ToolTip1.SetToolTip(_ImgD6_12, "Oggetto particolare")
_ImgD6_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD6_11.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_11.Image = CType(resources.GetObject("_ImgD6_11.Image"),System.Drawing.Image)
_ImgD6_11.Location = New System.Drawing.Point(16, 24)
_ImgD6_11.Name = "_ImgD6_11"
_ImgD6_11.Size = New System.Drawing.Size(25, 25)
_ImgD6_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_11.TabIndex = 2
_ImgD6_11.TabStop = false
ToolTip1.SetToolTip(_ImgD6_11, "Oggetto particolare")
_ImgD6_10.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_10.Image = CType(resources.GetObject("_ImgD6_10.Image"),System.Drawing.Image)
_ImgD6_10.Location = New System.Drawing.Point(176, 112)
_ImgD6_10.Name = "_ImgD6_10"
_ImgD6_10.Size = New System.Drawing.Size(25, 25)
_ImgD6_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_10.TabIndex = 3
_ImgD6_10.TabStop = false
ToolTip1.SetToolTip(_ImgD6_10, "Terreno accidentato (tane di animali)")
_ImgD6_10.Visible = false
_ImgD6_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_2.Image = CType(resources.GetObject("_ImgD6_2.Image"),System.Drawing.Image)
_ImgD6_2.Location = New System.Drawing.Point(16, 112)
_ImgD6_2.Name = "_ImgD6_2"
_ImgD6_2.Size = New System.Drawing.Size(25, 25)
_ImgD6_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_2.TabIndex = 5
_ImgD6_2.TabStop = false
ToolTip1.SetToolTip(_ImgD6_2, "Mangiatoia")
_ImgD6_2.Visible = false
_ImgD6_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_1.Image = CType(resources.GetObject("_ImgD6_1.Image"),System.Drawing.Image)
_ImgD6_1.Location = New System.Drawing.Point(16, 80)
_ImgD6_1.Name = "_ImgD6_1"
_ImgD6_1.Size = New System.Drawing.Size(25, 25)
_ImgD6_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_1.TabIndex = 6
_ImgD6_1.TabStop = false
ToolTip1.SetToolTip(_ImgD6_1, "Postazione")
_ImgD6_1.Visible = false
_ImgD6_4.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_4.Image = CType(resources.GetObject("_ImgD6_4.Image"),System.Drawing.Image)
_ImgD6_4.Location = New System.Drawing.Point(80, 112)
_ImgD6_4.Name = "_ImgD6_4"
_ImgD6_4.Size = New System.Drawing.Size(25, 25)
_ImgD6_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_4.TabIndex = 7
_ImgD6_4.TabStop = false
ToolTip1.SetToolTip(_ImgD6_4, "Albero isolato")
_ImgD6_4.Visible = false
_ImgD6_3.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_3.Image = CType(resources.GetObject("_ImgD6_3.Image"),System.Drawing.Image)
_ImgD6_3.Location = New System.Drawing.Point(48, 112)
_ImgD6_3.Name = "_ImgD6_3"
_ImgD6_3.Size = New System.Drawing.Size(25, 25)
_ImgD6_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_3.TabIndex = 8
_ImgD6_3.TabStop = false
ToolTip1.SetToolTip(_ImgD6_3, "Spuntone (di roccia)")
_ImgD6_3.Visible = false
_ImgD6_5.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_5.Image = CType(resources.GetObject("_ImgD6_5.Image"),System.Drawing.Image)
_ImgD6_5.Location = New System.Drawing.Point(48, 80)
_ImgD6_5.Name = "_ImgD6_5"
_ImgD6_5.Size = New System.Drawing.Size(25, 25)
_ImgD6_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_5.TabIndex = 9
_ImgD6_5.TabStop = false
ToolTip1.SetToolTip(_ImgD6_5, "Sale (per animali)")
_ImgD6_5.Visible = false
_ImgD6_8.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_8.Image = CType(resources.GetObject("_ImgD6_8.Image"),System.Drawing.Image)
_ImgD6_8.Location = New System.Drawing.Point(80, 80)
_ImgD6_8.Name = "_ImgD6_8"
_ImgD6_8.Size = New System.Drawing.Size(25, 25)
_ImgD6_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_8.TabIndex = 10
_ImgD6_8.TabStop = false
ToolTip1.SetToolTip(_ImgD6_8, "Piazzola per carbonaia")
_ImgD6_8.Visible = false
_ImgD6_6.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_6.Image = CType(resources.GetObject("_ImgD6_6.Image"),System.Drawing.Image)
_ImgD6_6.Location = New System.Drawing.Point(112, 112)
_ImgD6_6.Name = "_ImgD6_6"
_ImgD6_6.Size = New System.Drawing.Size(25, 25)
_ImgD6_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_6.TabIndex = 11
_ImgD6_6.TabStop = false
ToolTip1.SetToolTip(_ImgD6_6, "Ceppo, Radice")
_ImgD6_6.Visible = false
_ImgD6_7.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_7.Image = CType(resources.GetObject("_ImgD6_7.Image"),System.Drawing.Image)
_ImgD6_7.Location = New System.Drawing.Point(144, 112)
_ImgD6_7.Name = "_ImgD6_7"
_ImgD6_7.Size = New System.Drawing.Size(25, 25)
_ImgD6_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_7.TabIndex = 12
_ImgD6_7.TabStop = false
ToolTip1.SetToolTip(_ImgD6_7, "Cippo")
_ImgD6_7.Visible = false
_ImgD6_9.Cursor = System.Windows.Forms.Cursors.Default
_ImgD6_9.Image = CType(resources.GetObject("_ImgD6_9.Image"),System.Drawing.Image)
_ImgD6_9.Location = New System.Drawing.Point(144, 80)
_ImgD6_9.Name = "_ImgD6_9"
_ImgD6_9.Size = New System.Drawing.Size(25, 25)
_ImgD6_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD6_9.TabIndex = 13
_ImgD6_9.TabStop = false
ToolTip1.SetToolTip(_ImgD6_9, "Formicaio")
_ImgD6_9.Visible = false
_ImgH1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgH1_4.Cursor = System.Windows.Forms.Cursors.Default
_ImgH1_4.Image = CType(resources.GetObject("_ImgH1_4.Image"),System.Drawing.Image)
_ImgH1_4.Location = New System.Drawing.Point(112, 24)
_ImgH1_4.Name = "_ImgH1_4"
_ImgH1_4.Size = New System.Drawing.Size(25, 25)
_ImgH1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgH1_4.TabIndex = 0
_ImgH1_4.TabStop = false
ToolTip1.SetToolTip(_ImgH1_4, "Pronto soccorso")
_ImgH1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgH1_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgH1_1.Image = CType(resources.GetObject("_ImgH1_1.Image"),System.Drawing.Image)
_ImgH1_1.Location = New System.Drawing.Point(16, 24)
_ImgH1_1.Name = "_ImgH1_1"
_ImgH1_1.Size = New System.Drawing.Size(25, 25)
_ImgH1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgH1_1.TabIndex = 1
_ImgH1_1.TabStop = false
ToolTip1.SetToolTip(_ImgH1_1, "Ristoro")
_ImgH1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgH1_3.Cursor = System.Windows.Forms.Cursors.Default
_ImgH1_3.Image = CType(resources.GetObject("_ImgH1_3.Image"),System.Drawing.Image)
_ImgH1_3.Location = New System.Drawing.Point(80, 24)
_ImgH1_3.Name = "_ImgH1_3"
_ImgH1_3.Size = New System.Drawing.Size(25, 25)
_ImgH1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgH1_3.TabIndex = 2
_ImgH1_3.TabStop = false
ToolTip1.SetToolTip(_ImgH1_3, "Controllo di gara")
_ImgH1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgH1_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgH1_2.Image = CType(resources.GetObject("_ImgH1_2.Image"),System.Drawing.Image)
_ImgH1_2.Location = New System.Drawing.Point(48, 24)
_ImgH1_2.Name = "_ImgH1_2"
_ImgH1_2.Size = New System.Drawing.Size(25, 25)
_ImgH1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgH1_2.TabIndex = 3
_ImgH1_2.TabStop = false
ToolTip1.SetToolTip(_ImgH1_2, "Posto di Trasmissione")
_ImgC1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_11.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_11.Image = CType(resources.GetObject("_ImgC1_11.Image"),System.Drawing.Image)
_ImgC1_11.Location = New System.Drawing.Point(80, 56)
_ImgC1_11.Name = "_ImgC1_11"
_ImgC1_11.Size = New System.Drawing.Size(25, 25)
_ImgC1_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_11.TabIndex = 1
_ImgC1_11.TabStop = false
ToolTip1.SetToolTip(_ImgC1_11, "Il centrale")
_ImgC1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_10.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_10.Image = CType(resources.GetObject("_ImgC1_10.Image"),System.Drawing.Image)
_ImgC1_10.Location = New System.Drawing.Point(48, 56)
_ImgC1_10.Name = "_ImgC1_10"
_ImgC1_10.Size = New System.Drawing.Size(25, 25)
_ImgC1_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_10.TabIndex = 2
_ImgC1_10.TabStop = false
ToolTip1.SetToolTip(_ImgC1_10, "L'inferiore")
_ImgC1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_9.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_9.Image = CType(resources.GetObject("_ImgC1_9.Image"),System.Drawing.Image)
_ImgC1_9.Location = New System.Drawing.Point(16, 56)
_ImgC1_9.Name = "_ImgC1_9"
_ImgC1_9.Size = New System.Drawing.Size(25, 25)
_ImgC1_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_9.TabIndex = 3
_ImgC1_9.TabStop = false
ToolTip1.SetToolTip(_ImgC1_9, "Il superiore")
_ImgC1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_7.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_7.Image = CType(resources.GetObject("_ImgC1_7.Image"),System.Drawing.Image)
_ImgC1_7.Location = New System.Drawing.Point(208, 24)
_ImgC1_7.Name = "_ImgC1_7"
_ImgC1_7.Size = New System.Drawing.Size(25, 25)
_ImgC1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_7.TabIndex = 4
_ImgC1_7.TabStop = false
ToolTip1.SetToolTip(_ImgC1_7, "Il più a Sud-Ovest")
_ImgC1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_6.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_6.Image = CType(resources.GetObject("_ImgC1_6.Image"),System.Drawing.Image)
_ImgC1_6.Location = New System.Drawing.Point(176, 24)
_ImgC1_6.Name = "_ImgC1_6"
_ImgC1_6.Size = New System.Drawing.Size(25, 25)
_ImgC1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_6.TabIndex = 5
_ImgC1_6.TabStop = false
ToolTip1.SetToolTip(_ImgC1_6, "Il più a Sud-Est")
_ImgC1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_8.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_8.Image = CType(resources.GetObject("_ImgC1_8.Image"),System.Drawing.Image)
_ImgC1_8.Location = New System.Drawing.Point(240, 24)
_ImgC1_8.Name = "_ImgC1_8"
_ImgC1_8.Size = New System.Drawing.Size(25, 25)
_ImgC1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_8.TabIndex = 6
_ImgC1_8.TabStop = false
ToolTip1.SetToolTip(_ImgC1_8, "Il più a Nord-Ovest")
_ImgC1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_5.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_5.Image = CType(resources.GetObject("_ImgC1_5.Image"),System.Drawing.Image)
_ImgC1_5.Location = New System.Drawing.Point(144, 24)
_ImgC1_5.Name = "_ImgC1_5"
_ImgC1_5.Size = New System.Drawing.Size(25, 25)
_ImgC1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_5.TabIndex = 7
_ImgC1_5.TabStop = false
ToolTip1.SetToolTip(_ImgC1_5, "Il più a Nord-Est")
_ImgC1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_3.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_3.Image = CType(resources.GetObject("_ImgC1_3.Image"),System.Drawing.Image)
_ImgC1_3.Location = New System.Drawing.Point(80, 24)
_ImgC1_3.Name = "_ImgC1_3"
_ImgC1_3.Size = New System.Drawing.Size(25, 25)
_ImgC1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_3.TabIndex = 8
_ImgC1_3.TabStop = false
ToolTip1.SetToolTip(_ImgC1_3, "Il più a Sud")
_ImgC1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_4.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_4.Image = CType(resources.GetObject("_ImgC1_4.Image"),System.Drawing.Image)
_ImgC1_4.Location = New System.Drawing.Point(112, 24)
_ImgC1_4.Name = "_ImgC1_4"
_ImgC1_4.Size = New System.Drawing.Size(25, 25)
_ImgC1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_4.TabIndex = 9
_ImgC1_4.TabStop = false
ToolTip1.SetToolTip(_ImgC1_4, "Il più a Ovest")
_ImgC1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_1.Image = CType(resources.GetObject("_ImgC1_1.Image"),System.Drawing.Image)
_ImgC1_1.Location = New System.Drawing.Point(16, 24)
_ImgC1_1.Name = "_ImgC1_1"
_ImgC1_1.Size = New System.Drawing.Size(25, 25)
_ImgC1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_1.TabIndex = 10
_ImgC1_1.TabStop = false
ToolTip1.SetToolTip(_ImgC1_1, "Il più a Nord")
_ImgC1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgC1_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgC1_2.Image = CType(resources.GetObject("_ImgC1_2.Image"),System.Drawing.Image)
_ImgC1_2.Location = New System.Drawing.Point(48, 24)
_ImgC1_2.Name = "_ImgC1_2"
_ImgC1_2.Size = New System.Drawing.Size(25, 25)
_ImgC1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgC1_2.TabIndex = 11
_ImgC1_2.TabStop = false
ToolTip1.SetToolTip(_ImgC1_2, "Il più a Est")
_ImgF1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgF1_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgF1_1.Image = CType(resources.GetObject("_ImgF1_1.Image"),System.Drawing.Image)
_ImgF1_1.Location = New System.Drawing.Point(16, 24)
_ImgF1_1.Name = "_ImgF1_1"
_ImgF1_1.Size = New System.Drawing.Size(25, 25)
_ImgF1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgF1_1.TabIndex = 1
_ImgF1_1.TabStop = false
ToolTip1.SetToolTip(_ImgF1_1, "Incrocio - Intersezione")
_ImgF1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgF1_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgF1_2.Image = CType(resources.GetObject("_ImgF1_2.Image"),System.Drawing.Image)
_ImgF1_2.Location = New System.Drawing.Point(48, 24)
_ImgF1_2.Name = "_ImgF1_2"
_ImgF1_2.Size = New System.Drawing.Size(25, 25)
_ImgF1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgF1_2.TabIndex = 2
_ImgF1_2.TabStop = false
ToolTip1.SetToolTip(_ImgF1_2, "Bivio - Giunzione")
_ImgE1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_15.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_15.Image = CType(resources.GetObject("_ImgE1_15.Image"),System.Drawing.Image)
_ImgE1_15.Location = New System.Drawing.Point(16, 24)
_ImgE1_15.Name = "_ImgE1_15"
_ImgE1_15.Size = New System.Drawing.Size(25, 25)
_ImgE1_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_15.TabIndex = 37
_ImgE1_15.TabStop = false
ToolTip1.SetToolTip(_ImgE1_15, "Basso")
_ImgE1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_14.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_14.Image = CType(resources.GetObject("_ImgE1_14.Image"),System.Drawing.Image)
_ImgE1_14.Location = New System.Drawing.Point(80, 56)
_ImgE1_14.Name = "_ImgE1_14"
_ImgE1_14.Size = New System.Drawing.Size(25, 25)
_ImgE1_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_14.TabIndex = 38
_ImgE1_14.TabStop = false
ToolTip1.SetToolTip(_ImgE1_14, "Crollato, Demolito")
_ImgE1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_13.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_13.Image = CType(resources.GetObject("_ImgE1_13.Image"),System.Drawing.Image)
_ImgE1_13.Location = New System.Drawing.Point(48, 56)
_ImgE1_13.Name = "_ImgE1_13"
_ImgE1_13.Size = New System.Drawing.Size(25, 25)
_ImgE1_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_13.TabIndex = 42
_ImgE1_13.TabStop = false
ToolTip1.SetToolTip(_ImgE1_13, "Decidua, Caducifoglia")
_ImgE1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_12.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_12.Image = CType(resources.GetObject("_ImgE1_12.Image"),System.Drawing.Image)
_ImgE1_12.Location = New System.Drawing.Point(16, 56)
_ImgE1_12.Name = "_ImgE1_12"
_ImgE1_12.Size = New System.Drawing.Size(25, 25)
_ImgE1_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_12.TabIndex = 43
_ImgE1_12.TabStop = false
ToolTip1.SetToolTip(_ImgE1_12, "Conifera, Aghiforme")
_ImgE1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_11.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_11.Image = CType(resources.GetObject("_ImgE1_11.Image"),System.Drawing.Image)
_ImgE1_11.Location = New System.Drawing.Point(240, 24)
_ImgE1_11.Name = "_ImgE1_11"
_ImgE1_11.Size = New System.Drawing.Size(25, 25)
_ImgE1_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_11.TabIndex = 44
_ImgE1_11.TabStop = false
ToolTip1.SetToolTip(_ImgE1_11, "Sabbioso")
_ImgE1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_9.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_9.Image = CType(resources.GetObject("_ImgE1_9.Image"),System.Drawing.Image)
_ImgE1_9.Location = New System.Drawing.Point(176, 24)
_ImgE1_9.Name = "_ImgE1_9"
_ImgE1_9.Size = New System.Drawing.Size(25, 25)
_ImgE1_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_9.TabIndex = 45
_ImgE1_9.TabStop = false
ToolTip1.SetToolTip(_ImgE1_9, "Pietroso")
_ImgE1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_8.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_8.Image = CType(resources.GetObject("_ImgE1_8.Image"),System.Drawing.Image)
_ImgE1_8.Location = New System.Drawing.Point(144, 24)
_ImgE1_8.Name = "_ImgE1_8"
_ImgE1_8.Size = New System.Drawing.Size(25, 25)
_ImgE1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_8.TabIndex = 46
_ImgE1_8.TabStop = false
ToolTip1.SetToolTip(_ImgE1_8, "Aperto")
_ImgE1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_10.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_10.Image = CType(resources.GetObject("_ImgE1_10.Image"),System.Drawing.Image)
_ImgE1_10.Location = New System.Drawing.Point(208, 24)
_ImgE1_10.Name = "_ImgE1_10"
_ImgE1_10.Size = New System.Drawing.Size(25, 25)
_ImgE1_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_10.TabIndex = 47
_ImgE1_10.TabStop = false
ToolTip1.SetToolTip(_ImgE1_10, "Paludoso")
_ImgE1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_7.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_7.Image = CType(resources.GetObject("_ImgE1_7.Image"),System.Drawing.Image)
_ImgE1_7.Location = New System.Drawing.Point(112, 24)
_ImgE1_7.Name = "_ImgE1_7"
_ImgE1_7.Size = New System.Drawing.Size(25, 25)
_ImgE1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_7.TabIndex = 48
_ImgE1_7.TabStop = false
ToolTip1.SetToolTip(_ImgE1_7, "Presenza di sterpaglia")
_ImgE1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_5.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_5.Image = CType(resources.GetObject("_ImgE1_5.Image"),System.Drawing.Image)
_ImgE1_5.Location = New System.Drawing.Point(48, 24)
_ImgE1_5.Name = "_ImgE1_5"
_ImgE1_5.Size = New System.Drawing.Size(25, 25)
_ImgE1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_5.TabIndex = 49
_ImgE1_5.TabStop = false
ToolTip1.SetToolTip(_ImgE1_5, "Poco accentuato")
_ImgE1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgE1_6.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_6.Image = CType(resources.GetObject("_ImgE1_6.Image"),System.Drawing.Image)
_ImgE1_6.Location = New System.Drawing.Point(80, 24)
_ImgE1_6.Name = "_ImgE1_6"
_ImgE1_6.Size = New System.Drawing.Size(25, 25)
_ImgE1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_6.TabIndex = 50
_ImgE1_6.TabStop = false
ToolTip1.SetToolTip(_ImgE1_6, "Profondo")
_ImgE1_1.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_1.Image = CType(resources.GetObject("_ImgE1_1.Image"),System.Drawing.Image)
_ImgE1_1.Location = New System.Drawing.Point(216, 88)
_ImgE1_1.Name = "_ImgE1_1"
_ImgE1_1.Size = New System.Drawing.Size(25, 25)
_ImgE1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_1.TabIndex = 51
_ImgE1_1.TabStop = false
ToolTip1.SetToolTip(_ImgE1_1, "Incrocio - Intersezione")
_ImgE1_1.Visible = false
_ImgE1_2.Cursor = System.Windows.Forms.Cursors.Default
_ImgE1_2.Image = CType(resources.GetObject("_ImgE1_2.Image"),System.Drawing.Image)
_ImgE1_2.Location = New System.Drawing.Point(248, 88)
_ImgE1_2.Name = "_ImgE1_2"
_ImgE1_2.Size = New System.Drawing.Size(25, 25)
_ImgE1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgE1_2.TabIndex = 52
_ImgE1_2.TabStop = false
ToolTip1.SetToolTip(_ImgE1_2, "Bivio - Giunzione")
_ImgE1_2.Visible = false
_ImgF1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgF1_3.Cursor = System.Windows.Forms.Cursors.Default
_ImgF1_3.Image = My.Resources.Resources.bmp716
_ImgF1_3.Location = New System.Drawing.Point(80, 24)
_ImgF1_3.Name = "_ImgF1_3"
_ImgF1_3.Size = New System.Drawing.Size(25, 25)
_ImgF1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgF1_3.TabIndex = 3
_ImgF1_3.TabStop = false
ToolTip1.SetToolTip(_ImgF1_3, "Curva")
_ImgD5_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD5_23.Cursor = System.Windows.Forms.Cursors.Default
_ImgD5_23.Image = My.Resources.Resources.bmp523
_ImgD5_23.Location = New System.Drawing.Point(208, 88)
_ImgD5_23.Name = "_ImgD5_23"
_ImgD5_23.Size = New System.Drawing.Size(25, 25)
_ImgD5_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD5_23.TabIndex = 23
_ImgD5_23.TabStop = false
ToolTip1.SetToolTip(_ImgD5_23, "Area proibita, Aiuola")
_ImgD2_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
_ImgD2_11.Cursor = System.Windows.Forms.Cursors.Default
_ImgD2_11.Image = My.Resources.Resources.bmp211
_ImgD2_11.Location = New System.Drawing.Point(48, 56)
_ImgD2_11.Name = "_ImgD2_11"
_ImgD2_11.Size = New System.Drawing.Size(25, 25)
_ImgD2_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
_ImgD2_11.TabIndex = 19
_ImgD2_11.TabStop = false
ToolTip1.SetToolTip(_ImgD2_11, "Trincea")
CartellaF2.BackColor = System.Drawing.SystemColors.Control
CartellaF2.Controls.Add(OptF11)
CartellaF2.Controls.Add(OptF10)
CartellaF2.Controls.Add(OptF9)
CartellaF2.Controls.Add(OptF8)
CartellaF2.Controls.Add(TxtF11B)
CartellaF2.Controls.Add(TxtF11A)
CartellaF2.Controls.Add(TxtF10B)
CartellaF2.Controls.Add(TxtF10A)
CartellaF2.Controls.Add(TxtF9B)
CartellaF2.Controls.Add(TxtF9A)
CartellaF2.Controls.Add(TxtF8)
CartellaF2.Controls.Add(Label1)
CartellaF2.Controls.Add(Label2)
CartellaF2.Controls.Add(Label9)
CartellaF2.Controls.Add(Label10)
CartellaF2.Controls.Add(Label11)
CartellaF2.Controls.Add(ImgF9)
CartellaF2.Controls.Add(ImgF10)
CartellaF2.Controls.Add(ImgF11)
CartellaF2.Controls.Add(ImgF8)
CartellaF2.ForeColor = System.Drawing.SystemColors.ControlText
CartellaF2.Location = New System.Drawing.Point(668, 230)
CartellaF2.Name = "CartellaF2"
CartellaF2.Padding = New System.Windows.Forms.Padding(0)
CartellaF2.RightToLeft = System.Windows.Forms.RightToLeft.No
CartellaF2.Size = New System.Drawing.Size(281, 161)
CartellaF2.TabIndex = 4
CartellaF2.TabStop = false
OptF11.BackColor = System.Drawing.SystemColors.Control
OptF11.Cursor = System.Windows.Forms.Cursors.Default
OptF11.ForeColor = System.Drawing.SystemColors.ControlText
OptF11.Location = New System.Drawing.Point(8, 128)
OptF11.Name = "OptF11"
OptF11.RightToLeft = System.Windows.Forms.RightToLeft.No
OptF11.Size = New System.Drawing.Size(17, 17)
OptF11.TabIndex = 15
OptF11.TabStop = true
OptF11.Text = "Option4"
OptF11.UseVisualStyleBackColor = false
OptF10.BackColor = System.Drawing.SystemColors.Control
OptF10.Cursor = System.Windows.Forms.Cursors.Default
OptF10.ForeColor = System.Drawing.SystemColors.ControlText
OptF10.Location = New System.Drawing.Point(8, 96)
OptF10.Name = "OptF10"
OptF10.RightToLeft = System.Windows.Forms.RightToLeft.No
End Sub
#End Region 
End Class
