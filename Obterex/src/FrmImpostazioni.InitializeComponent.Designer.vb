Partial Class FrmImpostazioni
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpostazioni))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabSalvataggio = New System.Windows.Forms.TabPage()
		Me.CartellaSalvataggio = New System.Windows.Forms.GroupBox()
		Me.chkApriUltimoFile = New System.Windows.Forms.CheckBox()
		Me.CartellaSalvataggio2 = New System.Windows.Forms.GroupBox()
		Me.optBackup50 = New System.Windows.Forms.RadioButton()
		Me.optBackup20 = New System.Windows.Forms.RadioButton()
		Me.OptBackup10 = New System.Windows.Forms.RadioButton()
		Me.OptBackup5 = New System.Windows.Forms.RadioButton()
		Me.OptBackup2 = New System.Windows.Forms.RadioButton()
		Me.OptBackup1 = New System.Windows.Forms.RadioButton()
		Me.CartellaSalvataggio1 = New System.Windows.Forms.GroupBox()
		Me.chkNoZip = New System.Windows.Forms.CheckBox()
		Me.udSalvataggioTempo = New System.Windows.Forms.NumericUpDown()
		Me.OptTempo = New System.Windows.Forms.RadioButton()
		Me.OptAuto = New System.Windows.Forms.RadioButton()
		Me.OptManuale = New System.Windows.Forms.RadioButton()
		Me.TabCrono = New System.Windows.Forms.TabPage()
		Me.CartellaCrono = New System.Windows.Forms.GroupBox()
		Me.CmdImposta = New System.Windows.Forms.Button()
		Me.TxtPercorso = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.TabIscrizioni = New System.Windows.Forms.TabPage()
		Me.CartellaIscrizioni = New System.Windows.Forms.GroupBox()
		Me.chkAbilitaControlloCertificato = New System.Windows.Forms.CheckBox()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.ChkTessera = New System.Windows.Forms.CheckBox()
		Me.ChkNazione = New System.Windows.Forms.CheckBox()
		Me.ChkNome = New System.Windows.Forms.CheckBox()
		Me.ChkCodiceSocieta = New System.Windows.Forms.CheckBox()
		Me.ChkSocieta = New System.Windows.Forms.CheckBox()
		Me.chkPercorso = New System.Windows.Forms.CheckBox()
		Me.chkAbilitaControlloCard = New System.Windows.Forms.CheckBox()
		Me.chkStampaEtichettaVerticale = New System.Windows.Forms.CheckBox()
		Me.chkAbilitaRFID = New System.Windows.Forms.CheckBox()
		Me.chkDescrizioniPuntiTer = New System.Windows.Forms.CheckBox()
		Me.chkStampaDirettaTer = New System.Windows.Forms.CheckBox()
		Me.txtIntestazioneTermica = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.cmbCampoIscrizioni = New System.Windows.Forms.ComboBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.chkIscrizioneSceltaAuto = New System.Windows.Forms.CheckBox()
		Me.chkCotrolloEta = New System.Windows.Forms.CheckBox()
		Me.chkMVP = New System.Windows.Forms.CheckBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.chkAutoCompletamento = New System.Windows.Forms.CheckBox()
		Me.TabStampe = New System.Windows.Forms.TabPage()
		Me.CartellaStampe = New System.Windows.Forms.GroupBox()
		Me.chkStampeInvertiCognomeNome = New System.Windows.Forms.CheckBox()
		Me.cmbOrdineStampeMinuti = New System.Windows.Forms.ComboBox()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.chkStampaCard2Griglia = New System.Windows.Forms.CheckBox()
		Me.cmbPettoraliStaffetta = New System.Windows.Forms.ComboBox()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.chkStampaNazioneElencoSocieta = New System.Windows.Forms.CheckBox()
		Me.chkStampaTotIscritti = New System.Windows.Forms.CheckBox()
		Me.cmbStampaAnno = New System.Windows.Forms.ComboBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.cmbOrdineGriglieSoc = New System.Windows.Forms.ComboBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.chkStampaSoloIscrittiTutteLeGare = New System.Windows.Forms.CheckBox()
		Me.chkStampaClassificaLudica = New System.Windows.Forms.CheckBox()
		Me.cmbModStampaPartenza = New System.Windows.Forms.ComboBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.chkStessoMinutoStessaPagina = New System.Windows.Forms.CheckBox()
		Me.chkStampaDecimi = New System.Windows.Forms.CheckBox()
		Me.chkStampaPuntiParzialiGSS = New System.Windows.Forms.CheckBox()
		Me.chkStampaParzialiStaffette = New System.Windows.Forms.CheckBox()
		Me.chkStampaFirmaSocieta = New System.Windows.Forms.CheckBox()
		Me.chkNonStampareCatVuote = New System.Windows.Forms.CheckBox()
		Me.chkStampaMinutiMancanti = New System.Windows.Forms.CheckBox()
		Me.chkStampaPercorso = New System.Windows.Forms.CheckBox()
		Me.udPodio = New System.Windows.Forms.NumericUpDown()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.chkStampaDatiCategoria = New System.Windows.Forms.CheckBox()
		Me.chkStampaBandiera = New System.Windows.Forms.CheckBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.optStampaDataCompleta = New System.Windows.Forms.RadioButton()
		Me.optStampaDataSoloAnno = New System.Windows.Forms.RadioButton()
		Me.chkAggiungiMarca = New System.Windows.Forms.CheckBox()
		Me.chkStampaPunteggiGaraChiusa = New System.Windows.Forms.CheckBox()
		Me.chkUnaCategoriaPagina = New System.Windows.Forms.CheckBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.OptStampaPDF = New System.Windows.Forms.RadioButton()
		Me.OptStampaOLD = New System.Windows.Forms.RadioButton()
		Me.ChkStampaGrigliaPDF = New System.Windows.Forms.CheckBox()
		Me.TabRicevute = New System.Windows.Forms.TabPage()
		Me.GroupRicevute = New System.Windows.Forms.GroupBox()
		Me.chkFirmaPersonalizzataRicevuta = New System.Windows.Forms.CheckBox()
		Me.chkEsenteDaBollo = New System.Windows.Forms.CheckBox()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.txtTestoPersonalizzatoRicevuta = New System.Windows.Forms.TextBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.txtCentMarca = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.txtEuroMarca = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtCent = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.txtEuro = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.chkStampaMarcaDaBollo = New System.Windows.Forms.CheckBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.chkRicevutaPersonalizzata = New System.Windows.Forms.CheckBox()
		Me.TabSlave = New System.Windows.Forms.TabPage()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.optSlaveAuto = New System.Windows.Forms.RadioButton()
		Me.optSlaveManuale = New System.Windows.Forms.RadioButton()
		Me.TabRete = New System.Windows.Forms.TabPage()
		Me.lblRiavvia = New System.Windows.Forms.Label()
		Me.lblEsempio = New System.Windows.Forms.Label()
		Me.txtPortaTcpipServer = New System.Windows.Forms.TextBox()
		Me.lblPortaTcpipServer = New System.Windows.Forms.Label()
		Me.chkAbilitaTcpIpServer = New System.Windows.Forms.CheckBox()
		Me.txtPortaWebServer = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.chkAbilitaWebServer = New System.Windows.Forms.CheckBox()
		Me.TabAggiornamenti = New System.Windows.Forms.TabPage()
		Me.chkSJCrono = New System.Windows.Forms.CheckBox()
		Me.chkAutoMargeCard = New System.Windows.Forms.CheckBox()
		Me.udRisultatiValidiGSS = New System.Windows.Forms.NumericUpDown()
		Me.chkClassificaStaffettaLancio = New System.Windows.Forms.CheckBox()
		Me.chkTrailControlloSequenza = New System.Windows.Forms.CheckBox()
		Me.chkAvvisoSpeakerMD = New System.Windows.Forms.CheckBox()
		Me.chkPreoAttribuisciPunti = New System.Windows.Forms.CheckBox()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.cmbModifcaNomiSocieta = New System.Windows.Forms.ComboBox()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.chkScoreTeamPermettiSquadreIncomplete = New System.Windows.Forms.CheckBox()
		Me.udScoreTeamNumeroMinimo = New System.Windows.Forms.NumericUpDown()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.chkEscludiSJ = New System.Windows.Forms.CheckBox()
		Me.chkScaricaBeta = New System.Windows.Forms.CheckBox()
		Me.chkMostraPercorsoCompleto = New System.Windows.Forms.CheckBox()
		Me.chkRicaricaCalleRo = New System.Windows.Forms.CheckBox()
		Me.chkMostraAvvertimenti = New System.Windows.Forms.CheckBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.ChkAutoOpenFile = New System.Windows.Forms.CheckBox()
		Me.chkDaControllare = New System.Windows.Forms.CheckBox()
		Me.chkEliminaSpaziLiberi = New System.Windows.Forms.CheckBox()
		Me.chkOrdineListeX10 = New System.Windows.Forms.CheckBox()
		Me.chkEliminaPunzonatureDoppie = New System.Windows.Forms.CheckBox()
		Me.chkCercaAggiornamenti = New System.Windows.Forms.CheckBox()
		Me.CmdOk = New System.Windows.Forms.Button()
		Me.CmdAnnulla = New System.Windows.Forms.Button()
		Me.chkStampaUnicode = New System.Windows.Forms.CheckBox()
		Me.TabControl1.SuspendLayout()
		Me.TabSalvataggio.SuspendLayout()
		Me.CartellaSalvataggio.SuspendLayout()
		Me.CartellaSalvataggio2.SuspendLayout()
		Me.CartellaSalvataggio1.SuspendLayout()
		CType(Me.udSalvataggioTempo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabCrono.SuspendLayout()
		Me.CartellaCrono.SuspendLayout()
		Me.TabIscrizioni.SuspendLayout()
		Me.CartellaIscrizioni.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.TabStampe.SuspendLayout()
		Me.CartellaStampe.SuspendLayout()
		CType(Me.udPodio, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.TabRicevute.SuspendLayout()
		Me.GroupRicevute.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		CType(Me.txtCentMarca, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtEuroMarca, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCent, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtEuro, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabSlave.SuspendLayout()
		Me.TabRete.SuspendLayout()
		Me.TabAggiornamenti.SuspendLayout()
		CType(Me.udRisultatiValidiGSS, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox3.SuspendLayout()
		CType(Me.udScoreTeamNumeroMinimo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabSalvataggio)
		Me.TabControl1.Controls.Add(Me.TabCrono)
		Me.TabControl1.Controls.Add(Me.TabIscrizioni)
		Me.TabControl1.Controls.Add(Me.TabStampe)
		Me.TabControl1.Controls.Add(Me.TabRicevute)
		Me.TabControl1.Controls.Add(Me.TabSlave)
		Me.TabControl1.Controls.Add(Me.TabRete)
		Me.TabControl1.Controls.Add(Me.TabAggiornamenti)
		Me.TabControl1.Location = New System.Drawing.Point(6, 4)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(459, 524)
		Me.TabControl1.TabIndex = 30
		'
		'TabSalvataggio
		'
		Me.TabSalvataggio.Controls.Add(Me.CartellaSalvataggio)
		Me.TabSalvataggio.Location = New System.Drawing.Point(4, 22)
		Me.TabSalvataggio.Name = "TabSalvataggio"
		Me.TabSalvataggio.Padding = New System.Windows.Forms.Padding(3)
		Me.TabSalvataggio.Size = New System.Drawing.Size(451, 498)
		Me.TabSalvataggio.TabIndex = 0
		Me.TabSalvataggio.Text = "Salvataggio"
		Me.TabSalvataggio.UseVisualStyleBackColor = True
		'
		'CartellaSalvataggio
		'
		Me.CartellaSalvataggio.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSalvataggio.Controls.Add(Me.chkApriUltimoFile)
		Me.CartellaSalvataggio.Controls.Add(Me.CartellaSalvataggio2)
		Me.CartellaSalvataggio.Controls.Add(Me.CartellaSalvataggio1)
		Me.CartellaSalvataggio.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CartellaSalvataggio.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSalvataggio.Location = New System.Drawing.Point(3, 3)
		Me.CartellaSalvataggio.Name = "CartellaSalvataggio"
		Me.CartellaSalvataggio.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSalvataggio.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSalvataggio.Size = New System.Drawing.Size(445, 492)
		Me.CartellaSalvataggio.TabIndex = 2
		Me.CartellaSalvataggio.TabStop = False
		'
		'chkApriUltimoFile
		'
		Me.chkApriUltimoFile.BackColor = System.Drawing.SystemColors.Control
		Me.chkApriUltimoFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkApriUltimoFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkApriUltimoFile.Location = New System.Drawing.Point(11, 111)
		Me.chkApriUltimoFile.Name = "chkApriUltimoFile"
		Me.chkApriUltimoFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkApriUltimoFile.Size = New System.Drawing.Size(302, 20)
		Me.chkApriUltimoFile.TabIndex = 39
		Me.chkApriUltimoFile.Text = "Alla partenza apri ultimo file"
		Me.chkApriUltimoFile.UseVisualStyleBackColor = False
		'
		'CartellaSalvataggio2
		'
		Me.CartellaSalvataggio2.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSalvataggio2.Controls.Add(Me.optBackup50)
		Me.CartellaSalvataggio2.Controls.Add(Me.optBackup20)
		Me.CartellaSalvataggio2.Controls.Add(Me.OptBackup10)
		Me.CartellaSalvataggio2.Controls.Add(Me.OptBackup5)
		Me.CartellaSalvataggio2.Controls.Add(Me.OptBackup2)
		Me.CartellaSalvataggio2.Controls.Add(Me.OptBackup1)
		Me.CartellaSalvataggio2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSalvataggio2.Location = New System.Drawing.Point(8, 165)
		Me.CartellaSalvataggio2.Name = "CartellaSalvataggio2"
		Me.CartellaSalvataggio2.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSalvataggio2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSalvataggio2.Size = New System.Drawing.Size(428, 48)
		Me.CartellaSalvataggio2.TabIndex = 7
		Me.CartellaSalvataggio2.TabStop = False
		Me.CartellaSalvataggio2.Text = "Livelli di Backup"
		'
		'optBackup50
		'
		Me.optBackup50.BackColor = System.Drawing.SystemColors.Control
		Me.optBackup50.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBackup50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBackup50.Location = New System.Drawing.Point(321, 16)
		Me.optBackup50.Name = "optBackup50"
		Me.optBackup50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBackup50.Size = New System.Drawing.Size(41, 21)
		Me.optBackup50.TabIndex = 13
		Me.optBackup50.TabStop = True
		Me.optBackup50.Text = "50"
		Me.optBackup50.UseVisualStyleBackColor = False
		'
		'optBackup20
		'
		Me.optBackup20.BackColor = System.Drawing.SystemColors.Control
		Me.optBackup20.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBackup20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBackup20.Location = New System.Drawing.Point(264, 16)
		Me.optBackup20.Name = "optBackup20"
		Me.optBackup20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBackup20.Size = New System.Drawing.Size(41, 21)
		Me.optBackup20.TabIndex = 12
		Me.optBackup20.TabStop = True
		Me.optBackup20.Text = "20"
		Me.optBackup20.UseVisualStyleBackColor = False
		'
		'OptBackup10
		'
		Me.OptBackup10.BackColor = System.Drawing.SystemColors.Control
		Me.OptBackup10.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptBackup10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptBackup10.Location = New System.Drawing.Point(207, 16)
		Me.OptBackup10.Name = "OptBackup10"
		Me.OptBackup10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptBackup10.Size = New System.Drawing.Size(41, 21)
		Me.OptBackup10.TabIndex = 11
		Me.OptBackup10.TabStop = True
		Me.OptBackup10.Text = "10"
		Me.OptBackup10.UseVisualStyleBackColor = False
		'
		'OptBackup5
		'
		Me.OptBackup5.BackColor = System.Drawing.SystemColors.Control
		Me.OptBackup5.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptBackup5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptBackup5.Location = New System.Drawing.Point(152, 16)
		Me.OptBackup5.Name = "OptBackup5"
		Me.OptBackup5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptBackup5.Size = New System.Drawing.Size(33, 21)
		Me.OptBackup5.TabIndex = 10
		Me.OptBackup5.TabStop = True
		Me.OptBackup5.Text = "5"
		Me.OptBackup5.UseVisualStyleBackColor = False
		'
		'OptBackup2
		'
		Me.OptBackup2.BackColor = System.Drawing.SystemColors.Control
		Me.OptBackup2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptBackup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptBackup2.Location = New System.Drawing.Point(95, 16)
		Me.OptBackup2.Name = "OptBackup2"
		Me.OptBackup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptBackup2.Size = New System.Drawing.Size(33, 21)
		Me.OptBackup2.TabIndex = 9
		Me.OptBackup2.TabStop = True
		Me.OptBackup2.Text = "2"
		Me.OptBackup2.UseVisualStyleBackColor = False
		'
		'OptBackup1
		'
		Me.OptBackup1.BackColor = System.Drawing.SystemColors.Control
		Me.OptBackup1.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptBackup1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptBackup1.Location = New System.Drawing.Point(48, 16)
		Me.OptBackup1.Name = "OptBackup1"
		Me.OptBackup1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptBackup1.Size = New System.Drawing.Size(41, 21)
		Me.OptBackup1.TabIndex = 8
		Me.OptBackup1.TabStop = True
		Me.OptBackup1.Text = "1"
		Me.OptBackup1.UseVisualStyleBackColor = False
		'
		'CartellaSalvataggio1
		'
		Me.CartellaSalvataggio1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSalvataggio1.Controls.Add(Me.chkNoZip)
		Me.CartellaSalvataggio1.Controls.Add(Me.udSalvataggioTempo)
		Me.CartellaSalvataggio1.Controls.Add(Me.OptTempo)
		Me.CartellaSalvataggio1.Controls.Add(Me.OptAuto)
		Me.CartellaSalvataggio1.Controls.Add(Me.OptManuale)
		Me.CartellaSalvataggio1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSalvataggio1.Location = New System.Drawing.Point(8, 16)
		Me.CartellaSalvataggio1.Name = "CartellaSalvataggio1"
		Me.CartellaSalvataggio1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSalvataggio1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSalvataggio1.Size = New System.Drawing.Size(428, 89)
		Me.CartellaSalvataggio1.TabIndex = 3
		Me.CartellaSalvataggio1.TabStop = False
		Me.CartellaSalvataggio1.Text = "Modalità"
		'
		'chkNoZip
		'
		Me.chkNoZip.AutoSize = True
		Me.chkNoZip.Location = New System.Drawing.Point(256, 17)
		Me.chkNoZip.Name = "chkNoZip"
		Me.chkNoZip.Size = New System.Drawing.Size(154, 17)
		Me.chkNoZip.TabIndex = 8
		Me.chkNoZip.Text = "Non comprimere file di gara"
		Me.chkNoZip.UseVisualStyleBackColor = True
		Me.chkNoZip.Visible = False
		'
		'udSalvataggioTempo
		'
		Me.udSalvataggioTempo.Location = New System.Drawing.Point(159, 63)
		Me.udSalvataggioTempo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udSalvataggioTempo.Name = "udSalvataggioTempo"
		Me.udSalvataggioTempo.Size = New System.Drawing.Size(45, 20)
		Me.udSalvataggioTempo.TabIndex = 7
		Me.udSalvataggioTempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udSalvataggioTempo.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'OptTempo
		'
		Me.OptTempo.BackColor = System.Drawing.SystemColors.Control
		Me.OptTempo.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptTempo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptTempo.Location = New System.Drawing.Point(40, 64)
		Me.OptTempo.Name = "OptTempo"
		Me.OptTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptTempo.Size = New System.Drawing.Size(97, 17)
		Me.OptTempo.TabIndex = 6
		Me.OptTempo.TabStop = True
		Me.OptTempo.Text = "A tempo (min)"
		Me.OptTempo.UseVisualStyleBackColor = False
		'
		'OptAuto
		'
		Me.OptAuto.BackColor = System.Drawing.SystemColors.Control
		Me.OptAuto.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptAuto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptAuto.Location = New System.Drawing.Point(40, 39)
		Me.OptAuto.Name = "OptAuto"
		Me.OptAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptAuto.Size = New System.Drawing.Size(217, 18)
		Me.OptAuto.TabIndex = 5
		Me.OptAuto.TabStop = True
		Me.OptAuto.Text = "Automatico"
		Me.OptAuto.UseVisualStyleBackColor = False
		'
		'OptManuale
		'
		Me.OptManuale.BackColor = System.Drawing.SystemColors.Control
		Me.OptManuale.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptManuale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptManuale.Location = New System.Drawing.Point(40, 16)
		Me.OptManuale.Name = "OptManuale"
		Me.OptManuale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptManuale.Size = New System.Drawing.Size(81, 17)
		Me.OptManuale.TabIndex = 4
		Me.OptManuale.TabStop = True
		Me.OptManuale.Text = "Manuale"
		Me.OptManuale.UseVisualStyleBackColor = False
		'
		'TabCrono
		'
		Me.TabCrono.Controls.Add(Me.CartellaCrono)
		Me.TabCrono.Location = New System.Drawing.Point(4, 22)
		Me.TabCrono.Name = "TabCrono"
		Me.TabCrono.Padding = New System.Windows.Forms.Padding(3)
		Me.TabCrono.Size = New System.Drawing.Size(451, 498)
		Me.TabCrono.TabIndex = 1
		Me.TabCrono.Text = "Crono"
		Me.TabCrono.UseVisualStyleBackColor = True
		'
		'CartellaCrono
		'
		Me.CartellaCrono.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaCrono.Controls.Add(Me.CmdImposta)
		Me.CartellaCrono.Controls.Add(Me.TxtPercorso)
		Me.CartellaCrono.Controls.Add(Me.Label1)
		Me.CartellaCrono.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CartellaCrono.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaCrono.Location = New System.Drawing.Point(3, 3)
		Me.CartellaCrono.Name = "CartellaCrono"
		Me.CartellaCrono.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaCrono.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaCrono.Size = New System.Drawing.Size(445, 492)
		Me.CartellaCrono.TabIndex = 3
		Me.CartellaCrono.TabStop = False
		'
		'CmdImposta
		'
		Me.CmdImposta.BackColor = System.Drawing.SystemColors.Control
		Me.CmdImposta.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdImposta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdImposta.Location = New System.Drawing.Point(312, 17)
		Me.CmdImposta.Name = "CmdImposta"
		Me.CmdImposta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdImposta.Size = New System.Drawing.Size(81, 25)
		Me.CmdImposta.TabIndex = 19
		Me.CmdImposta.Text = "&Imposta"
		Me.CmdImposta.UseVisualStyleBackColor = False
		'
		'TxtPercorso
		'
		Me.TxtPercorso.AcceptsReturn = True
		Me.TxtPercorso.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPercorso.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPercorso.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPercorso.Location = New System.Drawing.Point(11, 48)
		Me.TxtPercorso.MaxLength = 0
		Me.TxtPercorso.Name = "TxtPercorso"
		Me.TxtPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPercorso.Size = New System.Drawing.Size(382, 20)
		Me.TxtPercorso.TabIndex = 18
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 22)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(254, 23)
		Me.Label1.TabIndex = 17
		Me.Label1.Text = "Percorso file Crono per lettura automatica file"
		'
		'TabIscrizioni
		'
		Me.TabIscrizioni.Controls.Add(Me.CartellaIscrizioni)
		Me.TabIscrizioni.Location = New System.Drawing.Point(4, 22)
		Me.TabIscrizioni.Name = "TabIscrizioni"
		Me.TabIscrizioni.Size = New System.Drawing.Size(451, 498)
		Me.TabIscrizioni.TabIndex = 2
		Me.TabIscrizioni.Text = "Iscrizioni"
		Me.TabIscrizioni.UseVisualStyleBackColor = True
		'
		'CartellaIscrizioni
		'
		Me.CartellaIscrizioni.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaIscrizioni.Controls.Add(Me.chkAbilitaControlloCertificato)
		Me.CartellaIscrizioni.Controls.Add(Me.GroupBox4)
		Me.CartellaIscrizioni.Controls.Add(Me.chkAbilitaControlloCard)
		Me.CartellaIscrizioni.Controls.Add(Me.chkStampaEtichettaVerticale)
		Me.CartellaIscrizioni.Controls.Add(Me.chkAbilitaRFID)
		Me.CartellaIscrizioni.Controls.Add(Me.chkDescrizioniPuntiTer)
		Me.CartellaIscrizioni.Controls.Add(Me.chkStampaDirettaTer)
		Me.CartellaIscrizioni.Controls.Add(Me.txtIntestazioneTermica)
		Me.CartellaIscrizioni.Controls.Add(Me.Label18)
		Me.CartellaIscrizioni.Controls.Add(Me.Label17)
		Me.CartellaIscrizioni.Controls.Add(Me.cmbCampoIscrizioni)
		Me.CartellaIscrizioni.Controls.Add(Me.Label16)
		Me.CartellaIscrizioni.Controls.Add(Me.chkIscrizioneSceltaAuto)
		Me.CartellaIscrizioni.Controls.Add(Me.chkCotrolloEta)
		Me.CartellaIscrizioni.Controls.Add(Me.chkMVP)
		Me.CartellaIscrizioni.Controls.Add(Me.Label9)
		Me.CartellaIscrizioni.Controls.Add(Me.chkAutoCompletamento)
		Me.CartellaIscrizioni.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CartellaIscrizioni.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaIscrizioni.Location = New System.Drawing.Point(0, 0)
		Me.CartellaIscrizioni.Name = "CartellaIscrizioni"
		Me.CartellaIscrizioni.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaIscrizioni.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaIscrizioni.Size = New System.Drawing.Size(451, 498)
		Me.CartellaIscrizioni.TabIndex = 21
		Me.CartellaIscrizioni.TabStop = False
		'
		'chkAbilitaControlloCertificato
		'
		Me.chkAbilitaControlloCertificato.AutoSize = True
		Me.chkAbilitaControlloCertificato.Location = New System.Drawing.Point(35, 129)
		Me.chkAbilitaControlloCertificato.Name = "chkAbilitaControlloCertificato"
		Me.chkAbilitaControlloCertificato.Size = New System.Drawing.Size(183, 17)
		Me.chkAbilitaControlloCertificato.TabIndex = 35
		Me.chkAbilitaControlloCertificato.Text = "Abilita controllo certificato medico"
		Me.chkAbilitaControlloCertificato.UseVisualStyleBackColor = True
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.Label2)
		Me.GroupBox4.Controls.Add(Me.ChkTessera)
		Me.GroupBox4.Controls.Add(Me.ChkNazione)
		Me.GroupBox4.Controls.Add(Me.ChkNome)
		Me.GroupBox4.Controls.Add(Me.ChkCodiceSocieta)
		Me.GroupBox4.Controls.Add(Me.ChkSocieta)
		Me.GroupBox4.Controls.Add(Me.chkPercorso)
		Me.GroupBox4.Location = New System.Drawing.Point(403, 29)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(200, 103)
		Me.GroupBox4.TabIndex = 43
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Visible = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(230, 18)
		Me.Label2.TabIndex = 23
		Me.Label2.Text = "Campi Obbligatori nell'Inserimento Iscrizioni"
		'
		'ChkTessera
		'
		Me.ChkTessera.BackColor = System.Drawing.SystemColors.Control
		Me.ChkTessera.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkTessera.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkTessera.Location = New System.Drawing.Point(139, 37)
		Me.ChkTessera.Name = "ChkTessera"
		Me.ChkTessera.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkTessera.Size = New System.Drawing.Size(81, 17)
		Me.ChkTessera.TabIndex = 24
		Me.ChkTessera.Text = "Tessera"
		Me.ChkTessera.UseVisualStyleBackColor = False
		'
		'ChkNazione
		'
		Me.ChkNazione.BackColor = System.Drawing.SystemColors.Control
		Me.ChkNazione.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkNazione.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkNazione.Location = New System.Drawing.Point(20, 60)
		Me.ChkNazione.Name = "ChkNazione"
		Me.ChkNazione.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkNazione.Size = New System.Drawing.Size(81, 17)
		Me.ChkNazione.TabIndex = 25
		Me.ChkNazione.Text = "Nazione"
		Me.ChkNazione.UseVisualStyleBackColor = False
		'
		'ChkNome
		'
		Me.ChkNome.BackColor = System.Drawing.SystemColors.Control
		Me.ChkNome.Checked = True
		Me.ChkNome.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ChkNome.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkNome.Enabled = False
		Me.ChkNome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkNome.Location = New System.Drawing.Point(20, 37)
		Me.ChkNome.Name = "ChkNome"
		Me.ChkNome.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkNome.Size = New System.Drawing.Size(113, 17)
		Me.ChkNome.TabIndex = 26
		Me.ChkNome.Text = "Nome"
		Me.ChkNome.UseVisualStyleBackColor = False
		'
		'ChkCodiceSocieta
		'
		Me.ChkCodiceSocieta.BackColor = System.Drawing.SystemColors.Control
		Me.ChkCodiceSocieta.Checked = True
		Me.ChkCodiceSocieta.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ChkCodiceSocieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkCodiceSocieta.Enabled = False
		Me.ChkCodiceSocieta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkCodiceSocieta.Location = New System.Drawing.Point(139, 60)
		Me.ChkCodiceSocieta.Name = "ChkCodiceSocieta"
		Me.ChkCodiceSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkCodiceSocieta.Size = New System.Drawing.Size(113, 17)
		Me.ChkCodiceSocieta.TabIndex = 27
		Me.ChkCodiceSocieta.Text = "Codice Società"
		Me.ChkCodiceSocieta.UseVisualStyleBackColor = False
		'
		'ChkSocieta
		'
		Me.ChkSocieta.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSocieta.Checked = True
		Me.ChkSocieta.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ChkSocieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSocieta.Enabled = False
		Me.ChkSocieta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSocieta.Location = New System.Drawing.Point(20, 83)
		Me.ChkSocieta.Name = "ChkSocieta"
		Me.ChkSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSocieta.Size = New System.Drawing.Size(97, 17)
		Me.ChkSocieta.TabIndex = 28
		Me.ChkSocieta.Text = "Società"
		Me.ChkSocieta.UseVisualStyleBackColor = False
		'
		'chkPercorso
		'
		Me.chkPercorso.BackColor = System.Drawing.SystemColors.Control
		Me.chkPercorso.Checked = True
		Me.chkPercorso.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPercorso.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPercorso.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPercorso.Location = New System.Drawing.Point(139, 83)
		Me.chkPercorso.Name = "chkPercorso"
		Me.chkPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPercorso.Size = New System.Drawing.Size(97, 17)
		Me.chkPercorso.TabIndex = 29
		Me.chkPercorso.Text = "Percorso"
		Me.chkPercorso.UseVisualStyleBackColor = False
		'
		'chkAbilitaControlloCard
		'
		Me.chkAbilitaControlloCard.AutoSize = True
		Me.chkAbilitaControlloCard.Location = New System.Drawing.Point(35, 106)
		Me.chkAbilitaControlloCard.Name = "chkAbilitaControlloCard"
		Me.chkAbilitaControlloCard.Size = New System.Drawing.Size(169, 17)
		Me.chkAbilitaControlloCard.TabIndex = 34
		Me.chkAbilitaControlloCard.Text = "Abilita controllo numero CalleRo"
		Me.chkAbilitaControlloCard.UseVisualStyleBackColor = True
		'
		'chkStampaEtichettaVerticale
		'
		Me.chkStampaEtichettaVerticale.AutoSize = True
		Me.chkStampaEtichettaVerticale.Location = New System.Drawing.Point(34, 305)
		Me.chkStampaEtichettaVerticale.Name = "chkStampaEtichettaVerticale"
		Me.chkStampaEtichettaVerticale.Size = New System.Drawing.Size(149, 17)
		Me.chkStampaEtichettaVerticale.TabIndex = 42
		Me.chkStampaEtichettaVerticale.Text = "Stampa etichetta verticale"
		Me.chkStampaEtichettaVerticale.UseVisualStyleBackColor = True
		'
		'chkAbilitaRFID
		'
		Me.chkAbilitaRFID.AutoSize = True
		Me.chkAbilitaRFID.Location = New System.Drawing.Point(278, 106)
		Me.chkAbilitaRFID.Name = "chkAbilitaRFID"
		Me.chkAbilitaRFID.Size = New System.Drawing.Size(118, 17)
		Me.chkAbilitaRFID.TabIndex = 36
		Me.chkAbilitaRFID.Text = "Abilita Campo RFID"
		Me.chkAbilitaRFID.UseVisualStyleBackColor = True
		'
		'chkDescrizioniPuntiTer
		'
		Me.chkDescrizioniPuntiTer.AutoSize = True
		Me.chkDescrizioniPuntiTer.Location = New System.Drawing.Point(34, 282)
		Me.chkDescrizioniPuntiTer.Name = "chkDescrizioniPuntiTer"
		Me.chkDescrizioniPuntiTer.Size = New System.Drawing.Size(247, 17)
		Me.chkDescrizioniPuntiTer.TabIndex = 40
		Me.chkDescrizioniPuntiTer.Text = "Stampa descrizione punti su stampante termica"
		Me.chkDescrizioniPuntiTer.UseVisualStyleBackColor = True
		'
		'chkStampaDirettaTer
		'
		Me.chkStampaDirettaTer.AutoSize = True
		Me.chkStampaDirettaTer.Location = New System.Drawing.Point(34, 259)
		Me.chkStampaDirettaTer.Name = "chkStampaDirettaTer"
		Me.chkStampaDirettaTer.Size = New System.Drawing.Size(322, 17)
		Me.chkStampaDirettaTer.TabIndex = 39
		Me.chkStampaDirettaTer.Text = "Stampa termica diretta (chiede la stampante solo la prima volta)"
		Me.chkStampaDirettaTer.UseVisualStyleBackColor = True
		'
		'txtIntestazioneTermica
		'
		Me.txtIntestazioneTermica.Location = New System.Drawing.Point(198, 229)
		Me.txtIntestazioneTermica.Name = "txtIntestazioneTermica"
		Me.txtIntestazioneTermica.Size = New System.Drawing.Size(178, 20)
		Me.txtIntestazioneTermica.TabIndex = 38
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(31, 232)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(151, 13)
		Me.Label18.TabIndex = 37
		Me.Label18.Text = "Intestazione Ricevuta Termica"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(13, 205)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(84, 13)
		Me.Label17.TabIndex = 41
		Me.Label17.Text = "Opzioni Stampa:"
		'
		'cmbCampoIscrizioni
		'
		Me.cmbCampoIscrizioni.FormattingEnabled = True
		Me.cmbCampoIscrizioni.Location = New System.Drawing.Point(307, 177)
		Me.cmbCampoIscrizioni.Name = "cmbCampoIscrizioni"
		Me.cmbCampoIscrizioni.Size = New System.Drawing.Size(121, 21)
		Me.cmbCampoIscrizioni.TabIndex = 37
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Location = New System.Drawing.Point(14, 180)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(226, 13)
		Me.Label16.TabIndex = 34
		Me.Label16.Text = "Quando apri la finestra iscrizioni vai sul campo "
		'
		'chkIscrizioneSceltaAuto
		'
		Me.chkIscrizioneSceltaAuto.BackColor = System.Drawing.SystemColors.Control
		Me.chkIscrizioneSceltaAuto.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIscrizioneSceltaAuto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIscrizioneSceltaAuto.Location = New System.Drawing.Point(35, 82)
		Me.chkIscrizioneSceltaAuto.Name = "chkIscrizioneSceltaAuto"
		Me.chkIscrizioneSceltaAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIscrizioneSceltaAuto.Size = New System.Drawing.Size(267, 18)
		Me.chkIscrizioneSceltaAuto.TabIndex = 32
		Me.chkIscrizioneSceltaAuto.Text = "Abilita scelta automatica iscrizione categoria"
		Me.chkIscrizioneSceltaAuto.UseVisualStyleBackColor = False
		'
		'chkCotrolloEta
		'
		Me.chkCotrolloEta.BackColor = System.Drawing.SystemColors.Control
		Me.chkCotrolloEta.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCotrolloEta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCotrolloEta.Location = New System.Drawing.Point(35, 58)
		Me.chkCotrolloEta.Name = "chkCotrolloEta"
		Me.chkCotrolloEta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCotrolloEta.Size = New System.Drawing.Size(397, 18)
		Me.chkCotrolloEta.TabIndex = 31
		Me.chkCotrolloEta.Text = "Abilita controllo iscrizione (età e cat. agonistica)"
		Me.chkCotrolloEta.UseVisualStyleBackColor = False
		'
		'chkMVP
		'
		Me.chkMVP.AutoSize = True
		Me.chkMVP.Location = New System.Drawing.Point(6, 455)
		Me.chkMVP.Name = "chkMVP"
		Me.chkMVP.Size = New System.Drawing.Size(255, 17)
		Me.chkMVP.TabIndex = 33
		Me.chkMVP.Text = "Iscrizioni gratuita per i collaboratori Obterex! (MVP)"
		Me.chkMVP.UseVisualStyleBackColor = True
		Me.chkMVP.Visible = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(14, 13)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(230, 18)
		Me.Label9.TabIndex = 31
		Me.Label9.Text = "Opzioni:"
		'
		'chkAutoCompletamento
		'
		Me.chkAutoCompletamento.BackColor = System.Drawing.SystemColors.Control
		Me.chkAutoCompletamento.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAutoCompletamento.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAutoCompletamento.Location = New System.Drawing.Point(35, 34)
		Me.chkAutoCompletamento.Name = "chkAutoCompletamento"
		Me.chkAutoCompletamento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAutoCompletamento.Size = New System.Drawing.Size(267, 18)
		Me.chkAutoCompletamento.TabIndex = 30
		Me.chkAutoCompletamento.Text = "Abilita auto-completamento nome"
		Me.chkAutoCompletamento.UseVisualStyleBackColor = False
		'
		'TabStampe
		'
		Me.TabStampe.Controls.Add(Me.CartellaStampe)
		Me.TabStampe.Location = New System.Drawing.Point(4, 22)
		Me.TabStampe.Name = "TabStampe"
		Me.TabStampe.Size = New System.Drawing.Size(451, 498)
		Me.TabStampe.TabIndex = 3
		Me.TabStampe.Text = "Stampe"
		Me.TabStampe.UseVisualStyleBackColor = True
		'
		'CartellaStampe
		'
		Me.CartellaStampe.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaStampe.Controls.Add(Me.chkStampaUnicode)
		Me.CartellaStampe.Controls.Add(Me.chkStampeInvertiCognomeNome)
		Me.CartellaStampe.Controls.Add(Me.cmbOrdineStampeMinuti)
		Me.CartellaStampe.Controls.Add(Me.Label25)
		Me.CartellaStampe.Controls.Add(Me.chkStampaCard2Griglia)
		Me.CartellaStampe.Controls.Add(Me.cmbPettoraliStaffetta)
		Me.CartellaStampe.Controls.Add(Me.Label24)
		Me.CartellaStampe.Controls.Add(Me.chkStampaNazioneElencoSocieta)
		Me.CartellaStampe.Controls.Add(Me.chkStampaTotIscritti)
		Me.CartellaStampe.Controls.Add(Me.cmbStampaAnno)
		Me.CartellaStampe.Controls.Add(Me.Label20)
		Me.CartellaStampe.Controls.Add(Me.cmbOrdineGriglieSoc)
		Me.CartellaStampe.Controls.Add(Me.Label19)
		Me.CartellaStampe.Controls.Add(Me.chkStampaSoloIscrittiTutteLeGare)
		Me.CartellaStampe.Controls.Add(Me.chkStampaClassificaLudica)
		Me.CartellaStampe.Controls.Add(Me.cmbModStampaPartenza)
		Me.CartellaStampe.Controls.Add(Me.Label15)
		Me.CartellaStampe.Controls.Add(Me.chkStessoMinutoStessaPagina)
		Me.CartellaStampe.Controls.Add(Me.chkStampaDecimi)
		Me.CartellaStampe.Controls.Add(Me.chkStampaPuntiParzialiGSS)
		Me.CartellaStampe.Controls.Add(Me.chkStampaParzialiStaffette)
		Me.CartellaStampe.Controls.Add(Me.chkStampaFirmaSocieta)
		Me.CartellaStampe.Controls.Add(Me.chkNonStampareCatVuote)
		Me.CartellaStampe.Controls.Add(Me.chkStampaMinutiMancanti)
		Me.CartellaStampe.Controls.Add(Me.chkStampaPercorso)
		Me.CartellaStampe.Controls.Add(Me.udPodio)
		Me.CartellaStampe.Controls.Add(Me.Label8)
		Me.CartellaStampe.Controls.Add(Me.chkStampaDatiCategoria)
		Me.CartellaStampe.Controls.Add(Me.chkStampaBandiera)
		Me.CartellaStampe.Controls.Add(Me.GroupBox2)
		Me.CartellaStampe.Controls.Add(Me.chkAggiungiMarca)
		Me.CartellaStampe.Controls.Add(Me.chkStampaPunteggiGaraChiusa)
		Me.CartellaStampe.Controls.Add(Me.chkUnaCategoriaPagina)
		Me.CartellaStampe.Controls.Add(Me.Frame1)
		Me.CartellaStampe.Controls.Add(Me.ChkStampaGrigliaPDF)
		Me.CartellaStampe.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CartellaStampe.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaStampe.Location = New System.Drawing.Point(0, 0)
		Me.CartellaStampe.Name = "CartellaStampe"
		Me.CartellaStampe.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaStampe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaStampe.Size = New System.Drawing.Size(451, 498)
		Me.CartellaStampe.TabIndex = 30
		Me.CartellaStampe.TabStop = False
		'
		'chkStampeInvertiCognomeNome
		'
		Me.chkStampeInvertiCognomeNome.AutoSize = True
		Me.chkStampeInvertiCognomeNome.Location = New System.Drawing.Point(248, 16)
		Me.chkStampeInvertiCognomeNome.Name = "chkStampeInvertiCognomeNome"
		Me.chkStampeInvertiCognomeNome.Size = New System.Drawing.Size(195, 17)
		Me.chkStampeInvertiCognomeNome.TabIndex = 61
		Me.chkStampeInvertiCognomeNome.Text = "Inverti cognome/nome nelle stampe"
		Me.chkStampeInvertiCognomeNome.UseVisualStyleBackColor = True
		Me.chkStampeInvertiCognomeNome.Visible = False
		'
		'cmbOrdineStampeMinuti
		'
		Me.cmbOrdineStampeMinuti.FormattingEnabled = True
		Me.cmbOrdineStampeMinuti.Location = New System.Drawing.Point(248, 370)
		Me.cmbOrdineStampeMinuti.Name = "cmbOrdineStampeMinuti"
		Me.cmbOrdineStampeMinuti.Size = New System.Drawing.Size(199, 21)
		Me.cmbOrdineStampeMinuti.TabIndex = 51
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.Location = New System.Drawing.Point(15, 373)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(156, 13)
		Me.Label25.TabIndex = 63
		Me.Label25.Text = "Ordine stampa griglie per minuti:"
		'
		'chkStampaCard2Griglia
		'
		Me.chkStampaCard2Griglia.AutoSize = True
		Me.chkStampaCard2Griglia.Location = New System.Drawing.Point(248, 34)
		Me.chkStampaCard2Griglia.Name = "chkStampaCard2Griglia"
		Me.chkStampaCard2Griglia.Size = New System.Drawing.Size(125, 17)
		Me.chkStampaCard2Griglia.TabIndex = 62
		Me.chkStampaCard2Griglia.Text = "Stampa Card2 Griglia"
		Me.chkStampaCard2Griglia.UseVisualStyleBackColor = True
		Me.chkStampaCard2Griglia.Visible = False
		'
		'cmbPettoraliStaffetta
		'
		Me.cmbPettoraliStaffetta.FormattingEnabled = True
		Me.cmbPettoraliStaffetta.Location = New System.Drawing.Point(248, 445)
		Me.cmbPettoraliStaffetta.Name = "cmbPettoraliStaffetta"
		Me.cmbPettoraliStaffetta.Size = New System.Drawing.Size(199, 21)
		Me.cmbPettoraliStaffetta.TabIndex = 54
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Location = New System.Drawing.Point(15, 448)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(166, 13)
		Me.Label24.TabIndex = 60
		Me.Label24.Text = "Formato stampa pettorali staffetta:"
		'
		'chkStampaNazioneElencoSocieta
		'
		Me.chkStampaNazioneElencoSocieta.AutoSize = True
		Me.chkStampaNazioneElencoSocieta.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaNazioneElencoSocieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaNazioneElencoSocieta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaNazioneElencoSocieta.Location = New System.Drawing.Point(18, 322)
		Me.chkStampaNazioneElencoSocieta.Name = "chkStampaNazioneElencoSocieta"
		Me.chkStampaNazioneElencoSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaNazioneElencoSocieta.Size = New System.Drawing.Size(185, 17)
		Me.chkStampaNazioneElencoSocieta.TabIndex = 17
		Me.chkStampaNazioneElencoSocieta.Text = "Stampa nazione società nelle liste"
		Me.chkStampaNazioneElencoSocieta.UseVisualStyleBackColor = False
		'
		'chkStampaTotIscritti
		'
		Me.chkStampaTotIscritti.AutoSize = True
		Me.chkStampaTotIscritti.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaTotIscritti.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaTotIscritti.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaTotIscritti.Location = New System.Drawing.Point(18, 301)
		Me.chkStampaTotIscritti.Name = "chkStampaTotIscritti"
		Me.chkStampaTotIscritti.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaTotIscritti.Size = New System.Drawing.Size(240, 17)
		Me.chkStampaTotIscritti.TabIndex = 16
		Me.chkStampaTotIscritti.Text = "Stampa totale iscritti per categoria nelle griglie"
		Me.chkStampaTotIscritti.UseVisualStyleBackColor = False
		'
		'cmbStampaAnno
		'
		Me.cmbStampaAnno.FormattingEnabled = True
		Me.cmbStampaAnno.Location = New System.Drawing.Point(248, 420)
		Me.cmbStampaAnno.Name = "cmbStampaAnno"
		Me.cmbStampaAnno.Size = New System.Drawing.Size(199, 21)
		Me.cmbStampaAnno.TabIndex = 53
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(15, 423)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(118, 13)
		Me.Label20.TabIndex = 58
		Me.Label20.Text = "Stampa data di nascita:"
		'
		'cmbOrdineGriglieSoc
		'
		Me.cmbOrdineGriglieSoc.FormattingEnabled = True
		Me.cmbOrdineGriglieSoc.Location = New System.Drawing.Point(248, 395)
		Me.cmbOrdineGriglieSoc.Name = "cmbOrdineGriglieSoc"
		Me.cmbOrdineGriglieSoc.Size = New System.Drawing.Size(199, 21)
		Me.cmbOrdineGriglieSoc.TabIndex = 52
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(15, 398)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(145, 13)
		Me.Label19.TabIndex = 56
		Me.Label19.Text = "Ordine stampa griglie società:"
		'
		'chkStampaSoloIscrittiTutteLeGare
		'
		Me.chkStampaSoloIscrittiTutteLeGare.AutoSize = True
		Me.chkStampaSoloIscrittiTutteLeGare.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaSoloIscrittiTutteLeGare.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaSoloIscrittiTutteLeGare.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaSoloIscrittiTutteLeGare.Location = New System.Drawing.Point(18, 280)
		Me.chkStampaSoloIscrittiTutteLeGare.Name = "chkStampaSoloIscrittiTutteLeGare"
		Me.chkStampaSoloIscrittiTutteLeGare.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaSoloIscrittiTutteLeGare.Size = New System.Drawing.Size(278, 17)
		Me.chkStampaSoloIscrittiTutteLeGare.TabIndex = 15
		Me.chkStampaSoloIscrittiTutteLeGare.Text = "Classifica Multidays: Stampa solo iscritti a tutte le gare"
		Me.chkStampaSoloIscrittiTutteLeGare.UseVisualStyleBackColor = False
		'
		'chkStampaClassificaLudica
		'
		Me.chkStampaClassificaLudica.AutoSize = True
		Me.chkStampaClassificaLudica.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaClassificaLudica.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaClassificaLudica.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaClassificaLudica.Location = New System.Drawing.Point(18, 259)
		Me.chkStampaClassificaLudica.Name = "chkStampaClassificaLudica"
		Me.chkStampaClassificaLudica.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaClassificaLudica.Size = New System.Drawing.Size(227, 17)
		Me.chkStampaClassificaLudica.TabIndex = 14
		Me.chkStampaClassificaLudica.Text = "Stampa pagina classifica categorie ludiche"
		Me.chkStampaClassificaLudica.UseVisualStyleBackColor = False
		'
		'cmbModStampaPartenza
		'
		Me.cmbModStampaPartenza.FormattingEnabled = True
		Me.cmbModStampaPartenza.Location = New System.Drawing.Point(248, 346)
		Me.cmbModStampaPartenza.Name = "cmbModStampaPartenza"
		Me.cmbModStampaPartenza.Size = New System.Drawing.Size(199, 21)
		Me.cmbModStampaPartenza.TabIndex = 50
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(15, 349)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(164, 13)
		Me.Label15.TabIndex = 51
		Me.Label15.Text = "Modalità stampa griglie categorie:"
		'
		'chkStessoMinutoStessaPagina
		'
		Me.chkStessoMinutoStessaPagina.AutoSize = True
		Me.chkStessoMinutoStessaPagina.BackColor = System.Drawing.SystemColors.Control
		Me.chkStessoMinutoStessaPagina.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStessoMinutoStessaPagina.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStessoMinutoStessaPagina.Location = New System.Drawing.Point(18, 126)
		Me.chkStessoMinutoStessaPagina.Name = "chkStessoMinutoStessaPagina"
		Me.chkStessoMinutoStessaPagina.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStessoMinutoStessaPagina.Size = New System.Drawing.Size(376, 17)
		Me.chkStessoMinutoStessaPagina.TabIndex = 7
		Me.chkStessoMinutoStessaPagina.Text = "Griglie per Minuti: Stampa gli atleti con lo stesso minuto nella stessa pagina"
		Me.chkStessoMinutoStessaPagina.UseVisualStyleBackColor = False
		'
		'chkStampaDecimi
		'
		Me.chkStampaDecimi.AutoSize = True
		Me.chkStampaDecimi.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaDecimi.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaDecimi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaDecimi.Location = New System.Drawing.Point(18, 240)
		Me.chkStampaDecimi.Name = "chkStampaDecimi"
		Me.chkStampaDecimi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaDecimi.Size = New System.Drawing.Size(227, 17)
		Me.chkStampaDecimi.TabIndex = 13
		Me.chkStampaDecimi.Text = "Stampa decimi di secondo nelle classifiche"
		Me.chkStampaDecimi.UseVisualStyleBackColor = False
		'
		'chkStampaPuntiParzialiGSS
		'
		Me.chkStampaPuntiParzialiGSS.AutoSize = True
		Me.chkStampaPuntiParzialiGSS.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaPuntiParzialiGSS.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaPuntiParzialiGSS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaPuntiParzialiGSS.Location = New System.Drawing.Point(18, 221)
		Me.chkStampaPuntiParzialiGSS.Name = "chkStampaPuntiParzialiGSS"
		Me.chkStampaPuntiParzialiGSS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaPuntiParzialiGSS.Size = New System.Drawing.Size(386, 17)
		Me.chkStampaPuntiParzialiGSS.TabIndex = 12
		Me.chkStampaPuntiParzialiGSS.Text = "Stampa punti al posto delle posizioni nei parziali di società (CS - Camp. Stud.)"
		Me.chkStampaPuntiParzialiGSS.UseVisualStyleBackColor = False
		'
		'chkStampaParzialiStaffette
		'
		Me.chkStampaParzialiStaffette.AutoSize = True
		Me.chkStampaParzialiStaffette.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaParzialiStaffette.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaParzialiStaffette.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaParzialiStaffette.Location = New System.Drawing.Point(18, 202)
		Me.chkStampaParzialiStaffette.Name = "chkStampaParzialiStaffette"
		Me.chkStampaParzialiStaffette.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaParzialiStaffette.Size = New System.Drawing.Size(215, 17)
		Me.chkStampaParzialiStaffette.TabIndex = 11
		Me.chkStampaParzialiStaffette.Text = "Stampa parziali nelle classifiche staffette"
		Me.chkStampaParzialiStaffette.UseVisualStyleBackColor = False
		'
		'chkStampaFirmaSocieta
		'
		Me.chkStampaFirmaSocieta.AutoSize = True
		Me.chkStampaFirmaSocieta.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaFirmaSocieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaFirmaSocieta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaFirmaSocieta.Location = New System.Drawing.Point(18, 183)
		Me.chkStampaFirmaSocieta.Name = "chkStampaFirmaSocieta"
		Me.chkStampaFirmaSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaFirmaSocieta.Size = New System.Drawing.Size(230, 17)
		Me.chkStampaFirmaSocieta.TabIndex = 10
		Me.chkStampaFirmaSocieta.Text = "Stampa spazio firma nelle griglie per società"
		Me.chkStampaFirmaSocieta.UseVisualStyleBackColor = False
		'
		'chkNonStampareCatVuote
		'
		Me.chkNonStampareCatVuote.AutoSize = True
		Me.chkNonStampareCatVuote.BackColor = System.Drawing.SystemColors.Control
		Me.chkNonStampareCatVuote.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNonStampareCatVuote.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNonStampareCatVuote.Location = New System.Drawing.Point(18, 164)
		Me.chkNonStampareCatVuote.Name = "chkNonStampareCatVuote"
		Me.chkNonStampareCatVuote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNonStampareCatVuote.Size = New System.Drawing.Size(174, 17)
		Me.chkNonStampareCatVuote.TabIndex = 9
		Me.chkNonStampareCatVuote.Text = "Non stampare classifiche vuote"
		Me.chkNonStampareCatVuote.UseVisualStyleBackColor = False
		'
		'chkStampaMinutiMancanti
		'
		Me.chkStampaMinutiMancanti.AutoSize = True
		Me.chkStampaMinutiMancanti.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaMinutiMancanti.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaMinutiMancanti.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaMinutiMancanti.Location = New System.Drawing.Point(18, 107)
		Me.chkStampaMinutiMancanti.Name = "chkStampaMinutiMancanti"
		Me.chkStampaMinutiMancanti.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaMinutiMancanti.Size = New System.Drawing.Size(222, 17)
		Me.chkStampaMinutiMancanti.TabIndex = 6
		Me.chkStampaMinutiMancanti.Text = "Griglie per Minuti: Stampa minuti mancanti"
		Me.chkStampaMinutiMancanti.UseVisualStyleBackColor = False
		'
		'chkStampaPercorso
		'
		Me.chkStampaPercorso.AutoSize = True
		Me.chkStampaPercorso.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaPercorso.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaPercorso.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaPercorso.Location = New System.Drawing.Point(18, 145)
		Me.chkStampaPercorso.Name = "chkStampaPercorso"
		Me.chkStampaPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaPercorso.Size = New System.Drawing.Size(320, 17)
		Me.chkStampaPercorso.TabIndex = 8
		Me.chkStampaPercorso.Text = "One man relay: Stampa percorso (Etichette, Classifiche, ecc...)"
		Me.chkStampaPercorso.UseVisualStyleBackColor = False
		'
		'udPodio
		'
		Me.udPodio.Location = New System.Drawing.Point(248, 471)
		Me.udPodio.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
		Me.udPodio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udPodio.Name = "udPodio"
		Me.udPodio.Size = New System.Drawing.Size(45, 20)
		Me.udPodio.TabIndex = 55
		Me.udPodio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udPodio.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(15, 473)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(186, 13)
		Me.Label8.TabIndex = 45
		Me.Label8.Text = "Stampa Podi: stampa fino a posizione:"
		'
		'chkStampaDatiCategoria
		'
		Me.chkStampaDatiCategoria.AutoSize = True
		Me.chkStampaDatiCategoria.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaDatiCategoria.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaDatiCategoria.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaDatiCategoria.Location = New System.Drawing.Point(18, 89)
		Me.chkStampaDatiCategoria.Name = "chkStampaDatiCategoria"
		Me.chkStampaDatiCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaDatiCategoria.Size = New System.Drawing.Size(259, 17)
		Me.chkStampaDatiCategoria.TabIndex = 5
		Me.chkStampaDatiCategoria.Text = "Stampa dati categoria (lunghezza, dislivello, kmsf)"
		Me.chkStampaDatiCategoria.UseVisualStyleBackColor = False
		'
		'chkStampaBandiera
		'
		Me.chkStampaBandiera.AutoSize = True
		Me.chkStampaBandiera.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaBandiera.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaBandiera.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaBandiera.Location = New System.Drawing.Point(18, 71)
		Me.chkStampaBandiera.Name = "chkStampaBandiera"
		Me.chkStampaBandiera.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaBandiera.Size = New System.Drawing.Size(146, 17)
		Me.chkStampaBandiera.TabIndex = 4
		Me.chkStampaBandiera.Text = "Stampa bandiera nazione"
		Me.chkStampaBandiera.UseVisualStyleBackColor = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.optStampaDataCompleta)
		Me.GroupBox2.Controls.Add(Me.optStampaDataSoloAnno)
		Me.GroupBox2.Location = New System.Drawing.Point(382, 212)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(268, 37)
		Me.GroupBox2.TabIndex = 54
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Stampa data di nascita"
		Me.GroupBox2.Visible = False
		'
		'optStampaDataCompleta
		'
		Me.optStampaDataCompleta.AutoSize = True
		Me.optStampaDataCompleta.Location = New System.Drawing.Point(125, 16)
		Me.optStampaDataCompleta.Name = "optStampaDataCompleta"
		Me.optStampaDataCompleta.Size = New System.Drawing.Size(94, 17)
		Me.optStampaDataCompleta.TabIndex = 18
		Me.optStampaDataCompleta.TabStop = True
		Me.optStampaDataCompleta.Text = "Data completa"
		Me.optStampaDataCompleta.UseVisualStyleBackColor = True
		'
		'optStampaDataSoloAnno
		'
		Me.optStampaDataSoloAnno.AutoSize = True
		Me.optStampaDataSoloAnno.Location = New System.Drawing.Point(13, 16)
		Me.optStampaDataSoloAnno.Name = "optStampaDataSoloAnno"
		Me.optStampaDataSoloAnno.Size = New System.Drawing.Size(73, 17)
		Me.optStampaDataSoloAnno.TabIndex = 17
		Me.optStampaDataSoloAnno.TabStop = True
		Me.optStampaDataSoloAnno.Text = "Solo anno"
		Me.optStampaDataSoloAnno.UseVisualStyleBackColor = True
		'
		'chkAggiungiMarca
		'
		Me.chkAggiungiMarca.AutoSize = True
		Me.chkAggiungiMarca.Location = New System.Drawing.Point(395, 71)
		Me.chkAggiungiMarca.Name = "chkAggiungiMarca"
		Me.chkAggiungiMarca.Size = New System.Drawing.Size(234, 17)
		Me.chkAggiungiMarca.TabIndex = 30
		Me.chkAggiungiMarca.Text = "Aggiungi quota della marca da bollo al totale"
		Me.chkAggiungiMarca.UseVisualStyleBackColor = True
		Me.chkAggiungiMarca.Visible = False
		'
		'chkStampaPunteggiGaraChiusa
		'
		Me.chkStampaPunteggiGaraChiusa.AutoSize = True
		Me.chkStampaPunteggiGaraChiusa.BackColor = System.Drawing.SystemColors.Control
		Me.chkStampaPunteggiGaraChiusa.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStampaPunteggiGaraChiusa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStampaPunteggiGaraChiusa.Location = New System.Drawing.Point(18, 52)
		Me.chkStampaPunteggiGaraChiusa.Name = "chkStampaPunteggiGaraChiusa"
		Me.chkStampaPunteggiGaraChiusa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStampaPunteggiGaraChiusa.Size = New System.Drawing.Size(195, 17)
		Me.chkStampaPunteggiGaraChiusa.TabIndex = 3
		Me.chkStampaPunteggiGaraChiusa.Text = "Stampa punteggi solo a gara chiusa"
		Me.chkStampaPunteggiGaraChiusa.UseVisualStyleBackColor = False
		'
		'chkUnaCategoriaPagina
		'
		Me.chkUnaCategoriaPagina.AutoSize = True
		Me.chkUnaCategoriaPagina.BackColor = System.Drawing.SystemColors.Control
		Me.chkUnaCategoriaPagina.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUnaCategoriaPagina.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUnaCategoriaPagina.Location = New System.Drawing.Point(18, 34)
		Me.chkUnaCategoriaPagina.Name = "chkUnaCategoriaPagina"
		Me.chkUnaCategoriaPagina.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUnaCategoriaPagina.Size = New System.Drawing.Size(222, 17)
		Me.chkUnaCategoriaPagina.TabIndex = 2
		Me.chkUnaCategoriaPagina.Text = "Stampa una categoria/società per pagina"
		Me.chkUnaCategoriaPagina.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.OptStampaPDF)
		Me.Frame1.Controls.Add(Me.OptStampaOLD)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(395, 91)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(225, 65)
		Me.Frame1.TabIndex = 36
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Modalità Stampa"
		Me.Frame1.Visible = False
		'
		'OptStampaPDF
		'
		Me.OptStampaPDF.BackColor = System.Drawing.SystemColors.Control
		Me.OptStampaPDF.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptStampaPDF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptStampaPDF.Location = New System.Drawing.Point(8, 16)
		Me.OptStampaPDF.Name = "OptStampaPDF"
		Me.OptStampaPDF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptStampaPDF.Size = New System.Drawing.Size(209, 22)
		Me.OptStampaPDF.TabIndex = 32
		Me.OptStampaPDF.TabStop = True
		Me.OptStampaPDF.Text = "Stampa tramite PDF"
		Me.OptStampaPDF.UseVisualStyleBackColor = False
		'
		'OptStampaOLD
		'
		Me.OptStampaOLD.BackColor = System.Drawing.SystemColors.Control
		Me.OptStampaOLD.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptStampaOLD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptStampaOLD.Location = New System.Drawing.Point(8, 35)
		Me.OptStampaOLD.Name = "OptStampaOLD"
		Me.OptStampaOLD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptStampaOLD.Size = New System.Drawing.Size(209, 20)
		Me.OptStampaOLD.TabIndex = 33
		Me.OptStampaOLD.TabStop = True
		Me.OptStampaOLD.Text = "Usa stampa diretta (vecchio formato)"
		Me.OptStampaOLD.UseVisualStyleBackColor = False
		'
		'ChkStampaGrigliaPDF
		'
		Me.ChkStampaGrigliaPDF.AutoSize = True
		Me.ChkStampaGrigliaPDF.BackColor = System.Drawing.SystemColors.Control
		Me.ChkStampaGrigliaPDF.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkStampaGrigliaPDF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkStampaGrigliaPDF.Location = New System.Drawing.Point(18, 16)
		Me.ChkStampaGrigliaPDF.Name = "ChkStampaGrigliaPDF"
		Me.ChkStampaGrigliaPDF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkStampaGrigliaPDF.Size = New System.Drawing.Size(135, 17)
		Me.ChkStampaGrigliaPDF.TabIndex = 1
		Me.ChkStampaGrigliaPDF.Text = "Crea griglia nei file PDF"
		Me.ChkStampaGrigliaPDF.UseVisualStyleBackColor = False
		'
		'TabRicevute
		'
		Me.TabRicevute.Controls.Add(Me.GroupRicevute)
		Me.TabRicevute.Location = New System.Drawing.Point(4, 22)
		Me.TabRicevute.Name = "TabRicevute"
		Me.TabRicevute.Padding = New System.Windows.Forms.Padding(3)
		Me.TabRicevute.Size = New System.Drawing.Size(451, 498)
		Me.TabRicevute.TabIndex = 6
		Me.TabRicevute.Text = "Ricevute"
		Me.TabRicevute.UseVisualStyleBackColor = True
		'
		'GroupRicevute
		'
		Me.GroupRicevute.Controls.Add(Me.chkFirmaPersonalizzataRicevuta)
		Me.GroupRicevute.Controls.Add(Me.chkEsenteDaBollo)
		Me.GroupRicevute.Controls.Add(Me.Label21)
		Me.GroupRicevute.Controls.Add(Me.txtTestoPersonalizzatoRicevuta)
		Me.GroupRicevute.Controls.Add(Me.GroupBox1)
		Me.GroupRicevute.Controls.Add(Me.chkRicevutaPersonalizzata)
		Me.GroupRicevute.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupRicevute.Location = New System.Drawing.Point(3, 3)
		Me.GroupRicevute.Name = "GroupRicevute"
		Me.GroupRicevute.Size = New System.Drawing.Size(445, 492)
		Me.GroupRicevute.TabIndex = 0
		Me.GroupRicevute.TabStop = False
		'
		'chkFirmaPersonalizzataRicevuta
		'
		Me.chkFirmaPersonalizzataRicevuta.AutoSize = True
		Me.chkFirmaPersonalizzataRicevuta.BackColor = System.Drawing.Color.Transparent
		Me.chkFirmaPersonalizzataRicevuta.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkFirmaPersonalizzataRicevuta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFirmaPersonalizzataRicevuta.Location = New System.Drawing.Point(27, 42)
		Me.chkFirmaPersonalizzataRicevuta.Name = "chkFirmaPersonalizzataRicevuta"
		Me.chkFirmaPersonalizzataRicevuta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkFirmaPersonalizzataRicevuta.Size = New System.Drawing.Size(162, 17)
		Me.chkFirmaPersonalizzataRicevuta.TabIndex = 12
		Me.chkFirmaPersonalizzataRicevuta.Text = "Firma personalizzata ricevuta"
		Me.chkFirmaPersonalizzataRicevuta.UseVisualStyleBackColor = False
		'
		'chkEsenteDaBollo
		'
		Me.chkEsenteDaBollo.AutoSize = True
		Me.chkEsenteDaBollo.Location = New System.Drawing.Point(27, 151)
		Me.chkEsenteDaBollo.Name = "chkEsenteDaBollo"
		Me.chkEsenteDaBollo.Size = New System.Drawing.Size(178, 17)
		Me.chkEsenteDaBollo.TabIndex = 16
		Me.chkEsenteDaBollo.Text = "Stampa dicitura 'esente da bollo'"
		Me.chkEsenteDaBollo.UseVisualStyleBackColor = True
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(14, 184)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(192, 13)
		Me.Label21.TabIndex = 15
		Me.Label21.Text = "Testo Personalizzato ricevuta (IBAN,...)"
		'
		'txtTestoPersonalizzatoRicevuta
		'
		Me.txtTestoPersonalizzatoRicevuta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtTestoPersonalizzatoRicevuta.Location = New System.Drawing.Point(14, 200)
		Me.txtTestoPersonalizzatoRicevuta.Multiline = True
		Me.txtTestoPersonalizzatoRicevuta.Name = "txtTestoPersonalizzatoRicevuta"
		Me.txtTestoPersonalizzatoRicevuta.Size = New System.Drawing.Size(410, 65)
		Me.txtTestoPersonalizzatoRicevuta.TabIndex = 14
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.txtCentMarca)
		Me.GroupBox1.Controls.Add(Me.txtEuroMarca)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.txtCent)
		Me.GroupBox1.Controls.Add(Me.txtEuro)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.chkStampaMarcaDaBollo)
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Location = New System.Drawing.Point(17, 74)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(309, 71)
		Me.GroupBox1.TabIndex = 13
		Me.GroupBox1.TabStop = False
		'
		'txtCentMarca
		'
		Me.txtCentMarca.Location = New System.Drawing.Point(246, 44)
		Me.txtCentMarca.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
		Me.txtCentMarca.Name = "txtCentMarca"
		Me.txtCentMarca.Size = New System.Drawing.Size(40, 20)
		Me.txtCentMarca.TabIndex = 15
		Me.txtCentMarca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtEuroMarca
		'
		Me.txtEuroMarca.Location = New System.Drawing.Point(197, 44)
		Me.txtEuroMarca.Name = "txtEuroMarca"
		Me.txtEuroMarca.Size = New System.Drawing.Size(43, 20)
		Me.txtEuroMarca.TabIndex = 14
		Me.txtEuroMarca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(10, 44)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(114, 13)
		Me.Label6.TabIndex = 26
		Me.Label6.Text = "Quota marca da bollo: "
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(236, 44)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(14, 20)
		Me.Label7.TabIndex = 29
		Me.Label7.Text = ","
		'
		'txtCent
		'
		Me.txtCent.Location = New System.Drawing.Point(246, 18)
		Me.txtCent.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
		Me.txtCent.Name = "txtCent"
		Me.txtCent.Size = New System.Drawing.Size(40, 20)
		Me.txtCent.TabIndex = 13
		Me.txtCent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtEuro
		'
		Me.txtEuro.Location = New System.Drawing.Point(186, 18)
		Me.txtEuro.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
		Me.txtEuro.Name = "txtEuro"
		Me.txtEuro.Size = New System.Drawing.Size(54, 20)
		Me.txtEuro.TabIndex = 12
		Me.txtEuro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(10, 20)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(128, 13)
		Me.Label4.TabIndex = 1
		Me.Label4.Text = "Stampa se supera quota: "
		'
		'chkStampaMarcaDaBollo
		'
		Me.chkStampaMarcaDaBollo.AutoSize = True
		Me.chkStampaMarcaDaBollo.Location = New System.Drawing.Point(10, 0)
		Me.chkStampaMarcaDaBollo.Name = "chkStampaMarcaDaBollo"
		Me.chkStampaMarcaDaBollo.Size = New System.Drawing.Size(199, 17)
		Me.chkStampaMarcaDaBollo.TabIndex = 13
		Me.chkStampaMarcaDaBollo.Text = "Stampa marca da bollo sulle ricevute"
		Me.chkStampaMarcaDaBollo.UseVisualStyleBackColor = True
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(236, 20)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(14, 20)
		Me.Label5.TabIndex = 25
		Me.Label5.Text = ","
		'
		'chkRicevutaPersonalizzata
		'
		Me.chkRicevutaPersonalizzata.AutoSize = True
		Me.chkRicevutaPersonalizzata.BackColor = System.Drawing.Color.Transparent
		Me.chkRicevutaPersonalizzata.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRicevutaPersonalizzata.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRicevutaPersonalizzata.Location = New System.Drawing.Point(27, 19)
		Me.chkRicevutaPersonalizzata.Name = "chkRicevutaPersonalizzata"
		Me.chkRicevutaPersonalizzata.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkRicevutaPersonalizzata.Size = New System.Drawing.Size(194, 17)
		Me.chkRicevutaPersonalizzata.TabIndex = 11
		Me.chkRicevutaPersonalizzata.Text = "Intestazione personalizzata ricevuta"
		Me.chkRicevutaPersonalizzata.UseVisualStyleBackColor = False
		'
		'TabSlave
		'
		Me.TabSlave.Controls.Add(Me.Label3)
		Me.TabSlave.Controls.Add(Me.optSlaveAuto)
		Me.TabSlave.Controls.Add(Me.optSlaveManuale)
		Me.TabSlave.Location = New System.Drawing.Point(4, 22)
		Me.TabSlave.Name = "TabSlave"
		Me.TabSlave.Size = New System.Drawing.Size(451, 498)
		Me.TabSlave.TabIndex = 4
		Me.TabSlave.Text = "Mod. Slave"
		Me.TabSlave.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(49, 47)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(221, 13)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Tipo di sincronizzazione file in modalità Slave:"
		'
		'optSlaveAuto
		'
		Me.optSlaveAuto.AutoSize = True
		Me.optSlaveAuto.Location = New System.Drawing.Point(82, 126)
		Me.optSlaveAuto.Name = "optSlaveAuto"
		Me.optSlaveAuto.Size = New System.Drawing.Size(177, 17)
		Me.optSlaveAuto.TabIndex = 1
		Me.optSlaveAuto.TabStop = True
		Me.optSlaveAuto.Text = "Automatica prima di ogni stampa"
		Me.optSlaveAuto.UseVisualStyleBackColor = True
		'
		'optSlaveManuale
		'
		Me.optSlaveManuale.AutoSize = True
		Me.optSlaveManuale.Location = New System.Drawing.Point(85, 90)
		Me.optSlaveManuale.Name = "optSlaveManuale"
		Me.optSlaveManuale.Size = New System.Drawing.Size(147, 17)
		Me.optSlaveManuale.TabIndex = 0
		Me.optSlaveManuale.TabStop = True
		Me.optSlaveManuale.Text = "Manuale (Bottone toolbar)"
		Me.optSlaveManuale.UseVisualStyleBackColor = True
		'
		'TabRete
		'
		Me.TabRete.Controls.Add(Me.lblRiavvia)
		Me.TabRete.Controls.Add(Me.lblEsempio)
		Me.TabRete.Controls.Add(Me.txtPortaTcpipServer)
		Me.TabRete.Controls.Add(Me.lblPortaTcpipServer)
		Me.TabRete.Controls.Add(Me.chkAbilitaTcpIpServer)
		Me.TabRete.Controls.Add(Me.txtPortaWebServer)
		Me.TabRete.Controls.Add(Me.Label13)
		Me.TabRete.Controls.Add(Me.chkAbilitaWebServer)
		Me.TabRete.Location = New System.Drawing.Point(4, 22)
		Me.TabRete.Name = "TabRete"
		Me.TabRete.Size = New System.Drawing.Size(451, 498)
		Me.TabRete.TabIndex = 7
		Me.TabRete.Text = "Rete"
		Me.TabRete.UseVisualStyleBackColor = True
		'
		'lblRiavvia
		'
		Me.lblRiavvia.AutoSize = True
		Me.lblRiavvia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRiavvia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblRiavvia.Location = New System.Drawing.Point(16, 8)
		Me.lblRiavvia.Name = "lblRiavvia"
		Me.lblRiavvia.Size = New System.Drawing.Size(360, 16)
		Me.lblRiavvia.TabIndex = 8
		Me.lblRiavvia.Text = "* Per applicare le modifiche riavviare il programma"
		Me.lblRiavvia.Visible = False
		'
		'lblEsempio
		'
		Me.lblEsempio.AutoSize = True
		Me.lblEsempio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEsempio.Location = New System.Drawing.Point(31, 82)
		Me.lblEsempio.Name = "lblEsempio"
		Me.lblEsempio.Size = New System.Drawing.Size(173, 13)
		Me.lblEsempio.TabIndex = 7
		Me.lblEsempio.Text = "Esempio: http://192.168.0.1:8080/"
		'
		'txtPortaTcpipServer
		'
		Me.txtPortaTcpipServer.Location = New System.Drawing.Point(185, 135)
		Me.txtPortaTcpipServer.Name = "txtPortaTcpipServer"
		Me.txtPortaTcpipServer.Size = New System.Drawing.Size(59, 20)
		Me.txtPortaTcpipServer.TabIndex = 6
		Me.txtPortaTcpipServer.Visible = False
		'
		'lblPortaTcpipServer
		'
		Me.lblPortaTcpipServer.AutoSize = True
		Me.lblPortaTcpipServer.Location = New System.Drawing.Point(70, 138)
		Me.lblPortaTcpipServer.Name = "lblPortaTcpipServer"
		Me.lblPortaTcpipServer.Size = New System.Drawing.Size(101, 13)
		Me.lblPortaTcpipServer.TabIndex = 5
		Me.lblPortaTcpipServer.Text = "Porta Tcp/ip Server"
		Me.lblPortaTcpipServer.Visible = False
		'
		'chkAbilitaTcpIpServer
		'
		Me.chkAbilitaTcpIpServer.AutoSize = True
		Me.chkAbilitaTcpIpServer.Location = New System.Drawing.Point(45, 114)
		Me.chkAbilitaTcpIpServer.Name = "chkAbilitaTcpIpServer"
		Me.chkAbilitaTcpIpServer.Size = New System.Drawing.Size(123, 17)
		Me.chkAbilitaTcpIpServer.TabIndex = 4
		Me.chkAbilitaTcpIpServer.Text = "Abilita Tcp/ip Server"
		Me.chkAbilitaTcpIpServer.UseVisualStyleBackColor = True
		Me.chkAbilitaTcpIpServer.Visible = False
		'
		'txtPortaWebServer
		'
		Me.txtPortaWebServer.Location = New System.Drawing.Point(185, 50)
		Me.txtPortaWebServer.Name = "txtPortaWebServer"
		Me.txtPortaWebServer.Size = New System.Drawing.Size(59, 20)
		Me.txtPortaWebServer.TabIndex = 3
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(70, 53)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(92, 13)
		Me.Label13.TabIndex = 2
		Me.Label13.Text = "Porta Web Server"
		'
		'chkAbilitaWebServer
		'
		Me.chkAbilitaWebServer.AutoSize = True
		Me.chkAbilitaWebServer.Location = New System.Drawing.Point(45, 29)
		Me.chkAbilitaWebServer.Name = "chkAbilitaWebServer"
		Me.chkAbilitaWebServer.Size = New System.Drawing.Size(111, 17)
		Me.chkAbilitaWebServer.TabIndex = 1
		Me.chkAbilitaWebServer.Text = "Abilita WebServer"
		Me.chkAbilitaWebServer.UseVisualStyleBackColor = True
		'
		'TabAggiornamenti
		'
		Me.TabAggiornamenti.Controls.Add(Me.chkSJCrono)
		Me.TabAggiornamenti.Controls.Add(Me.chkAutoMargeCard)
		Me.TabAggiornamenti.Controls.Add(Me.udRisultatiValidiGSS)
		Me.TabAggiornamenti.Controls.Add(Me.chkClassificaStaffettaLancio)
		Me.TabAggiornamenti.Controls.Add(Me.chkTrailControlloSequenza)
		Me.TabAggiornamenti.Controls.Add(Me.chkAvvisoSpeakerMD)
		Me.TabAggiornamenti.Controls.Add(Me.chkPreoAttribuisciPunti)
		Me.TabAggiornamenti.Controls.Add(Me.Label23)
		Me.TabAggiornamenti.Controls.Add(Me.cmbModifcaNomiSocieta)
		Me.TabAggiornamenti.Controls.Add(Me.GroupBox3)
		Me.TabAggiornamenti.Controls.Add(Me.chkEscludiSJ)
		Me.TabAggiornamenti.Controls.Add(Me.chkScaricaBeta)
		Me.TabAggiornamenti.Controls.Add(Me.chkMostraPercorsoCompleto)
		Me.TabAggiornamenti.Controls.Add(Me.chkRicaricaCalleRo)
		Me.TabAggiornamenti.Controls.Add(Me.chkMostraAvvertimenti)
		Me.TabAggiornamenti.Controls.Add(Me.Label12)
		Me.TabAggiornamenti.Controls.Add(Me.Label11)
		Me.TabAggiornamenti.Controls.Add(Me.Label10)
		Me.TabAggiornamenti.Controls.Add(Me.ChkAutoOpenFile)
		Me.TabAggiornamenti.Controls.Add(Me.chkDaControllare)
		Me.TabAggiornamenti.Controls.Add(Me.chkEliminaSpaziLiberi)
		Me.TabAggiornamenti.Controls.Add(Me.chkOrdineListeX10)
		Me.TabAggiornamenti.Controls.Add(Me.chkEliminaPunzonatureDoppie)
		Me.TabAggiornamenti.Controls.Add(Me.chkCercaAggiornamenti)
		Me.TabAggiornamenti.Location = New System.Drawing.Point(4, 22)
		Me.TabAggiornamenti.Name = "TabAggiornamenti"
		Me.TabAggiornamenti.Size = New System.Drawing.Size(451, 498)
		Me.TabAggiornamenti.TabIndex = 5
		Me.TabAggiornamenti.Text = "Altro"
		Me.TabAggiornamenti.UseVisualStyleBackColor = True
		'
		'chkSJCrono
		'
		Me.chkSJCrono.AutoSize = True
		Me.chkSJCrono.Location = New System.Drawing.Point(62, 274)
		Me.chkSJCrono.Name = "chkSJCrono"
		Me.chkSJCrono.Size = New System.Drawing.Size(231, 17)
		Me.chkSJCrono.TabIndex = 87
		Me.chkSJCrono.Text = "Metti SJ anche per tempo crono webServer"
		Me.chkSJCrono.UseVisualStyleBackColor = True
		'
		'chkAutoMargeCard
		'
		Me.chkAutoMargeCard.AutoSize = True
		Me.chkAutoMargeCard.Location = New System.Drawing.Point(62, 298)
		Me.chkAutoMargeCard.Name = "chkAutoMargeCard"
		Me.chkAutoMargeCard.Size = New System.Drawing.Size(226, 17)
		Me.chkAutoMargeCard.TabIndex = 88
		Me.chkAutoMargeCard.Text = "Unisci scarico seconda card in automatico"
		Me.chkAutoMargeCard.UseVisualStyleBackColor = True
		Me.chkAutoMargeCard.Visible = False
		'
		'udRisultatiValidiGSS
		'
		Me.udRisultatiValidiGSS.Location = New System.Drawing.Point(205, 381)
		Me.udRisultatiValidiGSS.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
		Me.udRisultatiValidiGSS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udRisultatiValidiGSS.Name = "udRisultatiValidiGSS"
		Me.udRisultatiValidiGSS.Size = New System.Drawing.Size(45, 20)
		Me.udRisultatiValidiGSS.TabIndex = 110
		Me.udRisultatiValidiGSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udRisultatiValidiGSS.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'chkClassificaStaffettaLancio
		'
		Me.chkClassificaStaffettaLancio.Location = New System.Drawing.Point(63, 235)
		Me.chkClassificaStaffettaLancio.Name = "chkClassificaStaffettaLancio"
		Me.chkClassificaStaffettaLancio.Size = New System.Drawing.Size(345, 40)
		Me.chkClassificaStaffettaLancio.TabIndex = 86
		Me.chkClassificaStaffettaLancio.Text = "Le staffette che fanno il lancio vengono classificate in fondo alla classifica (Re" & _
		"gola IOF)"
		Me.chkClassificaStaffettaLancio.UseVisualStyleBackColor = True
		'
		'chkTrailControlloSequenza
		'
		Me.chkTrailControlloSequenza.AutoSize = True
		Me.chkTrailControlloSequenza.Location = New System.Drawing.Point(63, 194)
		Me.chkTrailControlloSequenza.Name = "chkTrailControlloSequenza"
		Me.chkTrailControlloSequenza.Size = New System.Drawing.Size(275, 17)
		Me.chkTrailControlloSequenza.TabIndex = 84
		Me.chkTrailControlloSequenza.Text = "Pre-O: Metti PE se la sequenza punti non è rispettata"
		Me.chkTrailControlloSequenza.UseVisualStyleBackColor = True
		'
		'chkAvvisoSpeakerMD
		'
		Me.chkAvvisoSpeakerMD.AutoSize = True
		Me.chkAvvisoSpeakerMD.Location = New System.Drawing.Point(63, 218)
		Me.chkAvvisoSpeakerMD.Name = "chkAvvisoSpeakerMD"
		Me.chkAvvisoSpeakerMD.Size = New System.Drawing.Size(334, 17)
		Me.chkAvvisoSpeakerMD.TabIndex = 85
		Me.chkAvvisoSpeakerMD.Text = "Multidays: Mostra avviso calcolo classifica generale (per speaker)"
		Me.chkAvvisoSpeakerMD.UseVisualStyleBackColor = True
		'
		'chkPreoAttribuisciPunti
		'
		Me.chkPreoAttribuisciPunti.AutoSize = True
		Me.chkPreoAttribuisciPunti.Location = New System.Drawing.Point(362, 173)
		Me.chkPreoAttribuisciPunti.Name = "chkPreoAttribuisciPunti"
		Me.chkPreoAttribuisciPunti.Size = New System.Drawing.Size(285, 17)
		Me.chkPreoAttribuisciPunti.TabIndex = 83
		Me.chkPreoAttribuisciPunti.Text = "Pre-O: Attribuisci punti anche alle risposte a tempo (CS)"
		Me.chkPreoAttribuisciPunti.UseVisualStyleBackColor = True
		Me.chkPreoAttribuisciPunti.Visible = False
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Location = New System.Drawing.Point(12, 340)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(176, 13)
		Me.Label23.TabIndex = 116
		Me.Label23.Text = "Modifica nomi società (da sito FISO)"
		'
		'cmbModifcaNomiSocieta
		'
		Me.cmbModifcaNomiSocieta.FormattingEnabled = True
		Me.cmbModifcaNomiSocieta.Location = New System.Drawing.Point(282, 337)
		Me.cmbModifcaNomiSocieta.Name = "cmbModifcaNomiSocieta"
		Me.cmbModifcaNomiSocieta.Size = New System.Drawing.Size(153, 21)
		Me.cmbModifcaNomiSocieta.TabIndex = 90
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.chkScoreTeamPermettiSquadreIncomplete)
		Me.GroupBox3.Controls.Add(Me.udScoreTeamNumeroMinimo)
		Me.GroupBox3.Controls.Add(Me.Label22)
		Me.GroupBox3.Location = New System.Drawing.Point(15, 413)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(420, 73)
		Me.GroupBox3.TabIndex = 115
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Gara Score Team"
		'
		'chkScoreTeamPermettiSquadreIncomplete
		'
		Me.chkScoreTeamPermettiSquadreIncomplete.AutoSize = True
		Me.chkScoreTeamPermettiSquadreIncomplete.Location = New System.Drawing.Point(12, 19)
		Me.chkScoreTeamPermettiSquadreIncomplete.Name = "chkScoreTeamPermettiSquadreIncomplete"
		Me.chkScoreTeamPermettiSquadreIncomplete.Size = New System.Drawing.Size(159, 17)
		Me.chkScoreTeamPermettiSquadreIncomplete.TabIndex = 112
		Me.chkScoreTeamPermettiSquadreIncomplete.Text = "Permetti squadre incomplete"
		Me.chkScoreTeamPermettiSquadreIncomplete.UseVisualStyleBackColor = True
		'
		'udScoreTeamNumeroMinimo
		'
		Me.udScoreTeamNumeroMinimo.Location = New System.Drawing.Point(225, 41)
		Me.udScoreTeamNumeroMinimo.Name = "udScoreTeamNumeroMinimo"
		Me.udScoreTeamNumeroMinimo.Size = New System.Drawing.Size(45, 20)
		Me.udScoreTeamNumeroMinimo.TabIndex = 113
		Me.udScoreTeamNumeroMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Location = New System.Drawing.Point(9, 43)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(185, 13)
		Me.Label22.TabIndex = 114
		Me.Label22.Text = "Numero minimo lanterne singolo atleta"
		'
		'chkEscludiSJ
		'
		Me.chkEscludiSJ.AutoSize = True
		Me.chkEscludiSJ.Location = New System.Drawing.Point(63, 171)
		Me.chkEscludiSJ.Name = "chkEscludiSJ"
		Me.chkEscludiSJ.Size = New System.Drawing.Size(205, 17)
		Me.chkEscludiSJ.TabIndex = 82
		Me.chkEscludiSJ.Text = "Escludi atleti SubJudice da classifiche"
		Me.chkEscludiSJ.UseVisualStyleBackColor = True
		'
		'chkScaricaBeta
		'
		Me.chkScaricaBeta.AutoSize = True
		Me.chkScaricaBeta.Location = New System.Drawing.Point(63, 16)
		Me.chkScaricaBeta.Name = "chkScaricaBeta"
		Me.chkScaricaBeta.Size = New System.Drawing.Size(125, 17)
		Me.chkScaricaBeta.TabIndex = 10
		Me.chkScaricaBeta.Text = "Scarica versioni beta"
		Me.chkScaricaBeta.UseVisualStyleBackColor = True
		'
		'chkMostraPercorsoCompleto
		'
		Me.chkMostraPercorsoCompleto.AutoSize = True
		Me.chkMostraPercorsoCompleto.Location = New System.Drawing.Point(63, 148)
		Me.chkMostraPercorsoCompleto.Name = "chkMostraPercorsoCompleto"
		Me.chkMostraPercorsoCompleto.Size = New System.Drawing.Size(241, 17)
		Me.chkMostraPercorsoCompleto.TabIndex = 80
		Me.chkMostraPercorsoCompleto.Text = "Mostra percorso file completo nell'intestazione"
		Me.chkMostraPercorsoCompleto.UseVisualStyleBackColor = True
		'
		'chkRicaricaCalleRo
		'
		Me.chkRicaricaCalleRo.AutoSize = True
		Me.chkRicaricaCalleRo.Location = New System.Drawing.Point(63, 74)
		Me.chkRicaricaCalleRo.Name = "chkRicaricaCalleRo"
		Me.chkRicaricaCalleRo.Size = New System.Drawing.Size(281, 17)
		Me.chkRicaricaCalleRo.TabIndex = 41
		Me.chkRicaricaCalleRo.Text = "Controllo SI: Ricarica dati se viene riscaricata la callero"
		Me.chkRicaricaCalleRo.UseVisualStyleBackColor = True
		'
		'chkMostraAvvertimenti
		'
		Me.chkMostraAvvertimenti.AutoSize = True
		Me.chkMostraAvvertimenti.Location = New System.Drawing.Point(353, 127)
		Me.chkMostraAvvertimenti.Name = "chkMostraAvvertimenti"
		Me.chkMostraAvvertimenti.Size = New System.Drawing.Size(180, 17)
		Me.chkMostraAvvertimenti.TabIndex = 80
		Me.chkMostraAvvertimenti.Text = "Mostra messaggi di avvertimento"
		Me.chkMostraAvvertimenti.UseVisualStyleBackColor = True
		Me.chkMostraAvvertimenti.Visible = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(256, 383)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(76, 13)
		Me.Label12.TabIndex = 49
		Me.Label12.Text = "risultati migliori."
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(34, 365)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(254, 13)
		Me.Label11.TabIndex = 48
		Me.Label11.Text = "Classifica Campionati Studenteschi (Gruppi Manuali):"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(22, 383)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(166, 13)
		Me.Label10.TabIndex = 47
		Me.Label10.Text = "Calcola il punteggio del gruppo su"
		'
		'ChkAutoOpenFile
		'
		Me.ChkAutoOpenFile.AutoSize = True
		Me.ChkAutoOpenFile.BackColor = System.Drawing.Color.Transparent
		Me.ChkAutoOpenFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkAutoOpenFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkAutoOpenFile.Location = New System.Drawing.Point(63, 123)
		Me.ChkAutoOpenFile.Name = "ChkAutoOpenFile"
		Me.ChkAutoOpenFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkAutoOpenFile.Size = New System.Drawing.Size(212, 17)
		Me.ChkAutoOpenFile.TabIndex = 70
		Me.ChkAutoOpenFile.Text = "Apri i file dopo la creazione (xls, pdf, ....)"
		Me.ChkAutoOpenFile.UseVisualStyleBackColor = False
		'
		'chkDaControllare
		'
		Me.chkDaControllare.Location = New System.Drawing.Point(63, 34)
		Me.chkDaControllare.Name = "chkDaControllare"
		Me.chkDaControllare.Size = New System.Drawing.Size(385, 36)
		Me.chkDaControllare.TabIndex = 40
		Me.chkDaControllare.Text = "Controllo automatico sequenza: Segnala da controllare  i PM, PE, e RT"
		Me.chkDaControllare.UseVisualStyleBackColor = True
		'
		'chkEliminaSpaziLiberi
		'
		Me.chkEliminaSpaziLiberi.AutoSize = True
		Me.chkEliminaSpaziLiberi.Location = New System.Drawing.Point(63, 98)
		Me.chkEliminaSpaziLiberi.Name = "chkEliminaSpaziLiberi"
		Me.chkEliminaSpaziLiberi.Size = New System.Drawing.Size(288, 17)
		Me.chkEliminaSpaziLiberi.TabIndex = 60
		Me.chkEliminaSpaziLiberi.Text = "Elimina spazi liberi in automatico alla partenza della gara"
		Me.chkEliminaSpaziLiberi.UseVisualStyleBackColor = True
		'
		'chkOrdineListeX10
		'
		Me.chkOrdineListeX10.AutoSize = True
		Me.chkOrdineListeX10.Location = New System.Drawing.Point(353, 16)
		Me.chkOrdineListeX10.Name = "chkOrdineListeX10"
		Me.chkOrdineListeX10.Size = New System.Drawing.Size(248, 17)
		Me.chkOrdineListeX10.TabIndex = 50
		Me.chkOrdineListeX10.Text = "Modifica Ordine Liste: usa ordine numerico X10"
		Me.chkOrdineListeX10.UseVisualStyleBackColor = True
		Me.chkOrdineListeX10.Visible = False
		'
		'chkEliminaPunzonatureDoppie
		'
		Me.chkEliminaPunzonatureDoppie.Location = New System.Drawing.Point(350, 81)
		Me.chkEliminaPunzonatureDoppie.Name = "chkEliminaPunzonatureDoppie"
		Me.chkEliminaPunzonatureDoppie.Size = New System.Drawing.Size(270, 36)
		Me.chkEliminaPunzonatureDoppie.TabIndex = 20
		Me.chkEliminaPunzonatureDoppie.Text = "Controllo automatico sequenza punzonature (Elimina punzonature doppie e errate)"
		Me.chkEliminaPunzonatureDoppie.UseVisualStyleBackColor = True
		Me.chkEliminaPunzonatureDoppie.Visible = False
		'
		'chkCercaAggiornamenti
		'
		Me.chkCercaAggiornamenti.AutoSize = True
		Me.chkCercaAggiornamenti.Location = New System.Drawing.Point(353, 150)
		Me.chkCercaAggiornamenti.Name = "chkCercaAggiornamenti"
		Me.chkCercaAggiornamenti.Size = New System.Drawing.Size(222, 17)
		Me.chkCercaAggiornamenti.TabIndex = 0
		Me.chkCercaAggiornamenti.Text = "Verifica nuovi aggiornamenti alla partenza"
		Me.chkCercaAggiornamenti.UseVisualStyleBackColor = True
		Me.chkCercaAggiornamenti.Visible = False
		'
		'CmdOk
		'
		Me.CmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(245, 533)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(105, 25)
		Me.CmdOk.TabIndex = 33
		Me.CmdOk.Text = "&Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'CmdAnnulla
		'
		Me.CmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(356, 533)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(105, 25)
		Me.CmdAnnulla.TabIndex = 32
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		'
		'chkStampaUnicode
		'
		Me.chkStampaUnicode.AutoSize = True
		Me.chkStampaUnicode.Location = New System.Drawing.Point(248, 52)
		Me.chkStampaUnicode.Name = "chkStampaUnicode"
		Me.chkStampaUnicode.Size = New System.Drawing.Size(177, 17)
		Me.chkStampaUnicode.TabIndex = 64
		Me.chkStampaUnicode.Text = "Stampa caratteri Unicode (Beta)"
		Me.chkStampaUnicode.UseVisualStyleBackColor = True
		'
		'FrmImpostazioni
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(469, 562)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.TabControl1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmImpostazioni"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Impostazioni"
		Me.TabControl1.ResumeLayout(False)
		Me.TabSalvataggio.ResumeLayout(False)
		Me.CartellaSalvataggio.ResumeLayout(False)
		Me.CartellaSalvataggio2.ResumeLayout(False)
		Me.CartellaSalvataggio1.ResumeLayout(False)
		Me.CartellaSalvataggio1.PerformLayout()
		CType(Me.udSalvataggioTempo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabCrono.ResumeLayout(False)
		Me.CartellaCrono.ResumeLayout(False)
		Me.CartellaCrono.PerformLayout()
		Me.TabIscrizioni.ResumeLayout(False)
		Me.CartellaIscrizioni.ResumeLayout(False)
		Me.CartellaIscrizioni.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.TabStampe.ResumeLayout(False)
		Me.CartellaStampe.ResumeLayout(False)
		Me.CartellaStampe.PerformLayout()
		CType(Me.udPodio, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.TabRicevute.ResumeLayout(False)
		Me.GroupRicevute.ResumeLayout(False)
		Me.GroupRicevute.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.txtCentMarca, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtEuroMarca, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCent, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtEuro, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabSlave.ResumeLayout(False)
		Me.TabSlave.PerformLayout()
		Me.TabRete.ResumeLayout(False)
		Me.TabRete.PerformLayout()
		Me.TabAggiornamenti.ResumeLayout(False)
		Me.TabAggiornamenti.PerformLayout()
		CType(Me.udRisultatiValidiGSS, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.udScoreTeamNumeroMinimo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub


End Class
