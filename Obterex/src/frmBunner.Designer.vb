<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBunner
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmdDefaultBunner As System.Windows.Forms.Button
	Public WithEvents CmdImportaBunner As System.Windows.Forms.Button
	Public WithEvents TxtBunner As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents ImgBunner As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBunner))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdDefaultBunner = New System.Windows.Forms.Button()
        Me.CmdImportaBunner = New System.Windows.Forms.Button()
        Me.TxtBunner = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImgBunner = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.imgPdf = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdDefaultPdf = New System.Windows.Forms.Button()
        Me.cmdImportaPdf = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.imgRicevuta = New System.Windows.Forms.PictureBox()
        Me.cmdDefaultRicevuta = New System.Windows.Forms.Button()
        Me.cmdImportaRicevuta = New System.Windows.Forms.Button()
        Me.cmdDefaultCartellino = New System.Windows.Forms.Button()
        Me.cmdImpostaCartellino = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.imgCartellino = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdBranevan = New System.Windows.Forms.Button()
        Me.cmdDefaultRicevutaFirma = New System.Windows.Forms.Button()
        Me.cmdImportaRicevutaFirma = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.imgRicevutaFirma = New System.Windows.Forms.PictureBox()
        CType(Me.ImgBunner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPdf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRicevuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCartellino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRicevutaFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(1012, 350)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(110, 25)
        Me.CmdOk.TabIndex = 100
        Me.CmdOk.Text = "Esci"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdDefaultBunner
        '
        Me.CmdDefaultBunner.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDefaultBunner.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDefaultBunner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDefaultBunner.Location = New System.Drawing.Point(481, 57)
        Me.CmdDefaultBunner.Name = "CmdDefaultBunner"
        Me.CmdDefaultBunner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDefaultBunner.Size = New System.Drawing.Size(109, 25)
        Me.CmdDefaultBunner.TabIndex = 2
        Me.CmdDefaultBunner.Text = "Immagine Default"
        Me.CmdDefaultBunner.UseVisualStyleBackColor = False
        '
        'CmdImportaBunner
        '
        Me.CmdImportaBunner.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImportaBunner.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImportaBunner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImportaBunner.Location = New System.Drawing.Point(481, 26)
        Me.CmdImportaBunner.Name = "CmdImportaBunner"
        Me.CmdImportaBunner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImportaBunner.Size = New System.Drawing.Size(109, 25)
        Me.CmdImportaBunner.TabIndex = 1
        Me.CmdImportaBunner.Text = "Imposta"
        Me.CmdImportaBunner.UseVisualStyleBackColor = False
        '
        'TxtBunner
        '
        Me.TxtBunner.AcceptsReturn = True
        Me.TxtBunner.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBunner.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBunner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtBunner.Location = New System.Drawing.Point(272, 92)
        Me.TxtBunner.MaxLength = 0
        Me.TxtBunner.Name = "TxtBunner"
        Me.TxtBunner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBunner.Size = New System.Drawing.Size(198, 20)
        Me.TxtBunner.TabIndex = 0
        Me.TxtBunner.Text = "http://www.product-site.example"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(0, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(117, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Dimensioni 60x468 px"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(136, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(138, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Collegamento Internet"
        '
        'ImgBunner
        '
        Me.ImgBunner.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgBunner.Image = CType(resources.GetObject("ImgBunner.Image"), System.Drawing.Image)
        Me.ImgBunner.Location = New System.Drawing.Point(2, 26)
        Me.ImgBunner.Name = "ImgBunner"
        Me.ImgBunner.Size = New System.Drawing.Size(468, 60)
        Me.ImgBunner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgBunner.TabIndex = 7
        Me.ImgBunner.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(155, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Immagine Bunner Html"
        '
        'imgPdf
        '
        Me.imgPdf.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPdf.Image = CType(resources.GetObject("imgPdf.Image"), System.Drawing.Image)
        Me.imgPdf.Location = New System.Drawing.Point(2, 139)
        Me.imgPdf.Name = "imgPdf"
        Me.imgPdf.Size = New System.Drawing.Size(272, 66)
        Me.imgPdf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPdf.TabIndex = 9
        Me.imgPdf.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Immagine PDF"
        '
        'cmdDefaultPdf
        '
        Me.cmdDefaultPdf.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaultPdf.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaultPdf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaultPdf.Location = New System.Drawing.Point(481, 168)
        Me.cmdDefaultPdf.Name = "cmdDefaultPdf"
        Me.cmdDefaultPdf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaultPdf.Size = New System.Drawing.Size(109, 25)
        Me.cmdDefaultPdf.TabIndex = 4
        Me.cmdDefaultPdf.Text = "Immagine Default"
        Me.cmdDefaultPdf.UseVisualStyleBackColor = False
        '
        'cmdImportaPdf
        '
        Me.cmdImportaPdf.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportaPdf.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportaPdf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportaPdf.Location = New System.Drawing.Point(481, 137)
        Me.cmdImportaPdf.Name = "cmdImportaPdf"
        Me.cmdImportaPdf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportaPdf.Size = New System.Drawing.Size(109, 25)
        Me.cmdImportaPdf.TabIndex = 3
        Me.cmdImportaPdf.Text = "Imposta"
        Me.cmdImportaPdf.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(0, 208)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(145, 22)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Dimensioni 272x66 px"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(606, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(145, 17)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Dimensioni 1079x279 px"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(613, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(332, 15)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Immagine Intestazione Ricevuta (solo intest. pers.)"
        '
        'imgRicevuta
        '
        Me.imgRicevuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRicevuta.Image = CType(resources.GetObject("imgRicevuta.Image"), System.Drawing.Image)
        Me.imgRicevuta.Location = New System.Drawing.Point(609, 25)
        Me.imgRicevuta.Name = "imgRicevuta"
        Me.imgRicevuta.Size = New System.Drawing.Size(397, 87)
        Me.imgRicevuta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgRicevuta.TabIndex = 14
        Me.imgRicevuta.TabStop = False
        '
        'cmdDefaultRicevuta
        '
        Me.cmdDefaultRicevuta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaultRicevuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaultRicevuta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaultRicevuta.Location = New System.Drawing.Point(1012, 56)
        Me.cmdDefaultRicevuta.Name = "cmdDefaultRicevuta"
        Me.cmdDefaultRicevuta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaultRicevuta.Size = New System.Drawing.Size(110, 25)
        Me.cmdDefaultRicevuta.TabIndex = 7
        Me.cmdDefaultRicevuta.Text = "Immagine Default"
        Me.cmdDefaultRicevuta.UseVisualStyleBackColor = False
        '
        'cmdImportaRicevuta
        '
        Me.cmdImportaRicevuta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportaRicevuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportaRicevuta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportaRicevuta.Location = New System.Drawing.Point(1012, 25)
        Me.cmdImportaRicevuta.Name = "cmdImportaRicevuta"
        Me.cmdImportaRicevuta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportaRicevuta.Size = New System.Drawing.Size(110, 25)
        Me.cmdImportaRicevuta.TabIndex = 6
        Me.cmdImportaRicevuta.Text = "Imposta"
        Me.cmdImportaRicevuta.UseVisualStyleBackColor = False
        '
        'cmdDefaultCartellino
        '
        Me.cmdDefaultCartellino.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaultCartellino.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaultCartellino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaultCartellino.Location = New System.Drawing.Point(480, 281)
        Me.cmdDefaultCartellino.Name = "cmdDefaultCartellino"
        Me.cmdDefaultCartellino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaultCartellino.Size = New System.Drawing.Size(110, 25)
        Me.cmdDefaultCartellino.TabIndex = 9
        Me.cmdDefaultCartellino.Text = "Immagine Default"
        Me.cmdDefaultCartellino.UseVisualStyleBackColor = False
        '
        'cmdImpostaCartellino
        '
        Me.cmdImpostaCartellino.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImpostaCartellino.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImpostaCartellino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImpostaCartellino.Location = New System.Drawing.Point(480, 250)
        Me.cmdImpostaCartellino.Name = "cmdImpostaCartellino"
        Me.cmdImpostaCartellino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImpostaCartellino.Size = New System.Drawing.Size(110, 25)
        Me.cmdImpostaCartellino.TabIndex = 8
        Me.cmdImpostaCartellino.Text = "Imposta"
        Me.cmdImpostaCartellino.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(0, 358)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(173, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Dimensioni 170x82 mm"
        '
        'imgCartellino
        '
        Me.imgCartellino.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCartellino.Image = CType(resources.GetObject("imgCartellino.Image"), System.Drawing.Image)
        Me.imgCartellino.Location = New System.Drawing.Point(3, 250)
        Me.imgCartellino.Name = "imgCartellino"
        Me.imgCartellino.Size = New System.Drawing.Size(210, 105)
        Me.imgCartellino.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCartellino.TabIndex = 19
        Me.imgCartellino.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 15)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Cartellino Gara"
        '
        'cmdBranevan
        '
        Me.cmdBranevan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBranevan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBranevan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBranevan.Location = New System.Drawing.Point(481, 199)
        Me.cmdBranevan.Name = "cmdBranevan"
        Me.cmdBranevan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBranevan.Size = New System.Drawing.Size(109, 25)
        Me.cmdBranevan.TabIndex = 5
        Me.cmdBranevan.Text = "Branevan"
        Me.cmdBranevan.UseVisualStyleBackColor = False
        Me.cmdBranevan.Visible = False
        '
        'cmdDefaultRicevutaFirma
        '
        Me.cmdDefaultRicevutaFirma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaultRicevutaFirma.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaultRicevutaFirma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaultRicevutaFirma.Location = New System.Drawing.Point(1012, 213)
        Me.cmdDefaultRicevutaFirma.Name = "cmdDefaultRicevutaFirma"
        Me.cmdDefaultRicevutaFirma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaultRicevutaFirma.Size = New System.Drawing.Size(110, 25)
        Me.cmdDefaultRicevutaFirma.TabIndex = 23
        Me.cmdDefaultRicevutaFirma.Text = "Immagine Default"
        Me.cmdDefaultRicevutaFirma.UseVisualStyleBackColor = False
        '
        'cmdImportaRicevutaFirma
        '
        Me.cmdImportaRicevutaFirma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportaRicevutaFirma.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportaRicevutaFirma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportaRicevutaFirma.Location = New System.Drawing.Point(1012, 182)
        Me.cmdImportaRicevutaFirma.Name = "cmdImportaRicevutaFirma"
        Me.cmdImportaRicevutaFirma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportaRicevutaFirma.Size = New System.Drawing.Size(110, 25)
        Me.cmdImportaRicevutaFirma.TabIndex = 22
        Me.cmdImportaRicevutaFirma.Text = "Imposta"
        Me.cmdImportaRicevutaFirma.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(606, 260)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(145, 17)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Dimensioni 500x150 px"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(613, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(291, 15)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Immagine Firma Ricevuta (solo intest. pers.)"
        '
        'imgRicevutaFirma
        '
        Me.imgRicevutaFirma.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRicevutaFirma.Image = CType(resources.GetObject("imgRicevutaFirma.Image"), System.Drawing.Image)
        Me.imgRicevutaFirma.Location = New System.Drawing.Point(609, 182)
        Me.imgRicevutaFirma.Name = "imgRicevutaFirma"
        Me.imgRicevutaFirma.Size = New System.Drawing.Size(250, 75)
        Me.imgRicevutaFirma.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgRicevutaFirma.TabIndex = 24
        Me.imgRicevutaFirma.TabStop = False
        '
        'FrmBunner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1130, 387)
        Me.Controls.Add(Me.cmdDefaultRicevutaFirma)
        Me.Controls.Add(Me.cmdImportaRicevutaFirma)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.imgRicevutaFirma)
        Me.Controls.Add(Me.cmdBranevan)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdDefaultCartellino)
        Me.Controls.Add(Me.cmdImpostaCartellino)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.imgCartellino)
        Me.Controls.Add(Me.cmdDefaultRicevuta)
        Me.Controls.Add(Me.cmdImportaRicevuta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.imgRicevuta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdDefaultPdf)
        Me.Controls.Add(Me.cmdImportaPdf)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.imgPdf)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdDefaultBunner)
        Me.Controls.Add(Me.CmdImportaBunner)
        Me.Controls.Add(Me.TxtBunner)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ImgBunner)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBunner"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica Bunner"
        CType(Me.ImgBunner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPdf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRicevuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCartellino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRicevutaFirma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents imgPdf As System.Windows.Forms.PictureBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents cmdDefaultPdf As System.Windows.Forms.Button
	Public WithEvents cmdImportaPdf As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents imgRicevuta As System.Windows.Forms.PictureBox
	Public WithEvents cmdDefaultRicevuta As System.Windows.Forms.Button
	Public WithEvents cmdImportaRicevuta As System.Windows.Forms.Button
	Public WithEvents cmdDefaultCartellino As System.Windows.Forms.Button
	Public WithEvents cmdImpostaCartellino As System.Windows.Forms.Button
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents imgCartellino As System.Windows.Forms.PictureBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents cmdBranevan As System.Windows.Forms.Button
	Public WithEvents cmdDefaultRicevutaFirma As System.Windows.Forms.Button
	Public WithEvents cmdImportaRicevutaFirma As System.Windows.Forms.Button
	Public WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents imgRicevutaFirma As System.Windows.Forms.PictureBox
#End Region
End Class
