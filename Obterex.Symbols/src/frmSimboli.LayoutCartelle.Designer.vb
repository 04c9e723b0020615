Partial Class frmSimboli
	Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimboli))
		Me.OptF10.Size = New System.Drawing.Size(17, 17)
		Me.OptF10.TabIndex = 14
		Me.OptF10.TabStop = True
		Me.OptF10.Text = "Option3"
		Me.OptF10.UseVisualStyleBackColor = False
		Me.OptF9.BackColor = System.Drawing.SystemColors.Control
		Me.OptF9.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptF9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptF9.Location = New System.Drawing.Point(8, 64)
		Me.OptF9.Name = "OptF9"
		Me.OptF9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptF9.Size = New System.Drawing.Size(17, 17)
		Me.OptF9.TabIndex = 13
		Me.OptF9.TabStop = True
		Me.OptF9.Text = "Option2"
		Me.OptF9.UseVisualStyleBackColor = False
		Me.OptF8.BackColor = System.Drawing.SystemColors.Control
		Me.OptF8.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptF8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptF8.Location = New System.Drawing.Point(8, 32)
		Me.OptF8.Name = "OptF8"
		Me.OptF8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptF8.Size = New System.Drawing.Size(17, 17)
		Me.OptF8.TabIndex = 12
		Me.OptF8.TabStop = True
		Me.OptF8.Text = "Option1"
		Me.OptF8.UseVisualStyleBackColor = False
		Me.TxtF11B.AcceptsReturn = True
		Me.TxtF11B.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF11B.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF11B.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF11B.Location = New System.Drawing.Point(232, 120)
		Me.TxtF11B.MaxLength = 3
		Me.TxtF11B.Name = "TxtF11B"
		Me.TxtF11B.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF11B.Size = New System.Drawing.Size(25, 20)
		Me.TxtF11B.TabIndex = 11
		Me.TxtF11A.AcceptsReturn = True
		Me.TxtF11A.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF11A.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF11A.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF11A.Location = New System.Drawing.Point(192, 118)
		Me.TxtF11A.MaxLength = 3
		Me.TxtF11A.Name = "TxtF11A"
		Me.TxtF11A.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF11A.Size = New System.Drawing.Size(25, 20)
		Me.TxtF11A.TabIndex = 10
		Me.TxtF10B.AcceptsReturn = True
		Me.TxtF10B.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF10B.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF10B.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF10B.Location = New System.Drawing.Point(232, 88)
		Me.TxtF10B.MaxLength = 3
		Me.TxtF10B.Name = "TxtF10B"
		Me.TxtF10B.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF10B.Size = New System.Drawing.Size(25, 20)
		Me.TxtF10B.TabIndex = 9
		Me.TxtF10A.AcceptsReturn = True
		Me.TxtF10A.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF10A.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF10A.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF10A.Location = New System.Drawing.Point(192, 88)
		Me.TxtF10A.MaxLength = 3
		Me.TxtF10A.Name = "TxtF10A"
		Me.TxtF10A.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF10A.Size = New System.Drawing.Size(25, 20)
		Me.TxtF10A.TabIndex = 8
		Me.TxtF9B.AcceptsReturn = True
		Me.TxtF9B.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF9B.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF9B.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF9B.Location = New System.Drawing.Point(240, 56)
		Me.TxtF9B.MaxLength = 1
		Me.TxtF9B.Name = "TxtF9B"
		Me.TxtF9B.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF9B.Size = New System.Drawing.Size(17, 20)
		Me.TxtF9B.TabIndex = 7
		Me.TxtF9A.AcceptsReturn = True
		Me.TxtF9A.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF9A.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF9A.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF9A.Location = New System.Drawing.Point(200, 56)
		Me.TxtF9A.MaxLength = 1
		Me.TxtF9A.Name = "TxtF9A"
		Me.TxtF9A.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF9A.Size = New System.Drawing.Size(17, 20)
		Me.TxtF9A.TabIndex = 6
		Me.TxtF8.AcceptsReturn = True
		Me.TxtF8.BackColor = System.Drawing.SystemColors.Window
		Me.TxtF8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtF8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtF8.Location = New System.Drawing.Point(232, 24)
		Me.TxtF8.MaxLength = 3
		Me.TxtF8.Name = "TxtF8"
		Me.TxtF8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtF8.Size = New System.Drawing.Size(25, 20)
		Me.TxtF8.TabIndex = 5
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(224, 56)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(9, 17)
		Me.Label1.TabIndex = 20
		Me.Label1.Text = "x"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(72, 120)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(121, 25)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Altezza dei due oggetti (della colonna D)"
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(72, 88)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(105, 33)
		Me.Label9.TabIndex = 18
		Me.Label9.Text = "Altezza di un oggetto su un pendio"
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(72, 56)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(97, 33)
		Me.Label10.TabIndex = 17
		Me.Label10.Text = "Dimensioni (orizzontali) in metri"
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(72, 32)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(89, 17)
		Me.Label11.TabIndex = 16
		Me.Label11.Text = "Altezza in metri"
		Me.ImgF9.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgF9.Image = CType(resources.GetObject("ImgF9.Image"), System.Drawing.Image)
		Me.ImgF9.Location = New System.Drawing.Point(32, 56)
		Me.ImgF9.Name = "ImgF9"
		Me.ImgF9.Size = New System.Drawing.Size(25, 25)
		Me.ImgF9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImgF9.TabIndex = 21
		Me.ImgF9.TabStop = False
		Me.ImgF10.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgF10.Image = CType(resources.GetObject("ImgF10.Image"), System.Drawing.Image)
		Me.ImgF10.Location = New System.Drawing.Point(32, 88)
		Me.ImgF10.Name = "ImgF10"
		Me.ImgF10.Size = New System.Drawing.Size(25, 25)
		Me.ImgF10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImgF10.TabIndex = 22
		Me.ImgF10.TabStop = False
		Me.ImgF11.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgF11.Image = CType(resources.GetObject("ImgF11.Image"), System.Drawing.Image)
		Me.ImgF11.Location = New System.Drawing.Point(32, 120)
		Me.ImgF11.Name = "ImgF11"
		Me.ImgF11.Size = New System.Drawing.Size(25, 25)
		Me.ImgF11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImgF11.TabIndex = 23
		Me.ImgF11.TabStop = False
		Me.ImgF8.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgF8.Image = CType(resources.GetObject("ImgF8.Image"), System.Drawing.Image)
		Me.ImgF8.Location = New System.Drawing.Point(32, 24)
		Me.ImgF8.Name = "ImgF8"
		Me.ImgF8.Size = New System.Drawing.Size(25, 25)
		Me.ImgF8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImgF8.TabIndex = 24
		Me.ImgF8.TabStop = False
		Me.CartellaE.Controls.Add(Me.TabPage1)
		Me.CartellaE.Location = New System.Drawing.Point(4, 5)
		Me.CartellaE.Name = "CartellaE"
		Me.CartellaE.SelectedIndex = 0
		Me.CartellaE.Size = New System.Drawing.Size(297, 193)
		Me.CartellaE.TabIndex = 36
		Me.TabPage1.Controls.Add(Me.CartellaE1)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(289, 167)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Informazioni Complementari"
		Me.TabPage1.UseVisualStyleBackColor = True
		Me.CartellaE1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaE1.Controls.Add(Me.CmdAltri)
		Me.CartellaE1.Controls.Add(Me._ImgE1_15)
		Me.CartellaE1.Controls.Add(Me._ImgE1_14)
		Me.CartellaE1.Controls.Add(Me._ImgE1_4)
		Me.CartellaE1.Controls.Add(Me._ImgE1_3)
		Me.CartellaE1.Controls.Add(Me._ImgE1_0)
		Me.CartellaE1.Controls.Add(Me._ImgE1_13)
		Me.CartellaE1.Controls.Add(Me._ImgE1_12)
		Me.CartellaE1.Controls.Add(Me._ImgE1_11)
		Me.CartellaE1.Controls.Add(Me._ImgE1_9)
		Me.CartellaE1.Controls.Add(Me._ImgE1_8)
		Me.CartellaE1.Controls.Add(Me._ImgE1_10)
		Me.CartellaE1.Controls.Add(Me._ImgE1_7)
		Me.CartellaE1.Controls.Add(Me._ImgE1_5)
		Me.CartellaE1.Controls.Add(Me._ImgE1_6)
		Me.CartellaE1.Controls.Add(Me._ImgE1_1)
		Me.CartellaE1.Controls.Add(Me._ImgE1_2)
		Me.CartellaE1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaE1.Location = New System.Drawing.Point(4, 3)
		Me.CartellaE1.Name = "CartellaE1"
		Me.CartellaE1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaE1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaE1.Size = New System.Drawing.Size(281, 161)
		Me.CartellaE1.TabIndex = 23
		Me.CartellaE1.TabStop = False
		Me.CmdAltri.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAltri.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAltri.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAltri.Location = New System.Drawing.Point(8, 128)
		Me.CmdAltri.Name = "CmdAltri"
		Me.CmdAltri.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAltri.Size = New System.Drawing.Size(265, 25)
		Me.CmdAltri.TabIndex = 36
		Me.CmdAltri.Text = ">>>>> &Altri Simboli  >>>>>"
		Me.CmdAltri.UseVisualStyleBackColor = False
		Me._ImgE1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgE1_4.Location = New System.Drawing.Point(208, 56)
		Me._ImgE1_4.Name = "_ImgE1_4"
		Me._ImgE1_4.Size = New System.Drawing.Size(25, 25)
		Me._ImgE1_4.TabIndex = 39
		Me._ImgE1_4.TabStop = False
		Me._ImgE1_4.Visible = False
		Me._ImgE1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgE1_3.Location = New System.Drawing.Point(176, 56)
		Me._ImgE1_3.Name = "_ImgE1_3"
		Me._ImgE1_3.Size = New System.Drawing.Size(25, 25)
		Me._ImgE1_3.TabIndex = 40
		Me._ImgE1_3.TabStop = False
		Me._ImgE1_3.Visible = False
		Me._ImgE1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgE1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgE1_0.Image = My.Resources.Resources.bmp1000
		Me._ImgE1_0.Location = New System.Drawing.Point(112, 55)
		Me._ImgE1_0.Name = "_ImgE1_0"
		Me._ImgE1_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgE1_0.TabIndex = 41
		Me._ImgE1_0.TabStop = False
		Me.CartellaF.Controls.Add(Me.TabPage2)
		Me.CartellaF.Location = New System.Drawing.Point(643, 12)
		Me.CartellaF.Name = "CartellaF"
		Me.CartellaF.SelectedIndex = 0
		Me.CartellaF.Size = New System.Drawing.Size(297, 193)
		Me.CartellaF.TabIndex = 37
		Me.TabPage2.Controls.Add(Me.CartellaF1)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(289, 167)
		Me.TabPage2.TabIndex = 0
		Me.TabPage2.Text = "Incrocio - Bivio"
		Me.TabPage2.UseVisualStyleBackColor = True
		Me.CartellaF1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaF1.Controls.Add(Me._ImgF1_3)
		Me.CartellaF1.Controls.Add(Me._ImgF1_0)
		Me.CartellaF1.Controls.Add(Me._ImgF1_1)
		Me.CartellaF1.Controls.Add(Me._ImgF1_2)
		Me.CartellaF1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaF1.Location = New System.Drawing.Point(4, 3)
		Me.CartellaF1.Name = "CartellaF1"
		Me.CartellaF1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaF1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaF1.Size = New System.Drawing.Size(281, 161)
		Me.CartellaF1.TabIndex = 22
		Me.CartellaF1.TabStop = False
		Me._ImgF1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgF1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgF1_0.Image = My.Resources.Resources.bmp1000
		Me._ImgF1_0.Location = New System.Drawing.Point(112, 24)
		Me._ImgF1_0.Name = "_ImgF1_0"
		Me._ImgF1_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgF1_0.TabIndex = 0
		Me._ImgF1_0.TabStop = False
		Me.CartellaC.Controls.Add(Me.TabPage3)
		Me.CartellaC.Location = New System.Drawing.Point(8, 208)
		Me.CartellaC.Name = "CartellaC"
		Me.CartellaC.SelectedIndex = 0
		Me.CartellaC.Size = New System.Drawing.Size(297, 193)
		Me.CartellaC.TabIndex = 38
		Me.TabPage3.Controls.Add(Me.CartellaC1)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(289, 167)
		Me.TabPage3.TabIndex = 0
		Me.TabPage3.Text = "Posizione Oggetto"
		Me.TabPage3.UseVisualStyleBackColor = True
		Me.CartellaC1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaC1.Controls.Add(Me._ImgC1_0)
		Me.CartellaC1.Controls.Add(Me._ImgC1_11)
		Me.CartellaC1.Controls.Add(Me._ImgC1_10)
		Me.CartellaC1.Controls.Add(Me._ImgC1_9)
		Me.CartellaC1.Controls.Add(Me._ImgC1_7)
		Me.CartellaC1.Controls.Add(Me._ImgC1_6)
		Me.CartellaC1.Controls.Add(Me._ImgC1_8)
		Me.CartellaC1.Controls.Add(Me._ImgC1_5)
		Me.CartellaC1.Controls.Add(Me._ImgC1_3)
		Me.CartellaC1.Controls.Add(Me._ImgC1_4)
		Me.CartellaC1.Controls.Add(Me._ImgC1_1)
		Me.CartellaC1.Controls.Add(Me._ImgC1_2)
		Me.CartellaC1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaC1.Location = New System.Drawing.Point(4, 3)
		Me.CartellaC1.Name = "CartellaC1"
		Me.CartellaC1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaC1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaC1.Size = New System.Drawing.Size(281, 161)
		Me.CartellaC1.TabIndex = 30
		Me.CartellaC1.TabStop = False
		Me._ImgC1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgC1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgC1_0.Image = My.Resources.Resources.bmp1000
		Me._ImgC1_0.Location = New System.Drawing.Point(112, 56)
		Me._ImgC1_0.Name = "_ImgC1_0"
		Me._ImgC1_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgC1_0.TabIndex = 0
		Me._ImgC1_0.TabStop = False
		Me.CartellaH.Controls.Add(Me.TabPage4)
		Me.CartellaH.Location = New System.Drawing.Point(8, 417)
		Me.CartellaH.Name = "CartellaH"
		Me.CartellaH.SelectedIndex = 0
		Me.CartellaH.Size = New System.Drawing.Size(297, 193)
		Me.CartellaH.TabIndex = 39
		Me.TabPage4.Controls.Add(Me.CartellaH1)
		Me.TabPage4.Location = New System.Drawing.Point(4, 22)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(289, 167)
		Me.TabPage4.TabIndex = 0
		Me.TabPage4.Text = "Altre Informazioni"
		Me.TabPage4.UseVisualStyleBackColor = True
		Me.CartellaH1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaH1.Controls.Add(Me._ImgH1_4)
		Me.CartellaH1.Controls.Add(Me._ImgH1_1)
		Me.CartellaH1.Controls.Add(Me._ImgH1_3)
		Me.CartellaH1.Controls.Add(Me._ImgH1_2)
		Me.CartellaH1.Controls.Add(Me._ImgH1_0)
		Me.CartellaH1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaH1.Location = New System.Drawing.Point(4, 3)
		Me.CartellaH1.Name = "CartellaH1"
		Me.CartellaH1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaH1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaH1.Size = New System.Drawing.Size(281, 161)
		Me.CartellaH1.TabIndex = 1
		Me.CartellaH1.TabStop = False
		Me._ImgH1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgH1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgH1_0.Image = My.Resources.Resources.bmp1000
		Me._ImgH1_0.Location = New System.Drawing.Point(144, 24)
		Me._ImgH1_0.Name = "_ImgH1_0"
		Me._ImgH1_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgH1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgH1_0.TabIndex = 4
		Me._ImgH1_0.TabStop = False
		Me.CartellaD.Controls.Add(Me.TabD1)
		Me.CartellaD.Controls.Add(Me.TabD2)
		Me.CartellaD.Controls.Add(Me.TabD3)
		Me.CartellaD.Controls.Add(Me.TabD4)
		Me.CartellaD.Controls.Add(Me.TabD5)
		Me.CartellaD.Controls.Add(Me.TabD6)
		Me.CartellaD.Location = New System.Drawing.Point(316, 5)
		Me.CartellaD.Multiline = True
		Me.CartellaD.Name = "CartellaD"
		Me.CartellaD.SelectedIndex = 0
		Me.CartellaD.Size = New System.Drawing.Size(297, 193)
		Me.CartellaD.TabIndex = 40
		Me.TabD1.Controls.Add(Me.CartellaD1)
		Me.TabD1.Location = New System.Drawing.Point(4, 40)
		Me.TabD1.Name = "TabD1"
		Me.TabD1.Size = New System.Drawing.Size(289, 149)
		Me.TabD1.TabIndex = 3
		Me.TabD1.Text = "Morfologia"
		Me.TabD1.UseVisualStyleBackColor = True
		Me.CartellaD1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaD1.Controls.Add(Me._ImgD1_17)
		Me.CartellaD1.Controls.Add(Me._ImgD1_16)
		Me.CartellaD1.Controls.Add(Me._ImgD1_14)
		Me.CartellaD1.Controls.Add(Me._ImgD1_15)
		Me.CartellaD1.Controls.Add(Me._ImgD1_12)
		Me.CartellaD1.Controls.Add(Me._ImgD1_13)
		Me.CartellaD1.Controls.Add(Me._ImgD1_11)
		Me.CartellaD1.Controls.Add(Me._ImgD1_10)
		Me.CartellaD1.Controls.Add(Me._ImgD1_9)
		Me.CartellaD1.Controls.Add(Me._ImgD1_7)
		Me.CartellaD1.Controls.Add(Me._ImgD1_6)
		Me.CartellaD1.Controls.Add(Me._ImgD1_8)
		Me.CartellaD1.Controls.Add(Me._ImgD1_5)
		Me.CartellaD1.Controls.Add(Me._ImgD1_3)
		Me.CartellaD1.Controls.Add(Me._ImgD1_4)
		Me.CartellaD1.Controls.Add(Me._ImgD1_1)
		Me.CartellaD1.Controls.Add(Me._ImgD1_2)
		Me.CartellaD1.Controls.Add(Me._ImgD1_0)
		Me.CartellaD1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaD1.Location = New System.Drawing.Point(4, 2)
		Me.CartellaD1.Name = "CartellaD1"
		Me.CartellaD1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaD1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaD1.Size = New System.Drawing.Size(281, 145)
		Me.CartellaD1.TabIndex = 29
		Me.CartellaD1.TabStop = False
		Me._ImgD1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD1_0.Image = My.Resources.Resources.bmp1000
		Me._ImgD1_0.Location = New System.Drawing.Point(16, 87)
		Me._ImgD1_0.Name = "_ImgD1_0"
		Me._ImgD1_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgD1_0.TabIndex = 17
		Me._ImgD1_0.TabStop = False
		Me.TabD2.Controls.Add(Me.CartellaD2)
		Me.TabD2.Location = New System.Drawing.Point(4, 40)
		Me.TabD2.Name = "TabD2"
		Me.TabD2.Size = New System.Drawing.Size(289, 149)
		Me.TabD2.TabIndex = 4
		Me.TabD2.Text = "Rocce e massi"
		Me.TabD2.UseVisualStyleBackColor = True
		Me.CartellaD2.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaD2.Controls.Add(Me._ImgD2_11)
		Me.CartellaD2.Controls.Add(Me._ImgD2_10)
		Me.CartellaD2.Controls.Add(Me._ImgD2_0)
		Me.CartellaD2.Controls.Add(Me._ImgD2_2)
		Me.CartellaD2.Controls.Add(Me._ImgD2_1)
		Me.CartellaD2.Controls.Add(Me._ImgD2_4)
		Me.CartellaD2.Controls.Add(Me._ImgD2_3)
		Me.CartellaD2.Controls.Add(Me._ImgD2_5)
		Me.CartellaD2.Controls.Add(Me._ImgD2_8)
		Me.CartellaD2.Controls.Add(Me._ImgD2_6)
		Me.CartellaD2.Controls.Add(Me._ImgD2_7)
		Me.CartellaD2.Controls.Add(Me._ImgD2_9)
		Me.CartellaD2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaD2.Location = New System.Drawing.Point(4, 2)
		Me.CartellaD2.Name = "CartellaD2"
		Me.CartellaD2.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaD2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaD2.Size = New System.Drawing.Size(281, 145)
		Me.CartellaD2.TabIndex = 28
		Me.CartellaD2.TabStop = False
		Me._ImgD2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD2_0.Image = My.Resources.Resources.bmp1000
		Me._ImgD2_0.Location = New System.Drawing.Point(80, 56)
		Me._ImgD2_0.Name = "_ImgD2_0"
		Me._ImgD2_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgD2_0.TabIndex = 1
		Me._ImgD2_0.TabStop = False
		Me.TabD3.Controls.Add(Me.CartellaD3)
		Me.TabD3.Location = New System.Drawing.Point(4, 40)
		Me.TabD3.Name = "TabD3"
		Me.TabD3.Size = New System.Drawing.Size(289, 149)
		Me.TabD3.TabIndex = 5
		Me.TabD3.Text = "Idrografia"
		Me.TabD3.UseVisualStyleBackColor = True
		Me.CartellaD3.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaD3.Controls.Add(Me._ImgD3_13)
		Me.CartellaD3.Controls.Add(Me._ImgD3_0)
		Me.CartellaD3.Controls.Add(Me._ImgD3_2)
		Me.CartellaD3.Controls.Add(Me._ImgD3_1)
		Me.CartellaD3.Controls.Add(Me._ImgD3_4)
		Me.CartellaD3.Controls.Add(Me._ImgD3_3)
		Me.CartellaD3.Controls.Add(Me._ImgD3_5)
		Me.CartellaD3.Controls.Add(Me._ImgD3_8)
		Me.CartellaD3.Controls.Add(Me._ImgD3_6)
		Me.CartellaD3.Controls.Add(Me._ImgD3_7)
		Me.CartellaD3.Controls.Add(Me._ImgD3_9)
		Me.CartellaD3.Controls.Add(Me._ImgD3_10)
		Me.CartellaD3.Controls.Add(Me._ImgD3_11)
		Me.CartellaD3.Controls.Add(Me._ImgD3_12)
		Me.CartellaD3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaD3.Location = New System.Drawing.Point(4, 2)
		Me.CartellaD3.Name = "CartellaD3"
		Me.CartellaD3.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaD3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaD3.Size = New System.Drawing.Size(281, 145)
		Me.CartellaD3.TabIndex = 27
		Me.CartellaD3.TabStop = False
		Me._ImgD3_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD3_0.Image = My.Resources.Resources.bmp1000
		Me._ImgD3_0.Location = New System.Drawing.Point(112, 55)
		Me._ImgD3_0.Name = "_ImgD3_0"
		Me._ImgD3_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgD3_0.TabIndex = 1
		Me._ImgD3_0.TabStop = False
		Me.TabD4.Controls.Add(Me.CartellaD4)
		Me.TabD4.Location = New System.Drawing.Point(4, 40)
		Me.TabD4.Name = "TabD4"
		Me.TabD4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabD4.Size = New System.Drawing.Size(289, 149)
		Me.TabD4.TabIndex = 0
		Me.TabD4.Text = "Vegetazione"
		Me.TabD4.UseVisualStyleBackColor = True
		Me.CartellaD4.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaD4.Controls.Add(Me._ImgD4_14)
		Me.CartellaD4.Controls.Add(Me._ImgD4_13)
		Me.CartellaD4.Controls.Add(Me._ImgD4_12)
		Me.CartellaD4.Controls.Add(Me._ImgD4_11)
		Me.CartellaD4.Controls.Add(Me._ImgD4_10)
		Me.CartellaD4.Controls.Add(Me._ImgD4_0)
		Me.CartellaD4.Controls.Add(Me._ImgD4_2)
		Me.CartellaD4.Controls.Add(Me._ImgD4_1)
		Me.CartellaD4.Controls.Add(Me._ImgD4_4)
		Me.CartellaD4.Controls.Add(Me._ImgD4_3)
		Me.CartellaD4.Controls.Add(Me._ImgD4_5)
		Me.CartellaD4.Controls.Add(Me._ImgD4_8)
		Me.CartellaD4.Controls.Add(Me._ImgD4_6)
		Me.CartellaD4.Controls.Add(Me._ImgD4_7)
		Me.CartellaD4.Controls.Add(Me._ImgD4_9)
		Me.CartellaD4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaD4.Location = New System.Drawing.Point(4, 2)
		Me.CartellaD4.Name = "CartellaD4"
		Me.CartellaD4.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaD4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaD4.Size = New System.Drawing.Size(281, 145)
		Me.CartellaD4.TabIndex = 26
		Me.CartellaD4.TabStop = False
		Me._ImgD4_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD4_0.Image = My.Resources.Resources.bmp1000
		Me._ImgD4_0.Location = New System.Drawing.Point(80, 56)
		Me._ImgD4_0.Name = "_ImgD4_0"
		Me._ImgD4_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgD4_0.TabIndex = 5
		Me._ImgD4_0.TabStop = False
		Me.TabD5.Controls.Add(Me.CartellaD5)
		Me.TabD5.Location = New System.Drawing.Point(4, 40)
		Me.TabD5.Name = "TabD5"
		Me.TabD5.Size = New System.Drawing.Size(289, 149)
		Me.TabD5.TabIndex = 1
		Me.TabD5.Text = "Manufatti"
		Me.TabD5.UseVisualStyleBackColor = True
		Me.CartellaD5.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaD5.Controls.Add(Me._ImgD5_0)
		Me.CartellaD5.Controls.Add(Me._ImgD5_23)
		Me.CartellaD5.Controls.Add(Me._ImgD5_22)
		Me.CartellaD5.Controls.Add(Me._ImgD5_21)
		Me.CartellaD5.Controls.Add(Me._ImgD5_20)
		Me.CartellaD5.Controls.Add(Me._ImgD5_19)
		Me.CartellaD5.Controls.Add(Me._ImgD5_18)
		Me.CartellaD5.Controls.Add(Me._ImgD5_17)
		Me.CartellaD5.Controls.Add(Me._ImgD5_16)
		Me.CartellaD5.Controls.Add(Me._ImgD5_15)
		Me.CartellaD5.Controls.Add(Me._ImgD5_14)
		Me.CartellaD5.Controls.Add(Me._ImgD5_13)
		Me.CartellaD5.Controls.Add(Me._ImgD5_12)
		Me.CartellaD5.Controls.Add(Me._ImgD5_24)
		Me.CartellaD5.Controls.Add(Me._ImgD5_2)
		Me.CartellaD5.Controls.Add(Me._ImgD5_1)
		Me.CartellaD5.Controls.Add(Me._ImgD5_4)
		Me.CartellaD5.Controls.Add(Me._ImgD5_3)
		Me.CartellaD5.Controls.Add(Me._ImgD5_5)
		Me.CartellaD5.Controls.Add(Me._ImgD5_8)
		Me.CartellaD5.Controls.Add(Me._ImgD5_6)
		Me.CartellaD5.Controls.Add(Me._ImgD5_7)
		Me.CartellaD5.Controls.Add(Me._ImgD5_9)
		Me.CartellaD5.Controls.Add(Me._ImgD5_10)
		Me.CartellaD5.Controls.Add(Me._ImgD5_11)
		Me.CartellaD5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaD5.Location = New System.Drawing.Point(4, 2)
		Me.CartellaD5.Name = "CartellaD5"
		Me.CartellaD5.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaD5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaD5.Size = New System.Drawing.Size(281, 145)
		Me.CartellaD5.TabIndex = 25
		Me.CartellaD5.TabStop = False
		Me._ImgD5_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD5_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD5_0.Image = My.Resources.Resources.bmp1000
		Me._ImgD5_0.Location = New System.Drawing.Point(16, 117)
		Me._ImgD5_0.Name = "_ImgD5_0"
		Me._ImgD5_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgD5_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgD5_0.TabIndex = 24
		Me._ImgD5_0.TabStop = False
		Me._ImgD5_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD5_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD5_24.Image = My.Resources.Resources.bmp524
		Me._ImgD5_24.Location = New System.Drawing.Point(240, 88)
		Me._ImgD5_24.Name = "_ImgD5_24"
		Me._ImgD5_24.Size = New System.Drawing.Size(25, 25)
		Me._ImgD5_24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgD5_24.TabIndex = 11
		Me._ImgD5_24.TabStop = False
		Me.ToolTip1.SetToolTip(Me._ImgD5_24, "Ferrovia")
		Me.TabD6.Controls.Add(Me.CartellaD6)
		Me.TabD6.Location = New System.Drawing.Point(4, 40)
		Me.TabD6.Name = "TabD6"
		Me.TabD6.Size = New System.Drawing.Size(289, 149)
		Me.TabD6.TabIndex = 2
		Me.TabD6.Text = "Simboli addizionali"
		Me.TabD6.UseVisualStyleBackColor = True
		Me.CartellaD6.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaD6.Controls.Add(Me._ImgD6_13)
		Me.CartellaD6.Controls.Add(Me._ImgD6_12)
		Me.CartellaD6.Controls.Add(Me._ImgD6_11)
		Me.CartellaD6.Controls.Add(Me._ImgD6_10)
		Me.CartellaD6.Controls.Add(Me._ImgD6_0)
		Me.CartellaD6.Controls.Add(Me._ImgD6_2)
		Me.CartellaD6.Controls.Add(Me._ImgD6_1)
		Me.CartellaD6.Controls.Add(Me._ImgD6_4)
		Me.CartellaD6.Controls.Add(Me._ImgD6_3)
		Me.CartellaD6.Controls.Add(Me._ImgD6_5)
		Me.CartellaD6.Controls.Add(Me._ImgD6_8)
		Me.CartellaD6.Controls.Add(Me._ImgD6_6)
		Me.CartellaD6.Controls.Add(Me._ImgD6_7)
		Me.CartellaD6.Controls.Add(Me._ImgD6_9)
		Me.CartellaD6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaD6.Location = New System.Drawing.Point(4, 2)
		Me.CartellaD6.Name = "CartellaD6"
		Me.CartellaD6.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaD6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaD6.Size = New System.Drawing.Size(281, 145)
		Me.CartellaD6.TabIndex = 24
		Me.CartellaD6.TabStop = False
		Me._ImgD6_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgD6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgD6_0.Image = My.Resources.Resources.bmp1000
		Me._ImgD6_0.Location = New System.Drawing.Point(80, 24)
		Me._ImgD6_0.Name = "_ImgD6_0"
		Me._ImgD6_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgD6_0.TabIndex = 4
		Me._ImgD6_0.TabStop = False
		Me.CartellaG.Controls.Add(Me.TabG1)
		Me.CartellaG.Controls.Add(Me.TabG2)
		Me.CartellaG.Controls.Add(Me.TabG3)
		Me.CartellaG.Location = New System.Drawing.Point(320, 218)
		Me.CartellaG.Name = "CartellaG"
		Me.CartellaG.SelectedIndex = 0
		Me.CartellaG.Size = New System.Drawing.Size(297, 193)
		Me.CartellaG.TabIndex = 41
		Me.TabG3.Controls.Add(Me.CartellaG3)
		Me.TabG3.Location = New System.Drawing.Point(4, 22)
		Me.TabG3.Name = "TabG3"
		Me.TabG3.Size = New System.Drawing.Size(289, 167)
		Me.TabG3.TabIndex = 2
		Me.TabG3.Text = "Altro"
		Me.TabG3.UseVisualStyleBackColor = True
		Me.CartellaG3.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaG3.Controls.Add(Me._ImgG3_7)
		Me.CartellaG3.Controls.Add(Me._ImgG3_4)
		Me.CartellaG3.Controls.Add(Me._ImgG3_1)
		Me.CartellaG3.Controls.Add(Me._ImgG3_5)
		Me.CartellaG3.Controls.Add(Me._ImgG3_3)
		Me.CartellaG3.Controls.Add(Me._ImgG3_2)
		Me.CartellaG3.Controls.Add(Me._ImgG3_0)
		Me.CartellaG3.Controls.Add(Me._ImgG3_6)
		Me.CartellaG3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaG3.Location = New System.Drawing.Point(4, 3)
		Me.CartellaG3.Name = "CartellaG3"
		Me.CartellaG3.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaG3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaG3.Size = New System.Drawing.Size(281, 161)
		Me.CartellaG3.TabIndex = 4
		Me.CartellaG3.TabStop = False
		Me._ImgG3_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._ImgG3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgG3_0.Image = My.Resources.Resources.bmp1000
		Me._ImgG3_0.Location = New System.Drawing.Point(208, 24)
		Me._ImgG3_0.Name = "_ImgG3_0"
		Me._ImgG3_0.Size = New System.Drawing.Size(25, 25)
		Me._ImgG3_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgG3_0.TabIndex = 6
		Me._ImgG3_0.TabStop = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(303, 201)
		Me.Controls.Add(Me.CartellaG)
		Me.Controls.Add(Me.CartellaD)
		Me.Controls.Add(Me.CartellaH)
		Me.Controls.Add(Me.CartellaC)
		Me.Controls.Add(Me.CartellaF)
		Me.Controls.Add(Me.CartellaE)
		Me.Controls.Add(Me.CartellaF2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(477, 188)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSimboli"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Simboli"
		Me.TopMost = True
		Me.TabG1.ResumeLayout(False)
		Me.CartellaG1.ResumeLayout(False)
		CType(Me._ImgG1_32, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_31, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_30, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_29, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_28, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_26, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_25, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_24, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG1_2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabG2.ResumeLayout(False)
		Me.CartellaG2.ResumeLayout(False)
		CType(Me._ImgG2_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgG2_9, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub
#End Region 
End Class
