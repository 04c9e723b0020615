<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPersEtichette
#Region "Windows Form Designer generated code "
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
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	Public WithEvents TxtNomeEtichetta As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents LblNumeroVER As System.Windows.Forms.Label
	Public WithEvents LblNumeroORI As System.Windows.Forms.Label
	Public WithEvents LblSpazioVER As System.Windows.Forms.Label
	Public WithEvents LblSpazioORI As System.Windows.Forms.Label
	Public WithEvents LblLarghezza As System.Windows.Forms.Label
	Public WithEvents LblAltezza As System.Windows.Forms.Label
	Public WithEvents LblMargineLAT As System.Windows.Forms.Label
	Public WithEvents LblMargineSUP As System.Windows.Forms.Label
	Public WithEvents LblNome As System.Windows.Forms.Label
	Public WithEvents ImgAghi As System.Windows.Forms.PictureBox
	Public WithEvents ImgLaser As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersEtichette))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdOk = New System.Windows.Forms.Button
		Me.CmdAnnulla = New System.Windows.Forms.Button
		Me.TxtNomeEtichetta = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.LblNumeroVER = New System.Windows.Forms.Label
		Me.LblNumeroORI = New System.Windows.Forms.Label
		Me.LblSpazioVER = New System.Windows.Forms.Label
		Me.LblSpazioORI = New System.Windows.Forms.Label
		Me.LblLarghezza = New System.Windows.Forms.Label
		Me.LblAltezza = New System.Windows.Forms.Label
		Me.LblMargineLAT = New System.Windows.Forms.Label
		Me.LblMargineSUP = New System.Windows.Forms.Label
		Me.LblNome = New System.Windows.Forms.Label
		Me.ImgAghi = New System.Windows.Forms.PictureBox
		Me.ImgLaser = New System.Windows.Forms.PictureBox
		Me.TxtMargineSUP = New System.Windows.Forms.NumericUpDown
		Me.TxtMargineLAT = New System.Windows.Forms.NumericUpDown
		Me.TxtSpazioORI = New System.Windows.Forms.NumericUpDown
		Me.TxtSpazioVER = New System.Windows.Forms.NumericUpDown
		Me.TxtAltezza = New System.Windows.Forms.NumericUpDown
		Me.TxtLarghezza = New System.Windows.Forms.NumericUpDown
		Me.TxtNumeroORI = New System.Windows.Forms.NumericUpDown
		Me.TxtNumeroVER = New System.Windows.Forms.NumericUpDown
		CType(Me.ImgAghi, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgLaser, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtMargineSUP, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtMargineLAT, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtSpazioORI, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtSpazioVER, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtAltezza, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtLarghezza, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtNumeroORI, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtNumeroVER, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(224, 400)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(89, 25)
		Me.CmdOk.TabIndex = 28
		Me.CmdOk.Text = "&Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'CmdAnnulla
		'
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(328, 400)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(89, 25)
		Me.CmdAnnulla.TabIndex = 27
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		'
		'TxtNomeEtichetta
		'
		Me.TxtNomeEtichetta.AcceptsReturn = True
		Me.TxtNomeEtichetta.BackColor = System.Drawing.SystemColors.Window
		Me.TxtNomeEtichetta.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtNomeEtichetta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtNomeEtichetta.Location = New System.Drawing.Point(96, 256)
		Me.TxtNomeEtichetta.MaxLength = 15
		Me.TxtNomeEtichetta.Name = "TxtNomeEtichetta"
		Me.TxtNomeEtichetta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtNomeEtichetta.Size = New System.Drawing.Size(129, 20)
		Me.TxtNomeEtichetta.TabIndex = 0
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(240, 256)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(169, 17)
		Me.Label8.TabIndex = 26
		Me.Label8.Text = "Formato Pagina A4  210 x 297 mm"
		'
		'LblNumeroVER
		'
		Me.LblNumeroVER.BackColor = System.Drawing.SystemColors.Control
		Me.LblNumeroVER.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblNumeroVER.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblNumeroVER.Location = New System.Drawing.Point(218, 368)
		Me.LblNumeroVER.Name = "LblNumeroVER"
		Me.LblNumeroVER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblNumeroVER.Size = New System.Drawing.Size(136, 17)
		Me.LblNumeroVER.TabIndex = 25
		Me.LblNumeroVER.Text = "Numero verticale"
		'
		'LblNumeroORI
		'
		Me.LblNumeroORI.BackColor = System.Drawing.SystemColors.Control
		Me.LblNumeroORI.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblNumeroORI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblNumeroORI.Location = New System.Drawing.Point(218, 344)
		Me.LblNumeroORI.Name = "LblNumeroORI"
		Me.LblNumeroORI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblNumeroORI.Size = New System.Drawing.Size(136, 25)
		Me.LblNumeroORI.TabIndex = 24
		Me.LblNumeroORI.Text = "Numero orizzontale"
		'
		'LblSpazioVER
		'
		Me.LblSpazioVER.BackColor = System.Drawing.SystemColors.Control
		Me.LblSpazioVER.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSpazioVER.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblSpazioVER.Location = New System.Drawing.Point(12, 368)
		Me.LblSpazioVER.Name = "LblSpazioVER"
		Me.LblSpazioVER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSpazioVER.Size = New System.Drawing.Size(133, 18)
		Me.LblSpazioVER.TabIndex = 19
		Me.LblSpazioVER.Text = "Spazio verticale (mm):"
		'
		'LblSpazioORI
		'
		Me.LblSpazioORI.BackColor = System.Drawing.SystemColors.Control
		Me.LblSpazioORI.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSpazioORI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblSpazioORI.Location = New System.Drawing.Point(12, 344)
		Me.LblSpazioORI.Name = "LblSpazioORI"
		Me.LblSpazioORI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSpazioORI.Size = New System.Drawing.Size(136, 18)
		Me.LblSpazioORI.TabIndex = 18
		Me.LblSpazioORI.Text = "Spazio orizzontale (mm):"
		'
		'LblLarghezza
		'
		Me.LblLarghezza.BackColor = System.Drawing.SystemColors.Control
		Me.LblLarghezza.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblLarghezza.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblLarghezza.Location = New System.Drawing.Point(218, 312)
		Me.LblLarghezza.Name = "LblLarghezza"
		Me.LblLarghezza.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblLarghezza.Size = New System.Drawing.Size(139, 18)
		Me.LblLarghezza.TabIndex = 13
		Me.LblLarghezza.Text = "Larghezza etichetta (mm):"
		'
		'LblAltezza
		'
		Me.LblAltezza.BackColor = System.Drawing.SystemColors.Control
		Me.LblAltezza.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblAltezza.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblAltezza.Location = New System.Drawing.Point(218, 288)
		Me.LblAltezza.Name = "LblAltezza"
		Me.LblAltezza.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblAltezza.Size = New System.Drawing.Size(136, 18)
		Me.LblAltezza.TabIndex = 12
		Me.LblAltezza.Text = "Altezza etichetta (mm):"
		'
		'LblMargineLAT
		'
		Me.LblMargineLAT.BackColor = System.Drawing.SystemColors.Control
		Me.LblMargineLAT.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblMargineLAT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblMargineLAT.Location = New System.Drawing.Point(12, 312)
		Me.LblMargineLAT.Name = "LblMargineLAT"
		Me.LblMargineLAT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblMargineLAT.Size = New System.Drawing.Size(136, 18)
		Me.LblMargineLAT.TabIndex = 11
		Me.LblMargineLAT.Text = "Margine laterale (mm):"
		'
		'LblMargineSUP
		'
		Me.LblMargineSUP.BackColor = System.Drawing.SystemColors.Control
		Me.LblMargineSUP.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblMargineSUP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblMargineSUP.Location = New System.Drawing.Point(12, 288)
		Me.LblMargineSUP.Name = "LblMargineSUP"
		Me.LblMargineSUP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblMargineSUP.Size = New System.Drawing.Size(146, 18)
		Me.LblMargineSUP.TabIndex = 4
		Me.LblMargineSUP.Text = "Margine superiore (mm):"
		'
		'LblNome
		'
		Me.LblNome.BackColor = System.Drawing.SystemColors.Control
		Me.LblNome.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblNome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblNome.Location = New System.Drawing.Point(16, 256)
		Me.LblNome.Name = "LblNome"
		Me.LblNome.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblNome.Size = New System.Drawing.Size(121, 17)
		Me.LblNome.TabIndex = 1
		Me.LblNome.Text = "Nome Etichetta"
		'
		'ImgAghi
		'
		Me.ImgAghi.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgAghi.Image = CType(resources.GetObject("ImgAghi.Image"), System.Drawing.Image)
		Me.ImgAghi.Location = New System.Drawing.Point(8, 8)
		Me.ImgAghi.Name = "ImgAghi"
		Me.ImgAghi.Size = New System.Drawing.Size(409, 237)
		Me.ImgAghi.TabIndex = 29
		Me.ImgAghi.TabStop = False
		'
		'ImgLaser
		'
		Me.ImgLaser.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgLaser.Image = CType(resources.GetObject("ImgLaser.Image"), System.Drawing.Image)
		Me.ImgLaser.Location = New System.Drawing.Point(8, 8)
		Me.ImgLaser.Name = "ImgLaser"
		Me.ImgLaser.Size = New System.Drawing.Size(409, 237)
		Me.ImgLaser.TabIndex = 30
		Me.ImgLaser.TabStop = False
		'
		'TxtMargineSUP
		'
		Me.TxtMargineSUP.Location = New System.Drawing.Point(151, 286)
		Me.TxtMargineSUP.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
		Me.TxtMargineSUP.Name = "TxtMargineSUP"
		Me.TxtMargineSUP.Size = New System.Drawing.Size(49, 20)
		Me.TxtMargineSUP.TabIndex = 31
		Me.TxtMargineSUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtMargineSUP.Value = New Decimal(New Integer() {30, 0, 0, 0})
		'
		'TxtMargineLAT
		'
		Me.TxtMargineLAT.Location = New System.Drawing.Point(151, 310)
		Me.TxtMargineLAT.Maximum = New Decimal(New Integer() {210, 0, 0, 0})
		Me.TxtMargineLAT.Name = "TxtMargineLAT"
		Me.TxtMargineLAT.Size = New System.Drawing.Size(49, 20)
		Me.TxtMargineLAT.TabIndex = 32
		Me.TxtMargineLAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtMargineLAT.Value = New Decimal(New Integer() {20, 0, 0, 0})
		'
		'TxtSpazioORI
		'
		Me.TxtSpazioORI.Location = New System.Drawing.Point(151, 342)
		Me.TxtSpazioORI.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
		Me.TxtSpazioORI.Name = "TxtSpazioORI"
		Me.TxtSpazioORI.Size = New System.Drawing.Size(49, 20)
		Me.TxtSpazioORI.TabIndex = 33
		Me.TxtSpazioORI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtSpazioORI.Value = New Decimal(New Integer() {5, 0, 0, 0})
		'
		'TxtSpazioVER
		'
		Me.TxtSpazioVER.Location = New System.Drawing.Point(151, 366)
		Me.TxtSpazioVER.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
		Me.TxtSpazioVER.Name = "TxtSpazioVER"
		Me.TxtSpazioVER.Size = New System.Drawing.Size(49, 20)
		Me.TxtSpazioVER.TabIndex = 34
		Me.TxtSpazioVER.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtSpazioVER.Value = New Decimal(New Integer() {5, 0, 0, 0})
		'
		'TxtAltezza
		'
		Me.TxtAltezza.Location = New System.Drawing.Point(360, 286)
		Me.TxtAltezza.Maximum = New Decimal(New Integer() {297, 0, 0, 0})
		Me.TxtAltezza.Name = "TxtAltezza"
		Me.TxtAltezza.Size = New System.Drawing.Size(49, 20)
		Me.TxtAltezza.TabIndex = 35
		Me.TxtAltezza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtAltezza.Value = New Decimal(New Integer() {25, 0, 0, 0})
		'
		'TxtLarghezza
		'
		Me.TxtLarghezza.Location = New System.Drawing.Point(360, 310)
		Me.TxtLarghezza.Maximum = New Decimal(New Integer() {210, 0, 0, 0})
		Me.TxtLarghezza.Name = "TxtLarghezza"
		Me.TxtLarghezza.Size = New System.Drawing.Size(49, 20)
		Me.TxtLarghezza.TabIndex = 36
		Me.TxtLarghezza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtLarghezza.Value = New Decimal(New Integer() {70, 0, 0, 0})
		'
		'TxtNumeroORI
		'
		Me.TxtNumeroORI.Location = New System.Drawing.Point(360, 342)
		Me.TxtNumeroORI.Name = "TxtNumeroORI"
		Me.TxtNumeroORI.Size = New System.Drawing.Size(49, 20)
		Me.TxtNumeroORI.TabIndex = 37
		Me.TxtNumeroORI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtNumeroORI.Value = New Decimal(New Integer() {2, 0, 0, 0})
		'
		'TxtNumeroVER
		'
		Me.TxtNumeroVER.Location = New System.Drawing.Point(360, 366)
		Me.TxtNumeroVER.Name = "TxtNumeroVER"
		Me.TxtNumeroVER.Size = New System.Drawing.Size(49, 20)
		Me.TxtNumeroVER.TabIndex = 38
		Me.TxtNumeroVER.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.TxtNumeroVER.Value = New Decimal(New Integer() {10, 0, 0, 0})
		'
		'FrmPersEtichette
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(430, 429)
		Me.Controls.Add(Me.TxtNumeroVER)
		Me.Controls.Add(Me.TxtNumeroORI)
		Me.Controls.Add(Me.TxtLarghezza)
		Me.Controls.Add(Me.TxtAltezza)
		Me.Controls.Add(Me.TxtSpazioVER)
		Me.Controls.Add(Me.TxtSpazioORI)
		Me.Controls.Add(Me.TxtMargineLAT)
		Me.Controls.Add(Me.TxtMargineSUP)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.TxtNomeEtichetta)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.LblNumeroVER)
		Me.Controls.Add(Me.LblNumeroORI)
		Me.Controls.Add(Me.LblSpazioVER)
		Me.Controls.Add(Me.LblSpazioORI)
		Me.Controls.Add(Me.LblLarghezza)
		Me.Controls.Add(Me.LblAltezza)
		Me.Controls.Add(Me.LblMargineLAT)
		Me.Controls.Add(Me.LblMargineSUP)
		Me.Controls.Add(Me.LblNome)
		Me.Controls.Add(Me.ImgLaser)
		Me.Controls.Add(Me.ImgAghi)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmPersEtichette"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Nuova Etichetta"
		CType(Me.ImgAghi, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgLaser, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtMargineSUP, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtMargineLAT, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtSpazioORI, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtSpazioVER, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtAltezza, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtLarghezza, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtNumeroORI, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtNumeroVER, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TxtMargineSUP As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtMargineLAT As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtSpazioORI As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtSpazioVER As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtAltezza As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtLarghezza As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtNumeroORI As System.Windows.Forms.NumericUpDown
	Friend WithEvents TxtNumeroVER As System.Windows.Forms.NumericUpDown
#End Region 
End Class
