<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNumeroMTBO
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
	Public WithEvents CmdApriModello As System.Windows.Forms.Button
	Public WithEvents CmdAnteprima As System.Windows.Forms.Button
	Public WithEvents CmdSalva As System.Windows.Forms.Button
	Public WithEvents TxtIntestazione As System.Windows.Forms.TextBox
	Public WithEvents PicAnteprima As System.Windows.Forms.PictureBox
	Public WithEvents CmdSfondo As System.Windows.Forms.Button
    Public WithEvents _CmdFont_3 As System.Windows.Forms.Button
    Public WithEvents _CmdFont_2 As System.Windows.Forms.Button
    Public WithEvents _CmdFont_1 As System.Windows.Forms.Button
    Public WithEvents _CmdFont_0 As System.Windows.Forms.Button
	Public WithEvents ChkSfondo As System.Windows.Forms.CheckBox
    Public WithEvents ChkIntestazione As System.Windows.Forms.CheckBox
	Public WithEvents ChkTempo As System.Windows.Forms.CheckBox
	Public WithEvents ChkNome As System.Windows.Forms.CheckBox
	Public WithEvents ChkNumero As System.Windows.Forms.CheckBox
	Public WithEvents FrmOpzPettorale As System.Windows.Forms.GroupBox
	Public WithEvents CmdStampa As System.Windows.Forms.Button
	Public WithEvents OptSocieta As System.Windows.Forms.RadioButton
	Public WithEvents TxtPettoraleMax As System.Windows.Forms.TextBox
	Public WithEvents TxtPettoraleMin As System.Windows.Forms.TextBox
	Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
	Public WithEvents CmdSocieta As System.Windows.Forms.Button
	Public WithEvents OptPettorale As System.Windows.Forms.RadioButton
	Public WithEvents OptTutte As System.Windows.Forms.RadioButton
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents CartellaStampa As System.Windows.Forms.GroupBox
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents CmdFont As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNumeroMTBO))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdApriModello = New System.Windows.Forms.Button()
        Me.CmdAnteprima = New System.Windows.Forms.Button()
        Me.CmdSalva = New System.Windows.Forms.Button()
        Me.TxtIntestazione = New System.Windows.Forms.TextBox()
        Me.PicAnteprima = New System.Windows.Forms.PictureBox()
        Me.FrmOpzPettorale = New System.Windows.Forms.GroupBox()
        Me.UDBarcode = New System.Windows.Forms.NumericUpDown()
        Me.chkBarcode = New System.Windows.Forms.CheckBox()
        Me.chkNazioneSocieta = New System.Windows.Forms.CheckBox()
        Me.cmdColorSocieta = New System.Windows.Forms.Button()
        Me.cmdColorIntestazione = New System.Windows.Forms.Button()
        Me.cmdColorNome = New System.Windows.Forms.Button()
        Me.cmdColorTempo = New System.Windows.Forms.Button()
        Me.cmdColorNumero = New System.Windows.Forms.Button()
        Me.UDIntestazione = New System.Windows.Forms.NumericUpDown()
        Me.UDNome = New System.Windows.Forms.NumericUpDown()
        Me.UDTempo = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UDNumero = New System.Windows.Forms.NumericUpDown()
        Me.chkSocieta = New System.Windows.Forms.CheckBox()
        Me.CmdSfondo = New System.Windows.Forms.Button()
        Me._CmdFont_2 = New System.Windows.Forms.Button()
        Me._CmdFont_1 = New System.Windows.Forms.Button()
        Me._CmdFont_0 = New System.Windows.Forms.Button()
        Me.ChkSfondo = New System.Windows.Forms.CheckBox()
        Me.ChkIntestazione = New System.Windows.Forms.CheckBox()
        Me.ChkTempo = New System.Windows.Forms.CheckBox()
        Me.ChkNome = New System.Windows.Forms.CheckBox()
        Me.ChkNumero = New System.Windows.Forms.CheckBox()
        Me._CmdFont_3 = New System.Windows.Forms.Button()
        Me.CmdStampa = New System.Windows.Forms.Button()
        Me.CartellaStampa = New System.Windows.Forms.GroupBox()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.OptSocieta = New System.Windows.Forms.RadioButton()
        Me.TxtPettoraleMax = New System.Windows.Forms.TextBox()
        Me.TxtPettoraleMin = New System.Windows.Forms.TextBox()
        Me.TxtSocieta = New System.Windows.Forms.TextBox()
        Me.CmdSocieta = New System.Windows.Forms.Button()
        Me.OptPettorale = New System.Windows.Forms.RadioButton()
        Me.OptTutte = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdFont = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.chkA5 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optOrdineSocieta = New System.Windows.Forms.RadioButton()
        Me.optOrdinePettorale = New System.Windows.Forms.RadioButton()
        CType(Me.PicAnteprima, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrmOpzPettorale.SuspendLayout()
        CType(Me.UDBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDIntestazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDNome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDTempo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDNumero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CartellaStampa.SuspendLayout()
        CType(Me.CmdFont, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdApriModello
        '
        Me.CmdApriModello.BackColor = System.Drawing.SystemColors.Control
        Me.CmdApriModello.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdApriModello.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdApriModello.Location = New System.Drawing.Point(296, 404)
        Me.CmdApriModello.Name = "CmdApriModello"
        Me.CmdApriModello.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdApriModello.Size = New System.Drawing.Size(89, 25)
        Me.CmdApriModello.TabIndex = 26
        Me.CmdApriModello.Text = "&ApriModello"
        Me.CmdApriModello.UseVisualStyleBackColor = False
        '
        'CmdAnteprima
        '
        Me.CmdAnteprima.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnteprima.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnteprima.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnteprima.Location = New System.Drawing.Point(12, 238)
        Me.CmdAnteprima.Name = "CmdAnteprima"
        Me.CmdAnteprima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnteprima.Size = New System.Drawing.Size(97, 25)
        Me.CmdAnteprima.TabIndex = 15
        Me.CmdAnteprima.Text = "&Anteprima"
        Me.CmdAnteprima.UseVisualStyleBackColor = False
        '
        'CmdSalva
        '
        Me.CmdSalva.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSalva.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSalva.Location = New System.Drawing.Point(296, 372)
        Me.CmdSalva.Name = "CmdSalva"
        Me.CmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSalva.Size = New System.Drawing.Size(89, 25)
        Me.CmdSalva.TabIndex = 24
        Me.CmdSalva.Text = "Salva &Modello"
        Me.CmdSalva.UseVisualStyleBackColor = False
        '
        'TxtIntestazione
        '
        Me.TxtIntestazione.AcceptsReturn = True
        Me.TxtIntestazione.BackColor = System.Drawing.SystemColors.Window
        Me.TxtIntestazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtIntestazione.Enabled = False
        Me.TxtIntestazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtIntestazione.Location = New System.Drawing.Point(233, 246)
        Me.TxtIntestazione.MaxLength = 0
        Me.TxtIntestazione.Name = "TxtIntestazione"
        Me.TxtIntestazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIntestazione.Size = New System.Drawing.Size(248, 20)
        Me.TxtIntestazione.TabIndex = 16
        '
        'PicAnteprima
        '
        Me.PicAnteprima.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PicAnteprima.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicAnteprima.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicAnteprima.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicAnteprima.Image = CType(resources.GetObject("PicAnteprima.Image"), System.Drawing.Image)
        Me.PicAnteprima.Location = New System.Drawing.Point(12, 8)
        Me.PicAnteprima.Name = "PicAnteprima"
        Me.PicAnteprima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicAnteprima.Size = New System.Drawing.Size(240, 174)
        Me.PicAnteprima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicAnteprima.TabIndex = 22
        Me.PicAnteprima.TabStop = False
        '
        'FrmOpzPettorale
        '
        Me.FrmOpzPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.FrmOpzPettorale.Controls.Add(Me.UDBarcode)
        Me.FrmOpzPettorale.Controls.Add(Me.chkBarcode)
        Me.FrmOpzPettorale.Controls.Add(Me.chkNazioneSocieta)
        Me.FrmOpzPettorale.Controls.Add(Me.cmdColorSocieta)
        Me.FrmOpzPettorale.Controls.Add(Me.cmdColorIntestazione)
        Me.FrmOpzPettorale.Controls.Add(Me.cmdColorNome)
        Me.FrmOpzPettorale.Controls.Add(Me.cmdColorTempo)
        Me.FrmOpzPettorale.Controls.Add(Me.cmdColorNumero)
        Me.FrmOpzPettorale.Controls.Add(Me.UDIntestazione)
        Me.FrmOpzPettorale.Controls.Add(Me.UDNome)
        Me.FrmOpzPettorale.Controls.Add(Me.UDTempo)
        Me.FrmOpzPettorale.Controls.Add(Me.Label4)
        Me.FrmOpzPettorale.Controls.Add(Me.UDNumero)
        Me.FrmOpzPettorale.Controls.Add(Me.chkSocieta)
        Me.FrmOpzPettorale.Controls.Add(Me.CmdSfondo)
        Me.FrmOpzPettorale.Controls.Add(Me._CmdFont_2)
        Me.FrmOpzPettorale.Controls.Add(Me._CmdFont_1)
        Me.FrmOpzPettorale.Controls.Add(Me._CmdFont_0)
        Me.FrmOpzPettorale.Controls.Add(Me.ChkSfondo)
        Me.FrmOpzPettorale.Controls.Add(Me.ChkIntestazione)
        Me.FrmOpzPettorale.Controls.Add(Me.ChkTempo)
        Me.FrmOpzPettorale.Controls.Add(Me.ChkNome)
        Me.FrmOpzPettorale.Controls.Add(Me.ChkNumero)
        Me.FrmOpzPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrmOpzPettorale.Location = New System.Drawing.Point(258, 8)
        Me.FrmOpzPettorale.Name = "FrmOpzPettorale"
        Me.FrmOpzPettorale.Padding = New System.Windows.Forms.Padding(0)
        Me.FrmOpzPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrmOpzPettorale.Size = New System.Drawing.Size(226, 232)
        Me.FrmOpzPettorale.TabIndex = 15
        Me.FrmOpzPettorale.TabStop = False
        Me.FrmOpzPettorale.Text = "Dati da Stampare"
        '
        'UDBarcode
        '
        Me.UDBarcode.Location = New System.Drawing.Point(127, 134)
        Me.UDBarcode.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UDBarcode.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDBarcode.Name = "UDBarcode"
        Me.UDBarcode.Size = New System.Drawing.Size(43, 20)
        Me.UDBarcode.TabIndex = 14
        Me.UDBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDBarcode.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'chkBarcode
        '
        Me.chkBarcode.BackColor = System.Drawing.SystemColors.Control
        Me.chkBarcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBarcode.Location = New System.Drawing.Point(8, 132)
        Me.chkBarcode.Name = "chkBarcode"
        Me.chkBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBarcode.Size = New System.Drawing.Size(110, 22)
        Me.chkBarcode.TabIndex = 13
        Me.chkBarcode.Text = "Barcode"
        Me.chkBarcode.UseVisualStyleBackColor = False
        '
        'chkNazioneSocieta
        '
        Me.chkNazioneSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.chkNazioneSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNazioneSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNazioneSocieta.Location = New System.Drawing.Point(8, 205)
        Me.chkNazioneSocieta.Name = "chkNazioneSocieta"
        Me.chkNazioneSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNazioneSocieta.Size = New System.Drawing.Size(201, 21)
        Me.chkNazioneSocieta.TabIndex = 19
        Me.chkNazioneSocieta.Text = "Stampa Nazione Società"
        Me.chkNazioneSocieta.UseVisualStyleBackColor = False
        '
        'cmdColorSocieta
        '
        Me.cmdColorSocieta.BackColor = System.Drawing.Color.Black
        Me.cmdColorSocieta.Location = New System.Drawing.Point(176, 179)
        Me.cmdColorSocieta.Name = "cmdColorSocieta"
        Me.cmdColorSocieta.Size = New System.Drawing.Size(28, 23)
        Me.cmdColorSocieta.TabIndex = 18
        Me.cmdColorSocieta.UseVisualStyleBackColor = False
        '
        'cmdColorIntestazione
        '
        Me.cmdColorIntestazione.BackColor = System.Drawing.Color.Black
        Me.cmdColorIntestazione.Location = New System.Drawing.Point(176, 108)
        Me.cmdColorIntestazione.Name = "cmdColorIntestazione"
        Me.cmdColorIntestazione.Size = New System.Drawing.Size(28, 23)
        Me.cmdColorIntestazione.TabIndex = 12
        Me.cmdColorIntestazione.UseVisualStyleBackColor = False
        '
        'cmdColorNome
        '
        Me.cmdColorNome.BackColor = System.Drawing.Color.Black
        Me.cmdColorNome.Location = New System.Drawing.Point(176, 84)
        Me.cmdColorNome.Name = "cmdColorNome"
        Me.cmdColorNome.Size = New System.Drawing.Size(28, 23)
        Me.cmdColorNome.TabIndex = 9
        Me.cmdColorNome.UseVisualStyleBackColor = False
        '
        'cmdColorTempo
        '
        Me.cmdColorTempo.BackColor = System.Drawing.Color.Black
        Me.cmdColorTempo.Location = New System.Drawing.Point(176, 60)
        Me.cmdColorTempo.Name = "cmdColorTempo"
        Me.cmdColorTempo.Size = New System.Drawing.Size(28, 23)
        Me.cmdColorTempo.TabIndex = 6
        Me.cmdColorTempo.UseVisualStyleBackColor = False
        '
        'cmdColorNumero
        '
        Me.cmdColorNumero.BackColor = System.Drawing.Color.Black
        Me.cmdColorNumero.Location = New System.Drawing.Point(176, 36)
        Me.cmdColorNumero.Name = "cmdColorNumero"
        Me.cmdColorNumero.Size = New System.Drawing.Size(28, 23)
        Me.cmdColorNumero.TabIndex = 3
        Me.cmdColorNumero.UseVisualStyleBackColor = False
        '
        'UDIntestazione
        '
        Me.UDIntestazione.Location = New System.Drawing.Point(127, 110)
        Me.UDIntestazione.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.UDIntestazione.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDIntestazione.Name = "UDIntestazione"
        Me.UDIntestazione.Size = New System.Drawing.Size(43, 20)
        Me.UDIntestazione.TabIndex = 11
        Me.UDIntestazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDIntestazione.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'UDNome
        '
        Me.UDNome.Location = New System.Drawing.Point(127, 86)
        Me.UDNome.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.UDNome.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDNome.Name = "UDNome"
        Me.UDNome.Size = New System.Drawing.Size(43, 20)
        Me.UDNome.TabIndex = 8
        Me.UDNome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDNome.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'UDTempo
        '
        Me.UDTempo.Location = New System.Drawing.Point(127, 62)
        Me.UDTempo.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.UDTempo.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDTempo.Name = "UDTempo"
        Me.UDTempo.Size = New System.Drawing.Size(43, 20)
        Me.UDTempo.TabIndex = 5
        Me.UDTempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDTempo.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(124, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Dim. Font"
        '
        'UDNumero
        '
        Me.UDNumero.Location = New System.Drawing.Point(127, 38)
        Me.UDNumero.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.UDNumero.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDNumero.Name = "UDNumero"
        Me.UDNumero.Size = New System.Drawing.Size(43, 20)
        Me.UDNumero.TabIndex = 2
        Me.UDNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDNumero.Value = New Decimal(New Integer() {160, 0, 0, 0})
        '
        'chkSocieta
        '
        Me.chkSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.chkSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSocieta.Location = New System.Drawing.Point(8, 184)
        Me.chkSocieta.Name = "chkSocieta"
        Me.chkSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSocieta.Size = New System.Drawing.Size(105, 17)
        Me.chkSocieta.TabIndex = 17
        Me.chkSocieta.Text = "Codice Società"
        Me.chkSocieta.UseVisualStyleBackColor = False
        '
        'CmdSfondo
        '
        Me.CmdSfondo.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSfondo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSfondo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSfondo.Location = New System.Drawing.Point(113, 156)
        Me.CmdSfondo.Name = "CmdSfondo"
        Me.CmdSfondo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSfondo.Size = New System.Drawing.Size(57, 22)
        Me.CmdSfondo.TabIndex = 16
        Me.CmdSfondo.Text = "Modifica"
        Me.CmdSfondo.UseVisualStyleBackColor = False
        '
        '_CmdFont_2
        '
        Me._CmdFont_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdFont_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdFont_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFont.SetIndex(Me._CmdFont_2, CType(2, Short))
        Me._CmdFont_2.Location = New System.Drawing.Point(207, 152)
        Me._CmdFont_2.Name = "_CmdFont_2"
        Me._CmdFont_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdFont_2.Size = New System.Drawing.Size(44, 22)
        Me._CmdFont_2.TabIndex = 9
        Me._CmdFont_2.Text = "Font"
        Me._CmdFont_2.UseVisualStyleBackColor = False
        Me._CmdFont_2.Visible = False
        '
        '_CmdFont_1
        '
        Me._CmdFont_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdFont_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdFont_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFont.SetIndex(Me._CmdFont_1, CType(1, Short))
        Me._CmdFont_1.Location = New System.Drawing.Point(207, 124)
        Me._CmdFont_1.Name = "_CmdFont_1"
        Me._CmdFont_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdFont_1.Size = New System.Drawing.Size(44, 22)
        Me._CmdFont_1.TabIndex = 6
        Me._CmdFont_1.Text = "Font"
        Me._CmdFont_1.UseVisualStyleBackColor = False
        Me._CmdFont_1.Visible = False
        '
        '_CmdFont_0
        '
        Me._CmdFont_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdFont_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdFont_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFont.SetIndex(Me._CmdFont_0, CType(0, Short))
        Me._CmdFont_0.Location = New System.Drawing.Point(207, 96)
        Me._CmdFont_0.Name = "_CmdFont_0"
        Me._CmdFont_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdFont_0.Size = New System.Drawing.Size(44, 22)
        Me._CmdFont_0.TabIndex = 3
        Me._CmdFont_0.Text = "Font"
        Me._CmdFont_0.UseVisualStyleBackColor = False
        Me._CmdFont_0.Visible = False
        '
        'ChkSfondo
        '
        Me.ChkSfondo.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSfondo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkSfondo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSfondo.Location = New System.Drawing.Point(8, 160)
        Me.ChkSfondo.Name = "ChkSfondo"
        Me.ChkSfondo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSfondo.Size = New System.Drawing.Size(105, 17)
        Me.ChkSfondo.TabIndex = 15
        Me.ChkSfondo.Text = "Sfondo"
        Me.ChkSfondo.UseVisualStyleBackColor = False
        '
        'ChkIntestazione
        '
        Me.ChkIntestazione.BackColor = System.Drawing.SystemColors.Control
        Me.ChkIntestazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkIntestazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkIntestazione.Location = New System.Drawing.Point(8, 108)
        Me.ChkIntestazione.Name = "ChkIntestazione"
        Me.ChkIntestazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkIntestazione.Size = New System.Drawing.Size(110, 22)
        Me.ChkIntestazione.TabIndex = 10
        Me.ChkIntestazione.Text = "Intestazione"
        Me.ChkIntestazione.UseVisualStyleBackColor = False
        '
        'ChkTempo
        '
        Me.ChkTempo.BackColor = System.Drawing.SystemColors.Control
        Me.ChkTempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkTempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkTempo.Location = New System.Drawing.Point(8, 60)
        Me.ChkTempo.Name = "ChkTempo"
        Me.ChkTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkTempo.Size = New System.Drawing.Size(119, 22)
        Me.ChkTempo.TabIndex = 4
        Me.ChkTempo.Text = "Tempo Partenza"
        Me.ChkTempo.UseVisualStyleBackColor = False
        '
        'ChkNome
        '
        Me.ChkNome.BackColor = System.Drawing.SystemColors.Control
        Me.ChkNome.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNome.Location = New System.Drawing.Point(8, 84)
        Me.ChkNome.Name = "ChkNome"
        Me.ChkNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNome.Size = New System.Drawing.Size(105, 22)
        Me.ChkNome.TabIndex = 7
        Me.ChkNome.Text = "Nome"
        Me.ChkNome.UseVisualStyleBackColor = False
        '
        'ChkNumero
        '
        Me.ChkNumero.BackColor = System.Drawing.SystemColors.Control
        Me.ChkNumero.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNumero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNumero.Location = New System.Drawing.Point(8, 36)
        Me.ChkNumero.Name = "ChkNumero"
        Me.ChkNumero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNumero.Size = New System.Drawing.Size(65, 22)
        Me.ChkNumero.TabIndex = 1
        Me.ChkNumero.Text = "Numero"
        Me.ChkNumero.UseVisualStyleBackColor = False
        '
        '_CmdFont_3
        '
        Me._CmdFont_3.BackColor = System.Drawing.SystemColors.Control
        Me._CmdFont_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdFont_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFont.SetIndex(Me._CmdFont_3, CType(3, Short))
        Me._CmdFont_3.Location = New System.Drawing.Point(465, 192)
        Me._CmdFont_3.Name = "_CmdFont_3"
        Me._CmdFont_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdFont_3.Size = New System.Drawing.Size(44, 20)
        Me._CmdFont_3.TabIndex = 12
        Me._CmdFont_3.Text = "Font"
        Me._CmdFont_3.UseVisualStyleBackColor = False
        Me._CmdFont_3.Visible = False
        '
        'CmdStampa
        '
        Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStampa.Location = New System.Drawing.Point(392, 372)
        Me.CmdStampa.Name = "CmdStampa"
        Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStampa.Size = New System.Drawing.Size(89, 25)
        Me.CmdStampa.TabIndex = 25
        Me.CmdStampa.Text = "&Stampa"
        Me.CmdStampa.UseVisualStyleBackColor = False
        '
        'CartellaStampa
        '
        Me.CartellaStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaStampa.Controls.Add(Me.cmbCategoria)
        Me.CartellaStampa.Controls.Add(Me.optCategoria)
        Me.CartellaStampa.Controls.Add(Me.OptSocieta)
        Me.CartellaStampa.Controls.Add(Me.TxtPettoraleMax)
        Me.CartellaStampa.Controls.Add(Me.TxtPettoraleMin)
        Me.CartellaStampa.Controls.Add(Me.TxtSocieta)
        Me.CartellaStampa.Controls.Add(Me.CmdSocieta)
        Me.CartellaStampa.Controls.Add(Me.OptPettorale)
        Me.CartellaStampa.Controls.Add(Me.OptTutte)
        Me.CartellaStampa.Controls.Add(Me.Label2)
        Me.CartellaStampa.Controls.Add(Me.Label1)
        Me.CartellaStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaStampa.Location = New System.Drawing.Point(10, 269)
        Me.CartellaStampa.Name = "CartellaStampa"
        Me.CartellaStampa.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaStampa.Size = New System.Drawing.Size(255, 113)
        Me.CartellaStampa.TabIndex = 2
        Me.CartellaStampa.TabStop = False
        Me.CartellaStampa.Text = "Opzioni di Stampa"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(90, 89)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(156, 21)
        Me.cmbCategoria.TabIndex = 25
        '
        'optCategoria
        '
        Me.optCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.optCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCategoria.Location = New System.Drawing.Point(16, 89)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCategoria.Size = New System.Drawing.Size(89, 19)
        Me.optCategoria.TabIndex = 24
        Me.optCategoria.TabStop = True
        Me.optCategoria.Text = "&Categoria"
        Me.optCategoria.UseVisualStyleBackColor = False
        '
        'OptSocieta
        '
        Me.OptSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.OptSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSocieta.Location = New System.Drawing.Point(16, 40)
        Me.OptSocieta.Name = "OptSocieta"
        Me.OptSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSocieta.Size = New System.Drawing.Size(65, 17)
        Me.OptSocieta.TabIndex = 18
        Me.OptSocieta.Text = "&Società"
        Me.OptSocieta.UseVisualStyleBackColor = False
        '
        'TxtPettoraleMax
        '
        Me.TxtPettoraleMax.AcceptsReturn = True
        Me.TxtPettoraleMax.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettoraleMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettoraleMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettoraleMax.Location = New System.Drawing.Point(188, 64)
        Me.TxtPettoraleMax.MaxLength = 4
        Me.TxtPettoraleMax.Name = "TxtPettoraleMax"
        Me.TxtPettoraleMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettoraleMax.Size = New System.Drawing.Size(33, 20)
        Me.TxtPettoraleMax.TabIndex = 23
        '
        'TxtPettoraleMin
        '
        Me.TxtPettoraleMin.AcceptsReturn = True
        Me.TxtPettoraleMin.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettoraleMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettoraleMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettoraleMin.Location = New System.Drawing.Point(132, 64)
        Me.TxtPettoraleMin.MaxLength = 4
        Me.TxtPettoraleMin.Name = "TxtPettoraleMin"
        Me.TxtPettoraleMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettoraleMin.Size = New System.Drawing.Size(33, 20)
        Me.TxtPettoraleMin.TabIndex = 22
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(85, 39)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(136, 20)
        Me.TxtSocieta.TabIndex = 19
        '
        'CmdSocieta
        '
        Me.CmdSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSocieta.Location = New System.Drawing.Point(223, 39)
        Me.CmdSocieta.Name = "CmdSocieta"
        Me.CmdSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSocieta.Size = New System.Drawing.Size(23, 20)
        Me.CmdSocieta.TabIndex = 20
        Me.CmdSocieta.Text = "..."
        Me.CmdSocieta.UseVisualStyleBackColor = False
        '
        'OptPettorale
        '
        Me.OptPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.OptPettorale.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPettorale.Location = New System.Drawing.Point(16, 64)
        Me.OptPettorale.Name = "OptPettorale"
        Me.OptPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPettorale.Size = New System.Drawing.Size(83, 19)
        Me.OptPettorale.TabIndex = 21
        Me.OptPettorale.Text = "&Pettorale"
        Me.OptPettorale.UseVisualStyleBackColor = False
        '
        'OptTutte
        '
        Me.OptTutte.BackColor = System.Drawing.SystemColors.Control
        Me.OptTutte.Checked = True
        Me.OptTutte.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTutte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTutte.Location = New System.Drawing.Point(16, 16)
        Me.OptTutte.Name = "OptTutte"
        Me.OptTutte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTutte.Size = New System.Drawing.Size(97, 17)
        Me.OptTutte.TabIndex = 17
        Me.OptTutte.TabStop = True
        Me.OptTutte.Text = "&Tutte"
        Me.OptTutte.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(172, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "A"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(108, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Da"
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(393, 404)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(88, 25)
        Me.CmdEsci.TabIndex = 27
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(154, 249)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Intestazione"
        '
        'chkA5
        '
        Me.chkA5.AutoSize = True
        Me.chkA5.Location = New System.Drawing.Point(273, 285)
        Me.chkA5.Name = "chkA5"
        Me.chkA5.Size = New System.Drawing.Size(80, 17)
        Me.chkA5.TabIndex = 28
        Me.chkA5.Text = "Formato A5"
        Me.chkA5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optOrdineSocieta)
        Me.GroupBox1.Controls.Add(Me.optOrdinePettorale)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 388)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 41)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ordine"
        '
        'optOrdineSocieta
        '
        Me.optOrdineSocieta.AutoSize = True
        Me.optOrdineSocieta.Location = New System.Drawing.Point(133, 16)
        Me.optOrdineSocieta.Name = "optOrdineSocieta"
        Me.optOrdineSocieta.Size = New System.Drawing.Size(80, 17)
        Me.optOrdineSocieta.TabIndex = 1
        Me.optOrdineSocieta.Text = "Per Società"
        Me.optOrdineSocieta.UseVisualStyleBackColor = True
        '
        'optOrdinePettorale
        '
        Me.optOrdinePettorale.AutoSize = True
        Me.optOrdinePettorale.Checked = True
        Me.optOrdinePettorale.Location = New System.Drawing.Point(14, 16)
        Me.optOrdinePettorale.Name = "optOrdinePettorale"
        Me.optOrdinePettorale.Size = New System.Drawing.Size(86, 17)
        Me.optOrdinePettorale.TabIndex = 0
        Me.optOrdinePettorale.TabStop = True
        Me.optOrdinePettorale.Text = "Per Pettorale"
        Me.optOrdinePettorale.UseVisualStyleBackColor = True
        '
        'FrmNumeroMTBO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(489, 438)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkA5)
        Me.Controls.Add(Me.CmdApriModello)
        Me.Controls.Add(Me.CmdAnteprima)
        Me.Controls.Add(Me.CmdSalva)
        Me.Controls.Add(Me.TxtIntestazione)
        Me.Controls.Add(Me.PicAnteprima)
        Me.Controls.Add(Me._CmdFont_3)
        Me.Controls.Add(Me.FrmOpzPettorale)
        Me.Controls.Add(Me.CmdStampa)
        Me.Controls.Add(Me.CartellaStampa)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNumeroMTBO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pettorali / Numeri per MTB-O"
        CType(Me.PicAnteprima, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrmOpzPettorale.ResumeLayout(False)
        Me.FrmOpzPettorale.PerformLayout()
        CType(Me.UDBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDIntestazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDNome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDTempo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDNumero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CartellaStampa.ResumeLayout(False)
        Me.CartellaStampa.PerformLayout()
        CType(Me.CmdFont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents UDTempo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UDNumero As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDIntestazione As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDNome As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkA5 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdinePettorale As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdineSocieta As System.Windows.Forms.RadioButton
    Friend WithEvents cmdColorNumero As System.Windows.Forms.Button
    Friend WithEvents cmdColorSocieta As System.Windows.Forms.Button
    Friend WithEvents cmdColorIntestazione As System.Windows.Forms.Button
    Friend WithEvents cmdColorNome As System.Windows.Forms.Button
    Friend WithEvents cmdColorTempo As System.Windows.Forms.Button
	Public WithEvents chkNazioneSocieta As System.Windows.Forms.CheckBox
	Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
	Public WithEvents optCategoria As System.Windows.Forms.RadioButton
	Friend WithEvents UDBarcode As System.Windows.Forms.NumericUpDown
	Public WithEvents chkBarcode As System.Windows.Forms.CheckBox
#End Region
End Class
