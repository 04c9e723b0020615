<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmImpostazioni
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
	Public WithEvents OptOraManuale As System.Windows.Forms.RadioButton
	Public WithEvents OptOraObterex As System.Windows.Forms.RadioButton
	Public WithEvents TxtOra As System.Windows.Forms.TextBox
	Public WithEvents CartellaOra As System.Windows.Forms.GroupBox
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents OptNessuno As System.Windows.Forms.RadioButton
	Public WithEvents OptFile As System.Windows.Forms.RadioButton
	Public WithEvents TxtFile As System.Windows.Forms.TextBox
	Public WithEvents CmdFile As System.Windows.Forms.Button
	Public WithEvents CartellaFile As System.Windows.Forms.GroupBox
	Public WithEvents chkOldProtocol As System.Windows.Forms.CheckBox
	Public WithEvents CmbBaud As System.Windows.Forms.ComboBox
	Public WithEvents cmbComPort As System.Windows.Forms.ComboBox
	Public WithEvents lblBaudrate As System.Windows.Forms.Label
	Public WithEvents lblSerialPort As System.Windows.Forms.Label
	Public WithEvents CartellaSeriale As System.Windows.Forms.GroupBox
	Public WithEvents OptStampante As System.Windows.Forms.RadioButton
	Public WithEvents OptNoStampante As System.Windows.Forms.RadioButton
	Public WithEvents CartellaStampante As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpostazioni))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CartellaOra = New System.Windows.Forms.GroupBox()
		Me.TxtOra = New System.Windows.Forms.TextBox()
		Me.OptOraManuale = New System.Windows.Forms.RadioButton()
		Me.OptOraObterex = New System.Windows.Forms.RadioButton()
		Me.CmdAnnulla = New System.Windows.Forms.Button()
		Me.CmdOk = New System.Windows.Forms.Button()
		Me.CartellaFile = New System.Windows.Forms.GroupBox()
		Me.optWebServer = New System.Windows.Forms.RadioButton()
		Me.udGiorno = New System.Windows.Forms.NumericUpDown()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.TxtFile = New System.Windows.Forms.TextBox()
		Me.OptNessuno = New System.Windows.Forms.RadioButton()
		Me.OptFile = New System.Windows.Forms.RadioButton()
		Me.CmdFile = New System.Windows.Forms.Button()
		Me.CartellaSeriale = New System.Windows.Forms.GroupBox()
		Me.chkOldProtocol = New System.Windows.Forms.CheckBox()
		Me.CmbBaud = New System.Windows.Forms.ComboBox()
		Me.cmbComPort = New System.Windows.Forms.ComboBox()
		Me.lblBaudrate = New System.Windows.Forms.Label()
		Me.lblSerialPort = New System.Windows.Forms.Label()
		Me.CartellaStampante = New System.Windows.Forms.GroupBox()
		Me.cmbStampante = New System.Windows.Forms.ComboBox()
		Me.OptStampante = New System.Windows.Forms.RadioButton()
		Me.OptNoStampante = New System.Windows.Forms.RadioButton()
		Me.CartellaSistema = New System.Windows.Forms.GroupBox()
		Me.optObterexTS = New System.Windows.Forms.RadioButton()
		Me.optLearnJoy = New System.Windows.Forms.RadioButton()
		Me.optSFR = New System.Windows.Forms.RadioButton()
		Me.optSportIdent = New System.Windows.Forms.RadioButton()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.chkSoloLog = New System.Windows.Forms.CheckBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtFileSymbols = New System.Windows.Forms.TextBox()
		Me.cmdSymbols = New System.Windows.Forms.Button()
		Me.chkAllenamento = New System.Windows.Forms.CheckBox()
		Me.CartellaOra.SuspendLayout()
		Me.CartellaFile.SuspendLayout()
		CType(Me.udGiorno, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CartellaSeriale.SuspendLayout()
		Me.CartellaStampante.SuspendLayout()
		Me.CartellaSistema.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'CartellaOra
		'
		Me.CartellaOra.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaOra.Controls.Add(Me.TxtOra)
		Me.CartellaOra.Controls.Add(Me.OptOraManuale)
		Me.CartellaOra.Controls.Add(Me.OptOraObterex)
		Me.CartellaOra.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaOra.Location = New System.Drawing.Point(12, 410)
		Me.CartellaOra.Name = "CartellaOra"
		Me.CartellaOra.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaOra.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaOra.Size = New System.Drawing.Size(377, 41)
		Me.CartellaOra.TabIndex = 6
		Me.CartellaOra.TabStop = False
		Me.CartellaOra.Text = "Ora Partenza"
		'
		'TxtOra
		'
		Me.TxtOra.AcceptsReturn = True
		Me.TxtOra.BackColor = System.Drawing.SystemColors.Window
		Me.TxtOra.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtOra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtOra.Location = New System.Drawing.Point(104, 16)
		Me.TxtOra.MaxLength = 8
		Me.TxtOra.Name = "TxtOra"
		Me.TxtOra.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtOra.Size = New System.Drawing.Size(49, 20)
		Me.TxtOra.TabIndex = 16
		Me.TxtOra.Text = "10.00.00"
		'
		'OptOraManuale
		'
		Me.OptOraManuale.BackColor = System.Drawing.SystemColors.Control
		Me.OptOraManuale.Checked = True
		Me.OptOraManuale.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptOraManuale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptOraManuale.Location = New System.Drawing.Point(16, 16)
		Me.OptOraManuale.Name = "OptOraManuale"
		Me.OptOraManuale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptOraManuale.Size = New System.Drawing.Size(89, 17)
		Me.OptOraManuale.TabIndex = 18
		Me.OptOraManuale.TabStop = True
		Me.OptOraManuale.Text = "Manuale"
		Me.OptOraManuale.UseVisualStyleBackColor = False
		'
		'OptOraObterex
		'
		Me.OptOraObterex.BackColor = System.Drawing.SystemColors.Control
		Me.OptOraObterex.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptOraObterex.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptOraObterex.Location = New System.Drawing.Point(208, 16)
		Me.OptOraObterex.Name = "OptOraObterex"
		Me.OptOraObterex.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptOraObterex.Size = New System.Drawing.Size(166, 17)
		Me.OptOraObterex.TabIndex = 17
		Me.OptOraObterex.TabStop = True
		Me.OptOraObterex.Text = "Carica ora da file Obterex"
		Me.OptOraObterex.UseVisualStyleBackColor = False
		'
		'CmdAnnulla
		'
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(316, 457)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
		Me.CmdAnnulla.TabIndex = 31
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(237, 457)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(73, 25)
		Me.CmdOk.TabIndex = 30
		Me.CmdOk.Text = "&Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'CartellaFile
		'
		Me.CartellaFile.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaFile.Controls.Add(Me.optWebServer)
		Me.CartellaFile.Controls.Add(Me.udGiorno)
		Me.CartellaFile.Controls.Add(Me.Label2)
		Me.CartellaFile.Controls.Add(Me.TxtFile)
		Me.CartellaFile.Controls.Add(Me.OptNessuno)
		Me.CartellaFile.Controls.Add(Me.OptFile)
		Me.CartellaFile.Controls.Add(Me.CmdFile)
		Me.CartellaFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaFile.Location = New System.Drawing.Point(12, 161)
		Me.CartellaFile.Name = "CartellaFile"
		Me.CartellaFile.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaFile.Size = New System.Drawing.Size(377, 95)
		Me.CartellaFile.TabIndex = 3
		Me.CartellaFile.TabStop = False
		Me.CartellaFile.Text = "File Obterex"
		'
		'optWebServer
		'
		Me.optWebServer.BackColor = System.Drawing.SystemColors.Control
		Me.optWebServer.Cursor = System.Windows.Forms.Cursors.Default
		Me.optWebServer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optWebServer.Location = New System.Drawing.Point(175, 16)
		Me.optWebServer.Name = "optWebServer"
		Me.optWebServer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optWebServer.Size = New System.Drawing.Size(109, 19)
		Me.optWebServer.TabIndex = 9
		Me.optWebServer.TabStop = True
		Me.optWebServer.Text = "WebServer"
		Me.optWebServer.UseVisualStyleBackColor = False
		'
		'udGiorno
		'
		Me.udGiorno.Location = New System.Drawing.Point(76, 66)
		Me.udGiorno.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udGiorno.Name = "udGiorno"
		Me.udGiorno.Size = New System.Drawing.Size(44, 20)
		Me.udGiorno.TabIndex = 12
		Me.udGiorno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udGiorno.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(8, 68)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(30, 13)
		Me.Label2.TabIndex = 9
		Me.Label2.Text = "Gara"
		'
		'TxtFile
		'
		Me.TxtFile.AcceptsReturn = True
		Me.TxtFile.BackColor = System.Drawing.SystemColors.Window
		Me.TxtFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFile.Enabled = False
		Me.TxtFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFile.Location = New System.Drawing.Point(34, 40)
		Me.TxtFile.MaxLength = 0
		Me.TxtFile.Name = "TxtFile"
		Me.TxtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFile.Size = New System.Drawing.Size(296, 20)
		Me.TxtFile.TabIndex = 10
		'
		'OptNessuno
		'
		Me.OptNessuno.BackColor = System.Drawing.SystemColors.Control
		Me.OptNessuno.Checked = True
		Me.OptNessuno.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNessuno.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNessuno.Location = New System.Drawing.Point(16, 16)
		Me.OptNessuno.Name = "OptNessuno"
		Me.OptNessuno.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNessuno.Size = New System.Drawing.Size(121, 17)
		Me.OptNessuno.TabIndex = 8
		Me.OptNessuno.TabStop = True
		Me.OptNessuno.Text = "Nessuno"
		Me.OptNessuno.UseVisualStyleBackColor = False
		'
		'OptFile
		'
		Me.OptFile.BackColor = System.Drawing.SystemColors.Control
		Me.OptFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFile.Location = New System.Drawing.Point(16, 40)
		Me.OptFile.Name = "OptFile"
		Me.OptFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptFile.Size = New System.Drawing.Size(17, 17)
		Me.OptFile.TabIndex = 9
		Me.OptFile.TabStop = True
		Me.OptFile.UseVisualStyleBackColor = False
		'
		'CmdFile
		'
		Me.CmdFile.BackColor = System.Drawing.SystemColors.Control
		Me.CmdFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdFile.Location = New System.Drawing.Point(336, 40)
		Me.CmdFile.Name = "CmdFile"
		Me.CmdFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdFile.Size = New System.Drawing.Size(33, 20)
		Me.CmdFile.TabIndex = 11
		Me.CmdFile.Text = "..."
		Me.CmdFile.UseVisualStyleBackColor = False
		'
		'CartellaSeriale
		'
		Me.CartellaSeriale.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSeriale.Controls.Add(Me.chkOldProtocol)
		Me.CartellaSeriale.Controls.Add(Me.CmbBaud)
		Me.CartellaSeriale.Controls.Add(Me.cmbComPort)
		Me.CartellaSeriale.Controls.Add(Me.lblBaudrate)
		Me.CartellaSeriale.Controls.Add(Me.lblSerialPort)
		Me.CartellaSeriale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSeriale.Location = New System.Drawing.Point(12, 61)
		Me.CartellaSeriale.Name = "CartellaSeriale"
		Me.CartellaSeriale.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSeriale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSeriale.Size = New System.Drawing.Size(377, 94)
		Me.CartellaSeriale.TabIndex = 2
		Me.CartellaSeriale.TabStop = False
		Me.CartellaSeriale.Text = "Seriale"
		'
		'chkOldProtocol
		'
		Me.chkOldProtocol.BackColor = System.Drawing.SystemColors.Control
		Me.chkOldProtocol.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkOldProtocol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOldProtocol.Location = New System.Drawing.Point(7, 69)
		Me.chkOldProtocol.Name = "chkOldProtocol"
		Me.chkOldProtocol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkOldProtocol.Size = New System.Drawing.Size(346, 22)
		Me.chkOldProtocol.TabIndex = 21
		Me.chkOldProtocol.Text = "Usa vecchio protocollo (o stazioni BM3..6)"
		Me.chkOldProtocol.UseVisualStyleBackColor = False
		'
		'CmbBaud
		'
		Me.CmbBaud.BackColor = System.Drawing.SystemColors.Window
		Me.CmbBaud.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbBaud.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbBaud.Location = New System.Drawing.Point(88, 44)
		Me.CmbBaud.Name = "CmbBaud"
		Me.CmbBaud.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbBaud.Size = New System.Drawing.Size(81, 21)
		Me.CmbBaud.TabIndex = 20
		'
		'cmbComPort
		'
		Me.cmbComPort.BackColor = System.Drawing.SystemColors.Window
		Me.cmbComPort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbComPort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbComPort.Location = New System.Drawing.Point(88, 17)
		Me.cmbComPort.Name = "cmbComPort"
		Me.cmbComPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbComPort.Size = New System.Drawing.Size(277, 21)
		Me.cmbComPort.TabIndex = 2
		'
		'lblBaudrate
		'
		Me.lblBaudrate.BackColor = System.Drawing.SystemColors.Control
		Me.lblBaudrate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBaudrate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBaudrate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblBaudrate.Location = New System.Drawing.Point(14, 44)
		Me.lblBaudrate.Name = "lblBaudrate"
		Me.lblBaudrate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBaudrate.Size = New System.Drawing.Size(74, 21)
		Me.lblBaudrate.TabIndex = 19
		Me.lblBaudrate.Text = "Baud Rate:"
		Me.lblBaudrate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSerialPort
		'
		Me.lblSerialPort.BackColor = System.Drawing.SystemColors.Control
		Me.lblSerialPort.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSerialPort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSerialPort.Location = New System.Drawing.Point(14, 17)
		Me.lblSerialPort.Name = "lblSerialPort"
		Me.lblSerialPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSerialPort.Size = New System.Drawing.Size(42, 21)
		Me.lblSerialPort.TabIndex = 3
		Me.lblSerialPort.Text = "Port:"
		Me.lblSerialPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CartellaStampante
		'
		Me.CartellaStampante.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaStampante.Controls.Add(Me.cmbStampante)
		Me.CartellaStampante.Controls.Add(Me.OptStampante)
		Me.CartellaStampante.Controls.Add(Me.OptNoStampante)
		Me.CartellaStampante.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaStampante.Location = New System.Drawing.Point(12, 330)
		Me.CartellaStampante.Name = "CartellaStampante"
		Me.CartellaStampante.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaStampante.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaStampante.Size = New System.Drawing.Size(377, 74)
		Me.CartellaStampante.TabIndex = 5
		Me.CartellaStampante.TabStop = False
		Me.CartellaStampante.Text = "Stampante"
		'
		'cmbStampante
		'
		Me.cmbStampante.FormattingEnabled = True
		Me.cmbStampante.Location = New System.Drawing.Point(148, 39)
		Me.cmbStampante.Name = "cmbStampante"
		Me.cmbStampante.Size = New System.Drawing.Size(217, 21)
		Me.cmbStampante.TabIndex = 11
		'
		'OptStampante
		'
		Me.OptStampante.BackColor = System.Drawing.SystemColors.Control
		Me.OptStampante.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptStampante.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptStampante.Location = New System.Drawing.Point(16, 39)
		Me.OptStampante.Name = "OptStampante"
		Me.OptStampante.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptStampante.Size = New System.Drawing.Size(104, 18)
		Me.OptStampante.TabIndex = 10
		Me.OptStampante.TabStop = True
		Me.OptStampante.Text = "Usa Stampante"
		Me.OptStampante.UseVisualStyleBackColor = False
		'
		'OptNoStampante
		'
		Me.OptNoStampante.BackColor = System.Drawing.SystemColors.Control
		Me.OptNoStampante.Checked = True
		Me.OptNoStampante.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNoStampante.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNoStampante.Location = New System.Drawing.Point(16, 16)
		Me.OptNoStampante.Name = "OptNoStampante"
		Me.OptNoStampante.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNoStampante.Size = New System.Drawing.Size(153, 17)
		Me.OptNoStampante.TabIndex = 9
		Me.OptNoStampante.TabStop = True
		Me.OptNoStampante.Text = "Nessuna"
		Me.OptNoStampante.UseVisualStyleBackColor = False
		'
		'CartellaSistema
		'
		Me.CartellaSistema.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSistema.Controls.Add(Me.optObterexTS)
		Me.CartellaSistema.Controls.Add(Me.optLearnJoy)
		Me.CartellaSistema.Controls.Add(Me.optSFR)
		Me.CartellaSistema.Controls.Add(Me.optSportIdent)
		Me.CartellaSistema.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSistema.Location = New System.Drawing.Point(12, 8)
		Me.CartellaSistema.Name = "CartellaSistema"
		Me.CartellaSistema.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSistema.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSistema.Size = New System.Drawing.Size(377, 47)
		Me.CartellaSistema.TabIndex = 1
		Me.CartellaSistema.TabStop = False
		Me.CartellaSistema.Text = "Sistema"
		'
		'optObterexTS
		'
		Me.optObterexTS.AutoSize = True
		Me.optObterexTS.Location = New System.Drawing.Point(262, 17)
		Me.optObterexTS.Name = "optObterexTS"
		Me.optObterexTS.Size = New System.Drawing.Size(69, 17)
		Me.optObterexTS.TabIndex = 3
		Me.optObterexTS.Text = "ObterexTS"
		Me.optObterexTS.UseVisualStyleBackColor = True
		'
		'optLearnJoy
		'
		Me.optLearnJoy.AutoSize = True
		Me.optLearnJoy.Location = New System.Drawing.Point(175, 17)
		Me.optLearnJoy.Name = "optLearnJoy"
		Me.optLearnJoy.Size = New System.Drawing.Size(68, 17)
		Me.optLearnJoy.TabIndex = 2
		Me.optLearnJoy.Text = "LearnJoy"
		Me.optLearnJoy.UseVisualStyleBackColor = True
		'
		'optSFR
		'
		Me.optSFR.AutoSize = True
		Me.optSFR.Location = New System.Drawing.Point(104, 17)
		Me.optSFR.Name = "optSFR"
		Me.optSFR.Size = New System.Drawing.Size(46, 17)
		Me.optSFR.TabIndex = 1
		Me.optSFR.Text = "SFR"
		Me.optSFR.UseVisualStyleBackColor = True
		'
		'optSportIdent
		'
		Me.optSportIdent.AutoSize = True
		Me.optSportIdent.Checked = True
		Me.optSportIdent.Location = New System.Drawing.Point(11, 17)
		Me.optSportIdent.Name = "optSportIdent"
		Me.optSportIdent.Size = New System.Drawing.Size(74, 17)
		Me.optSportIdent.TabIndex = 0
		Me.optSportIdent.TabStop = True
		Me.optSportIdent.Text = "SportIdent"
		Me.optSportIdent.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.chkSoloLog)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.txtFileSymbols)
		Me.GroupBox1.Controls.Add(Me.cmdSymbols)
		Me.GroupBox1.Controls.Add(Me.chkAllenamento)
		Me.GroupBox1.Location = New System.Drawing.Point(13, 263)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(376, 61)
		Me.GroupBox1.TabIndex = 4
		Me.GroupBox1.TabStop = False
		'
		'chkSoloLog
		'
		Me.chkSoloLog.AutoSize = True
		Me.chkSoloLog.Location = New System.Drawing.Point(224, 13)
		Me.chkSoloLog.Name = "chkSoloLog"
		Me.chkSoloLog.Size = New System.Drawing.Size(64, 17)
		Me.chkSoloLog.TabIndex = 15
		Me.chkSoloLog.Text = "Solo log"
		Me.chkSoloLog.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(13, 17)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(45, 13)
		Me.Label1.TabIndex = 14
		Me.Label1.Text = "Percorsi"
		'
		'txtFileSymbols
		'
		Me.txtFileSymbols.AcceptsReturn = True
		Me.txtFileSymbols.BackColor = System.Drawing.SystemColors.Window
		Me.txtFileSymbols.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFileSymbols.Enabled = False
		Me.txtFileSymbols.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFileSymbols.Location = New System.Drawing.Point(11, 35)
		Me.txtFileSymbols.MaxLength = 0
		Me.txtFileSymbols.Name = "txtFileSymbols"
		Me.txtFileSymbols.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFileSymbols.Size = New System.Drawing.Size(320, 20)
		Me.txtFileSymbols.TabIndex = 12
		'
		'cmdSymbols
		'
		Me.cmdSymbols.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSymbols.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSymbols.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSymbols.Location = New System.Drawing.Point(336, 35)
		Me.cmdSymbols.Name = "cmdSymbols"
		Me.cmdSymbols.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSymbols.Size = New System.Drawing.Size(33, 20)
		Me.cmdSymbols.TabIndex = 13
		Me.cmdSymbols.Text = "..."
		Me.cmdSymbols.UseVisualStyleBackColor = False
		'
		'chkAllenamento
		'
		Me.chkAllenamento.AutoSize = True
		Me.chkAllenamento.Location = New System.Drawing.Point(10, -1)
		Me.chkAllenamento.Name = "chkAllenamento"
		Me.chkAllenamento.Size = New System.Drawing.Size(84, 17)
		Me.chkAllenamento.TabIndex = 0
		Me.chkAllenamento.Text = "Allenamento"
		Me.chkAllenamento.UseVisualStyleBackColor = True
		'
		'FrmImpostazioni
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(397, 487)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.CartellaSistema)
		Me.Controls.Add(Me.CartellaOra)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.CartellaFile)
		Me.Controls.Add(Me.CartellaSeriale)
		Me.Controls.Add(Me.CartellaStampante)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmImpostazioni"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Impostazioni"
		Me.CartellaOra.ResumeLayout(False)
		Me.CartellaOra.PerformLayout()
		Me.CartellaFile.ResumeLayout(False)
		Me.CartellaFile.PerformLayout()
		CType(Me.udGiorno, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CartellaSeriale.ResumeLayout(False)
		Me.CartellaStampante.ResumeLayout(False)
		Me.CartellaSistema.ResumeLayout(False)
		Me.CartellaSistema.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents cmbStampante As System.Windows.Forms.ComboBox
	Friend WithEvents udGiorno As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents optWebServer As System.Windows.Forms.RadioButton
	Public WithEvents CartellaSistema As System.Windows.Forms.GroupBox
	Friend WithEvents optSFR As System.Windows.Forms.RadioButton
	Friend WithEvents optSportIdent As System.Windows.Forms.RadioButton
	Friend WithEvents optObterexTS As System.Windows.Forms.RadioButton
	Friend WithEvents optLearnJoy As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtFileSymbols As System.Windows.Forms.TextBox
	Public WithEvents cmdSymbols As System.Windows.Forms.Button
	Friend WithEvents chkAllenamento As System.Windows.Forms.CheckBox
	Friend WithEvents chkSoloLog As System.Windows.Forms.CheckBox
#End Region
End Class
