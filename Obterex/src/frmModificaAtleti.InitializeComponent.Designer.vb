Partial Class frmModificaAtleti
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Obterex.frmModificaAtleti))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmd0 = New System.Windows.Forms.Button()
        Me.CmdCalcola = New System.Windows.Forms.Button()
        Me.CmdElencoSocieta = New System.Windows.Forms.Button()
        Me.CmdCancellaSocieta = New System.Windows.Forms.Button()
        Me.chkT = New System.Windows.Forms.CheckBox()
        Me.chkP = New System.Windows.Forms.CheckBox()
        Me.cmdCallero = New DevAge.Windows.Forms.ButtonMultiSelection()
        Me.picMVP = New System.Windows.Forms.PictureBox()
        Me.cmdVacante = New System.Windows.Forms.Button()
        Me.picMVPArgento = New System.Windows.Forms.PictureBox()
        Me.cmdTermica = New System.Windows.Forms.Button()
        Me.CmdStampa = New System.Windows.Forms.Button()
        Me.cmdStampaCartellino = New System.Windows.Forms.Button()
        Me.cmdDescrizionePunti = New System.Windows.Forms.Button()
        Me.cmdEtichetta = New System.Windows.Forms.Button()
        Me.picMD = New System.Windows.Forms.PictureBox()
        Me.cmdAggiungiSocieta = New System.Windows.Forms.Button()
        Me.cmdAbilitaCategoria = New System.Windows.Forms.Button()
        Me.cmdDisabilitaCategoria = New System.Windows.Forms.Button()
        Me.ChkQuotaManuale = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ChkAgo = New System.Windows.Forms.CheckBox()
        Me.picCertificatoDisable = New System.Windows.Forms.PictureBox()
        Me.chkGSSIndividuale = New System.Windows.Forms.CheckBox()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.cmdCerca = New System.Windows.Forms.Button()
        Me._ChkNoleggio_3 = New System.Windows.Forms.CheckBox()
        Me._ChkNoleggio_2 = New System.Windows.Forms.CheckBox()
        Me._ChkNoleggio_1 = New System.Windows.Forms.CheckBox()
        Me._ChkNoleggio_0 = New System.Windows.Forms.CheckBox()
        Me.TxtCard = New System.Windows.Forms.TextBox()
        Me.CmbNazione = New System.Windows.Forms.ComboBox()
        Me.TxtTessera = New System.Windows.Forms.TextBox()
        Me.CmbCategoria = New System.Windows.Forms.ComboBox()
        Me.TxtPettorale = New System.Windows.Forms.TextBox()
        Me.TxtCodiceSocieta = New System.Windows.Forms.TextBox()
        Me.TxtSocieta = New System.Windows.Forms.TextBox()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.CmdSalva = New System.Windows.Forms.Button()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPettorale = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkNoleggio = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.txtEuro = New DevAge.Windows.Forms.DevAgeNumericUpDown()
        Me.txtCent = New DevAge.Windows.Forms.DevAgeNumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataNascita = New System.Windows.Forms.DateTimePicker()
        Me.lblPartenza = New System.Windows.Forms.Label()
        Me.TempoPartenza = New System.Windows.Forms.DateTimePicker()
        Me.ChkPagato = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCognome = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbNazioneSocieta = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.groupAtleta = New System.Windows.Forms.GroupBox()
        Me.PicCertificatoScaduto = New System.Windows.Forms.PictureBox()
        Me.picCertificato = New System.Windows.Forms.PictureBox()
        Me.txtCard2 = New System.Windows.Forms.TextBox()
        Me.lblCard2 = New System.Windows.Forms.Label()
        Me.lblWRE = New System.Windows.Forms.Label()
        Me.txtWRE = New System.Windows.Forms.TextBox()
        Me.chkF = New System.Windows.Forms.CheckBox()
        Me.ChkM = New System.Windows.Forms.CheckBox()
        Me.cmbElenco = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblRFID = New System.Windows.Forms.Label()
        Me.txtRFID = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TempoPartenzaDecimi = New Evnovo.Windows.TimePicker()
        Me.dtQualification = New System.Windows.Forms.DateTimePicker()
        Me.lblQualification = New System.Windows.Forms.Label()
        Me.chkLancioStaffetta = New System.Windows.Forms.CheckBox()
        Me.cmbVariante = New System.Windows.Forms.ComboBox()
        Me.lblVariante = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lstGare = New System.Windows.Forms.CheckedListBox()
        Me.GroupMD = New System.Windows.Forms.GroupBox()
        Me.cmdDeselezionaTutto = New System.Windows.Forms.Button()
        Me.cmdSelezionaTutto = New System.Windows.Forms.Button()
        Me.lblCompensazione = New System.Windows.Forms.Label()
        Me.udCompensazioneTrail = New System.Windows.Forms.NumericUpDown()
        CType(Me.picMVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMVPArgento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCertificatoDisable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkNoleggio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEuro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.groupAtleta.SuspendLayout()
        CType(Me.PicCertificatoScaduto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCertificato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupMD.SuspendLayout()
        CType(Me.udCompensazioneTrail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cmd0
        '
        Me.Cmd0.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd0.Location = New System.Drawing.Point(301, 12)
        Me.Cmd0.Name = "Cmd0"
        Me.Cmd0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd0.Size = New System.Drawing.Size(80, 22)
        Me.Cmd0.TabIndex = 32
        Me.Cmd0.Text = "Non paga"
        Me.ToolTip1.SetToolTip(Me.Cmd0, "Azzera La Quota Totale")
        Me.Cmd0.UseVisualStyleBackColor = False
        '
        'CmdCalcola
        '
        Me.CmdCalcola.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCalcola.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCalcola.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCalcola.Location = New System.Drawing.Point(82, 14)
        Me.CmdCalcola.Name = "CmdCalcola"
        Me.CmdCalcola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCalcola.Size = New System.Drawing.Size(18, 19)
        Me.CmdCalcola.TabIndex = 28
        Me.CmdCalcola.Text = "="
        Me.ToolTip1.SetToolTip(Me.CmdCalcola, "Calcola Il Totale Della Quota")
        Me.CmdCalcola.UseVisualStyleBackColor = False
        '
        'CmdElencoSocieta
        '
        Me.CmdElencoSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdElencoSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdElencoSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdElencoSocieta.Location = New System.Drawing.Point(353, 38)
        Me.CmdElencoSocieta.Name = "CmdElencoSocieta"
        Me.CmdElencoSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdElencoSocieta.Size = New System.Drawing.Size(26, 24)
        Me.CmdElencoSocieta.TabIndex = 15
        Me.CmdElencoSocieta.Text = "..."
        Me.ToolTip1.SetToolTip(Me.CmdElencoSocieta, "Elenco Società")
        Me.CmdElencoSocieta.UseVisualStyleBackColor = False
        '
        'CmdCancellaSocieta
        '
        Me.CmdCancellaSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancellaSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancellaSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancellaSocieta.Image = CType(resources.GetObject("CmdCancellaSocieta.Image"), System.Drawing.Image)
        Me.CmdCancellaSocieta.Location = New System.Drawing.Point(326, 38)
        Me.CmdCancellaSocieta.Name = "CmdCancellaSocieta"
        Me.CmdCancellaSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancellaSocieta.Size = New System.Drawing.Size(24, 24)
        Me.CmdCancellaSocieta.TabIndex = 14
        Me.CmdCancellaSocieta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdCancellaSocieta, "Cancella Dati Società")
        Me.CmdCancellaSocieta.UseVisualStyleBackColor = False
        '
        'chkT
        '
        Me.chkT.AutoSize = True
        Me.chkT.Location = New System.Drawing.Point(9, 27)
        Me.chkT.Name = "chkT"
        Me.chkT.Size = New System.Drawing.Size(33, 17)
        Me.chkT.TabIndex = 22
        Me.chkT.Text = "T"
        Me.ToolTip1.SetToolTip(Me.chkT, "Parte Tardi")
        Me.chkT.UseVisualStyleBackColor = True
        '
        'chkP
        '
        Me.chkP.AutoSize = True
        Me.chkP.Location = New System.Drawing.Point(9, 10)
        Me.chkP.Name = "chkP"
        Me.chkP.Size = New System.Drawing.Size(33, 17)
        Me.chkP.TabIndex = 21
        Me.chkP.Text = "P"
        Me.ToolTip1.SetToolTip(Me.chkP, "Parte Presto")
        Me.chkP.UseVisualStyleBackColor = True
        '
        'cmdCallero
        '
        Me.cmdCallero.BackColor = System.Drawing.Color.Transparent
        Me.cmdCallero.CausesValidation = False
        Me.cmdCallero.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdCallero.Image = My.Resources.Resources.CalleroNol
        Me.cmdCallero.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdCallero.Location = New System.Drawing.Point(158, 84)
        Me.cmdCallero.Name = "cmdCallero"
        Me.cmdCallero.Size = New System.Drawing.Size(39, 22)
        Me.cmdCallero.TabIndex = 12
        Me.cmdCallero.Text = " "
        Me.cmdCallero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.cmdCallero, "Prossima card a noleggio")
        '
        'picMVP
        '
        Me.picMVP.Image = CType(resources.GetObject("picMVP.Image"), System.Drawing.Image)
        Me.picMVP.Location = New System.Drawing.Point(366, 13)
        Me.picMVP.Name = "picMVP"
        Me.picMVP.Size = New System.Drawing.Size(18, 20)
        Me.picMVP.TabIndex = 49
        Me.picMVP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMVP, "M.V.P.")
        Me.picMVP.Visible = False
        '
        'cmdVacante
        '
        Me.cmdVacante.Image = My.Resources.Resources.ghost16x16
        Me.cmdVacante.Location = New System.Drawing.Point(353, 110)
        Me.cmdVacante.Name = "cmdVacante"
        Me.cmdVacante.Size = New System.Drawing.Size(26, 23)
        Me.cmdVacante.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmdVacante, "Trasforma in Spazio Libero")
        Me.cmdVacante.UseVisualStyleBackColor = True
        '
        'picMVPArgento
        '
        Me.picMVPArgento.Image = CType(resources.GetObject("picMVPArgento.Image"), System.Drawing.Image)
        Me.picMVPArgento.Location = New System.Drawing.Point(366, 13)
        Me.picMVPArgento.Name = "picMVPArgento"
        Me.picMVPArgento.Size = New System.Drawing.Size(18, 20)
        Me.picMVPArgento.TabIndex = 54
        Me.picMVPArgento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMVPArgento, "M.V.P. Argento")
        Me.picMVPArgento.Visible = False
        '
        'cmdTermica
        '
        Me.cmdTermica.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTermica.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTermica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTermica.Image = CType(resources.GetObject("cmdTermica.Image"), System.Drawing.Image)
        Me.cmdTermica.Location = New System.Drawing.Point(37, 366)
        Me.cmdTermica.Name = "cmdTermica"
        Me.cmdTermica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTermica.Size = New System.Drawing.Size(25, 25)
        Me.cmdTermica.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.cmdTermica, "Stampa Scontrino")
        Me.cmdTermica.UseVisualStyleBackColor = False
        Me.cmdTermica.Visible = False
        '
        'CmdStampa
        '
        Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStampa.Image = CType(resources.GetObject("CmdStampa.Image"), System.Drawing.Image)
        Me.CmdStampa.Location = New System.Drawing.Point(10, 366)
        Me.CmdStampa.Name = "CmdStampa"
        Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStampa.Size = New System.Drawing.Size(25, 25)
        Me.CmdStampa.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.CmdStampa, "Stampa Ricevuta")
        Me.CmdStampa.UseVisualStyleBackColor = False
        Me.CmdStampa.Visible = False
        '
        'cmdStampaCartellino
        '
        Me.cmdStampaCartellino.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStampaCartellino.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStampaCartellino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStampaCartellino.Image = CType(resources.GetObject("cmdStampaCartellino.Image"), System.Drawing.Image)
        Me.cmdStampaCartellino.Location = New System.Drawing.Point(64, 366)
        Me.cmdStampaCartellino.Name = "cmdStampaCartellino"
        Me.cmdStampaCartellino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStampaCartellino.Size = New System.Drawing.Size(25, 25)
        Me.cmdStampaCartellino.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.cmdStampaCartellino, "Stampa Cartellino")
        Me.cmdStampaCartellino.UseVisualStyleBackColor = False
        Me.cmdStampaCartellino.Visible = False
        '
        'cmdDescrizionePunti
        '
        Me.cmdDescrizionePunti.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDescrizionePunti.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDescrizionePunti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDescrizionePunti.Image = CType(resources.GetObject("cmdDescrizionePunti.Image"), System.Drawing.Image)
        Me.cmdDescrizionePunti.Location = New System.Drawing.Point(91, 366)
        Me.cmdDescrizionePunti.Name = "cmdDescrizionePunti"
        Me.cmdDescrizionePunti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDescrizionePunti.Size = New System.Drawing.Size(25, 25)
        Me.cmdDescrizionePunti.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.cmdDescrizionePunti, "Descrizione Punti")
        Me.cmdDescrizionePunti.UseVisualStyleBackColor = False
        Me.cmdDescrizionePunti.Visible = False
        '
        'cmdEtichetta
        '
        Me.cmdEtichetta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEtichetta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEtichetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEtichetta.Image = CType(resources.GetObject("cmdEtichetta.Image"), System.Drawing.Image)
        Me.cmdEtichetta.Location = New System.Drawing.Point(118, 366)
        Me.cmdEtichetta.Name = "cmdEtichetta"
        Me.cmdEtichetta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEtichetta.Size = New System.Drawing.Size(25, 25)
        Me.cmdEtichetta.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.cmdEtichetta, "Stampa Etichetta")
        Me.cmdEtichetta.UseVisualStyleBackColor = False
        Me.cmdEtichetta.Visible = False
        '
        'picMD
        '
        Me.picMD.Image = CType(resources.GetObject("picMD.Image"), System.Drawing.Image)
        Me.picMD.Location = New System.Drawing.Point(333, 112)
        Me.picMD.Name = "picMD"
        Me.picMD.Size = New System.Drawing.Size(18, 20)
        Me.picMD.TabIndex = 57
        Me.picMD.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMD, "Atleta Iscritto in altri giorni")
        Me.picMD.Visible = False
        '
        'cmdAggiungiSocieta
        '
        Me.cmdAggiungiSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAggiungiSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAggiungiSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAggiungiSocieta.Image = CType(resources.GetObject("cmdAggiungiSocieta.Image"), System.Drawing.Image)
        Me.cmdAggiungiSocieta.Location = New System.Drawing.Point(326, 12)
        Me.cmdAggiungiSocieta.Name = "cmdAggiungiSocieta"
        Me.cmdAggiungiSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAggiungiSocieta.Size = New System.Drawing.Size(24, 24)
        Me.cmdAggiungiSocieta.TabIndex = 25
        Me.cmdAggiungiSocieta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdAggiungiSocieta, "Aggiungi Società all'elenco")
        Me.cmdAggiungiSocieta.UseVisualStyleBackColor = False
        '
        'cmdAbilitaCategoria
        '
        Me.cmdAbilitaCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbilitaCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbilitaCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbilitaCategoria.Image = CType(resources.GetObject("cmdAbilitaCategoria.Image"), System.Drawing.Image)
        Me.cmdAbilitaCategoria.Location = New System.Drawing.Point(188, 41)
        Me.cmdAbilitaCategoria.Name = "cmdAbilitaCategoria"
        Me.cmdAbilitaCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbilitaCategoria.Size = New System.Drawing.Size(22, 22)
        Me.cmdAbilitaCategoria.TabIndex = 21
        Me.cmdAbilitaCategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdAbilitaCategoria, "Abilita Modifica Categoria - !!! La modifica ha effetto anche sugl'altri giorni !!" &
                "!")
        Me.cmdAbilitaCategoria.UseVisualStyleBackColor = False
        Me.cmdAbilitaCategoria.Visible = False
        '
        'cmdDisabilitaCategoria
        '
        Me.cmdDisabilitaCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisabilitaCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisabilitaCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisabilitaCategoria.Image = CType(resources.GetObject("cmdDisabilitaCategoria.Image"), System.Drawing.Image)
        Me.cmdDisabilitaCategoria.Location = New System.Drawing.Point(188, 41)
        Me.cmdDisabilitaCategoria.Name = "cmdDisabilitaCategoria"
        Me.cmdDisabilitaCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisabilitaCategoria.Size = New System.Drawing.Size(22, 22)
        Me.cmdDisabilitaCategoria.TabIndex = 48
        Me.cmdDisabilitaCategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdDisabilitaCategoria, "Disabilita modifica Categoria - - !!! La modifica ha effetto anche sugl'altri gior" &
                "ni !!!")
        Me.cmdDisabilitaCategoria.UseVisualStyleBackColor = False
        Me.cmdDisabilitaCategoria.Visible = False
        '
        'ChkQuotaManuale
        '
        Me.ChkQuotaManuale.BackColor = System.Drawing.SystemColors.Control
        Me.ChkQuotaManuale.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQuotaManuale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQuotaManuale.Location = New System.Drawing.Point(193, 15)
        Me.ChkQuotaManuale.Name = "ChkQuotaManuale"
        Me.ChkQuotaManuale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQuotaManuale.Size = New System.Drawing.Size(106, 20)
        Me.ChkQuotaManuale.TabIndex = 31
        Me.ChkQuotaManuale.Text = "Quota Manuale"
        Me.ToolTip1.SetToolTip(Me.ChkQuotaManuale, "Quota Manuale ")
        Me.ChkQuotaManuale.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(78, 17)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Quota Totale"
        Me.ToolTip1.SetToolTip(Me.Label10, "Quota Totale ")
        '
        'ChkAgo
        '
        Me.ChkAgo.AutoSize = True
        Me.ChkAgo.Location = New System.Drawing.Point(333, 63)
        Me.ChkAgo.Name = "ChkAgo"
        Me.ChkAgo.Size = New System.Drawing.Size(48, 17)
        Me.ChkAgo.TabIndex = 10
        Me.ChkAgo.Text = "Ago."
        Me.ToolTip1.SetToolTip(Me.ChkAgo, "Ago")
        Me.ChkAgo.UseVisualStyleBackColor = True
        '
        'picCertificatoDisable
        '
        Me.picCertificatoDisable.Image = My.Resources.Resources.CertificatoDisable
        Me.picCertificatoDisable.Location = New System.Drawing.Point(165, 111)
        Me.picCertificatoDisable.Name = "picCertificatoDisable"
        Me.picCertificatoDisable.Size = New System.Drawing.Size(16, 16)
        Me.picCertificatoDisable.TabIndex = 60
        Me.picCertificatoDisable.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picCertificatoDisable, "Dati certificato non disponibili")
        '
        'chkGSSIndividuale
        '
        Me.chkGSSIndividuale.BackColor = System.Drawing.SystemColors.Control
        Me.chkGSSIndividuale.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGSSIndividuale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGSSIndividuale.Location = New System.Drawing.Point(276, 7)
        Me.chkGSSIndividuale.Name = "chkGSSIndividuale"
        Me.chkGSSIndividuale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGSSIndividuale.Size = New System.Drawing.Size(105, 36)
        Me.chkGSSIndividuale.TabIndex = 18
        Me.chkGSSIndividuale.Text = "GSS Individuale"
        Me.chkGSSIndividuale.UseVisualStyleBackColor = False
        '
        'cmbPercorso
        '
        Me.cmbPercorso.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPercorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPercorso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPercorso.Location = New System.Drawing.Point(268, 41)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPercorso.Size = New System.Drawing.Size(111, 21)
        Me.cmbPercorso.TabIndex = 30
        '
        'cmdCerca
        '
        Me.cmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCerca.Image = CType(resources.GetObject("cmdCerca.Image"), System.Drawing.Image)
        Me.cmdCerca.Location = New System.Drawing.Point(142, 13)
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCerca.Size = New System.Drawing.Size(22, 22)
        Me.cmdCerca.TabIndex = 2
        Me.cmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCerca.UseVisualStyleBackColor = False
        '
        '_ChkNoleggio_3
        '
        Me._ChkNoleggio_3.BackColor = System.Drawing.SystemColors.Control
        Me._ChkNoleggio_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkNoleggio_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNoleggio.SetIndex(Me._ChkNoleggio_3, CType(3, Short))
        Me._ChkNoleggio_3.Location = New System.Drawing.Point(229, 28)
        Me._ChkNoleggio_3.Name = "_ChkNoleggio_3"
        Me._ChkNoleggio_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkNoleggio_3.Size = New System.Drawing.Size(150, 18)
        Me._ChkNoleggio_3.TabIndex = 26
        Me._ChkNoleggio_3.Text = "Noleggio 3"
        Me._ChkNoleggio_3.UseVisualStyleBackColor = False
        Me._ChkNoleggio_3.Visible = False
        '
        '_ChkNoleggio_2
        '
        Me._ChkNoleggio_2.BackColor = System.Drawing.SystemColors.Control
        Me._ChkNoleggio_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkNoleggio_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNoleggio.SetIndex(Me._ChkNoleggio_2, CType(2, Short))
        Me._ChkNoleggio_2.Location = New System.Drawing.Point(57, 27)
        Me._ChkNoleggio_2.Name = "_ChkNoleggio_2"
        Me._ChkNoleggio_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkNoleggio_2.Size = New System.Drawing.Size(150, 18)
        Me._ChkNoleggio_2.TabIndex = 25
        Me._ChkNoleggio_2.Text = "Noleggio 2"
        Me._ChkNoleggio_2.UseVisualStyleBackColor = False
        Me._ChkNoleggio_2.Visible = False
        '
        '_ChkNoleggio_1
        '
        Me._ChkNoleggio_1.BackColor = System.Drawing.SystemColors.Control
        Me._ChkNoleggio_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkNoleggio_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNoleggio.SetIndex(Me._ChkNoleggio_1, CType(1, Short))
        Me._ChkNoleggio_1.Location = New System.Drawing.Point(229, 10)
        Me._ChkNoleggio_1.Name = "_ChkNoleggio_1"
        Me._ChkNoleggio_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkNoleggio_1.Size = New System.Drawing.Size(150, 18)
        Me._ChkNoleggio_1.TabIndex = 24
        Me._ChkNoleggio_1.Text = "Noleggio 1"
        Me._ChkNoleggio_1.UseVisualStyleBackColor = False
        Me._ChkNoleggio_1.Visible = False
        '
        '_ChkNoleggio_0
        '
        Me._ChkNoleggio_0.BackColor = System.Drawing.SystemColors.Control
        Me._ChkNoleggio_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkNoleggio_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNoleggio.SetIndex(Me._ChkNoleggio_0, CType(0, Short))
        Me._ChkNoleggio_0.Location = New System.Drawing.Point(57, 10)
        Me._ChkNoleggio_0.Name = "_ChkNoleggio_0"
        Me._ChkNoleggio_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkNoleggio_0.Size = New System.Drawing.Size(150, 17)
        Me._ChkNoleggio_0.TabIndex = 23
        Me._ChkNoleggio_0.Text = "Noleggio Si-Card"
        Me._ChkNoleggio_0.UseVisualStyleBackColor = False
        '
        'TxtCard
        '
        Me.TxtCard.AcceptsReturn = True
        Me.TxtCard.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCard.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCard.Location = New System.Drawing.Point(70, 85)
        Me.TxtCard.MaxLength = 9
        Me.TxtCard.Name = "TxtCard"
        Me.TxtCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCard.Size = New System.Drawing.Size(83, 20)
        Me.TxtCard.TabIndex = 11
        '
        'CmbNazione
        '
        Me.CmbNazione.BackColor = System.Drawing.SystemColors.Window
        Me.CmbNazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbNazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbNazione.Location = New System.Drawing.Point(259, 86)
        Me.CmbNazione.Name = "CmbNazione"
        Me.CmbNazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbNazione.Size = New System.Drawing.Size(120, 21)
        Me.CmbNazione.TabIndex = 13
        '
        'TxtTessera
        '
        Me.TxtTessera.AcceptsReturn = True
        Me.TxtTessera.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTessera.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTessera.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTessera.Location = New System.Drawing.Point(70, 13)
        Me.TxtTessera.MaxLength = 0
        Me.TxtTessera.Name = "TxtTessera"
        Me.TxtTessera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTessera.Size = New System.Drawing.Size(65, 20)
        Me.TxtTessera.TabIndex = 1
        '
        'CmbCategoria
        '
        Me.CmbCategoria.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCategoria.Location = New System.Drawing.Point(64, 41)
        Me.CmbCategoria.Name = "CmbCategoria"
        Me.CmbCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCategoria.Size = New System.Drawing.Size(123, 21)
        Me.CmbCategoria.TabIndex = 19
        '
        'TxtPettorale
        '
        Me.TxtPettorale.AcceptsReturn = True
        Me.TxtPettorale.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettorale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettorale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettorale.Location = New System.Drawing.Point(64, 13)
        Me.TxtPettorale.MaxLength = 6
        Me.TxtPettorale.Name = "TxtPettorale"
        Me.TxtPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettorale.Size = New System.Drawing.Size(63, 20)
        Me.TxtPettorale.TabIndex = 16
        '
        'TxtCodiceSocieta
        '
        Me.TxtCodiceSocieta.AcceptsReturn = True
        Me.TxtCodiceSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCodiceSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodiceSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodiceSocieta.Location = New System.Drawing.Point(250, 14)
        Me.TxtCodiceSocieta.MaxLength = 4
        Me.TxtCodiceSocieta.Name = "TxtCodiceSocieta"
        Me.TxtCodiceSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodiceSocieta.Size = New System.Drawing.Size(49, 20)
        Me.TxtCodiceSocieta.TabIndex = 12
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(57, 40)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(263, 20)
        Me.TxtSocieta.TabIndex = 13
        '
        'TxtNome
        '
        Me.TxtNome.AcceptsReturn = True
        Me.TxtNome.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNome.Location = New System.Drawing.Point(252, 37)
        Me.TxtNome.MaxLength = 0
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNome.Size = New System.Drawing.Size(127, 20)
        Me.TxtNome.TabIndex = 5
        '
        'CmdSalva
        '
        Me.CmdSalva.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSalva.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSalva.Location = New System.Drawing.Point(222, 364)
        Me.CmdSalva.Name = "CmdSalva"
        Me.CmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSalva.Size = New System.Drawing.Size(79, 25)
        Me.CmdSalva.TabIndex = 100
        Me.CmdSalva.Text = "&Ok"
        Me.CmdSalva.UseVisualStyleBackColor = False
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(303, 364)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(83, 25)
        Me.CmdEsci.TabIndex = 101
        Me.CmdEsci.Text = "&Annulla"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'lblPercorso
        '
        Me.lblPercorso.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercorso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercorso.Location = New System.Drawing.Point(212, 44)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercorso.Size = New System.Drawing.Size(65, 16)
        Me.lblPercorso.TabIndex = 41
        Me.lblPercorso.Text = "Percorso"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 17)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Si-Card"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(204, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Nazione"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(64, 19)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Tessera"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Categoria"
        '
        'lblPettorale
        '
        Me.lblPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.lblPettorale.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPettorale.Location = New System.Drawing.Point(6, 16)
        Me.lblPettorale.Name = "lblPettorale"
        Me.lblPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPettorale.Size = New System.Drawing.Size(65, 17)
        Me.lblPettorale.TabIndex = 24
        Me.lblPettorale.Text = "Pettorale"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(190, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(58, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Codice"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Nome"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(208, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nome"
        '
        'txtEuro
        '
        Me.txtEuro.Location = New System.Drawing.Point(101, 15)
        Me.txtEuro.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtEuro.Name = "txtEuro"
        Me.txtEuro.Size = New System.Drawing.Size(42, 20)
        Me.txtEuro.TabIndex = 29
        Me.txtEuro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCent
        '
        Me.txtCent.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtCent.Location = New System.Drawing.Point(147, 15)
        Me.txtCent.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.txtCent.Name = "txtCent"
        Me.txtCent.Size = New System.Drawing.Size(40, 20)
        Me.txtCent.TabIndex = 30
        Me.txtCent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 15)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Data di nascita"
        '
        'DataNascita
        '
        Me.DataNascita.Location = New System.Drawing.Point(84, 61)
        Me.DataNascita.Name = "DataNascita"
        Me.DataNascita.Size = New System.Drawing.Size(183, 20)
        Me.DataNascita.TabIndex = 7
        '
        'lblPartenza
        '
        Me.lblPartenza.AutoSize = True
        Me.lblPartenza.Location = New System.Drawing.Point(133, 16)
        Me.lblPartenza.Name = "lblPartenza"
        Me.lblPartenza.Size = New System.Drawing.Size(49, 13)
        Me.lblPartenza.TabIndex = 46
        Me.lblPartenza.Text = "Partenza"
        '
        'TempoPartenza
        '
        Me.TempoPartenza.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TempoPartenza.Location = New System.Drawing.Point(188, 12)
        Me.TempoPartenza.Name = "TempoPartenza"
        Me.TempoPartenza.ShowUpDown = True
        Me.TempoPartenza.Size = New System.Drawing.Size(76, 20)
        Me.TempoPartenza.TabIndex = 17
        Me.TempoPartenza.Visible = False
        '
        'ChkPagato
        '
        Me.ChkPagato.BackColor = System.Drawing.SystemColors.Control
        Me.ChkPagato.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkPagato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPagato.Location = New System.Drawing.Point(151, 369)
        Me.ChkPagato.Name = "ChkPagato"
        Me.ChkPagato.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkPagato.Size = New System.Drawing.Size(65, 17)
        Me.ChkPagato.TabIndex = 90
        Me.ChkPagato.Text = "Pagato"
        Me.ChkPagato.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(138, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 20)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = ","
        '
        'txtCognome
        '
        Me.txtCognome.AcceptsReturn = True
        Me.txtCognome.BackColor = System.Drawing.SystemColors.Window
        Me.txtCognome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCognome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCognome.Location = New System.Drawing.Point(70, 37)
        Me.txtCognome.MaxLength = 0
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCognome.Size = New System.Drawing.Size(132, 20)
        Me.txtCognome.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 19)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Cognome"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdAggiungiSocieta)
        Me.GroupBox1.Controls.Add(Me.cmbNazioneSocieta)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TxtCodiceSocieta)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtSocieta)
        Me.GroupBox1.Controls.Add(Me.CmdCancellaSocieta)
        Me.GroupBox1.Controls.Add(Me.CmdElencoSocieta)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 143)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(387, 69)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Società"
        '
        'cmbNazioneSocieta
        '
        Me.cmbNazioneSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.cmbNazioneSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbNazioneSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbNazioneSocieta.Location = New System.Drawing.Point(57, 14)
        Me.cmbNazioneSocieta.Name = "cmbNazioneSocieta"
        Me.cmbNazioneSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbNazioneSocieta.Size = New System.Drawing.Size(117, 21)
        Me.cmbNazioneSocieta.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(49, 17)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Nazione"
        '
        'groupAtleta
        '
        Me.groupAtleta.Controls.Add(Me.PicCertificatoScaduto)
        Me.groupAtleta.Controls.Add(Me.picCertificato)
        Me.groupAtleta.Controls.Add(Me.txtCard2)
        Me.groupAtleta.Controls.Add(Me.lblCard2)
        Me.groupAtleta.Controls.Add(Me.picMD)
        Me.groupAtleta.Controls.Add(Me.picMVPArgento)
        Me.groupAtleta.Controls.Add(Me.cmdVacante)
        Me.groupAtleta.Controls.Add(Me.lblWRE)
        Me.groupAtleta.Controls.Add(Me.txtWRE)
        Me.groupAtleta.Controls.Add(Me.ChkAgo)
        Me.groupAtleta.Controls.Add(Me.chkF)
        Me.groupAtleta.Controls.Add(Me.ChkM)
        Me.groupAtleta.Controls.Add(Me.cmbElenco)
        Me.groupAtleta.Controls.Add(Me.Label13)
        Me.groupAtleta.Controls.Add(Me.Label7)
        Me.groupAtleta.Controls.Add(Me.txtCognome)
        Me.groupAtleta.Controls.Add(Me.Label8)
        Me.groupAtleta.Controls.Add(Me.Label6)
        Me.groupAtleta.Controls.Add(Me.Label9)
        Me.groupAtleta.Controls.Add(Me.picMVP)
        Me.groupAtleta.Controls.Add(Me.TxtNome)
        Me.groupAtleta.Controls.Add(Me.cmdCallero)
        Me.groupAtleta.Controls.Add(Me.TxtTessera)
        Me.groupAtleta.Controls.Add(Me.CmbNazione)
        Me.groupAtleta.Controls.Add(Me.TxtCard)
        Me.groupAtleta.Controls.Add(Me.cmdCerca)
        Me.groupAtleta.Controls.Add(Me.DataNascita)
        Me.groupAtleta.Controls.Add(Me.Label1)
        Me.groupAtleta.Controls.Add(Me.Label4)
        Me.groupAtleta.Controls.Add(Me.lblRFID)
        Me.groupAtleta.Controls.Add(Me.txtRFID)
        Me.groupAtleta.Controls.Add(Me.picCertificatoDisable)
        Me.groupAtleta.Location = New System.Drawing.Point(2, 2)
        Me.groupAtleta.Name = "groupAtleta"
        Me.groupAtleta.Size = New System.Drawing.Size(387, 135)
        Me.groupAtleta.TabIndex = 53
        Me.groupAtleta.TabStop = False
        '
        'PicCertificatoScaduto
        '
        Me.PicCertificatoScaduto.Image = My.Resources.Resources.Warning
        Me.PicCertificatoScaduto.Location = New System.Drawing.Point(165, 110)
        Me.PicCertificatoScaduto.Name = "PicCertificatoScaduto"
        Me.PicCertificatoScaduto.Size = New System.Drawing.Size(16, 16)
        Me.PicCertificatoScaduto.TabIndex = 61
        Me.PicCertificatoScaduto.TabStop = False
        '
        'picCertificato
        '
        Me.picCertificato.Image = My.Resources.Resources.Certificato
        Me.picCertificato.Location = New System.Drawing.Point(165, 111)
        Me.picCertificato.Name = "picCertificato"
        Me.picCertificato.Size = New System.Drawing.Size(16, 16)
        Me.picCertificato.TabIndex = 59
        Me.picCertificato.TabStop = False
        '
        'txtCard2
        '
        Me.txtCard2.AcceptsReturn = True
        Me.txtCard2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCard2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCard2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCard2.Location = New System.Drawing.Point(70, 109)
        Me.txtCard2.MaxLength = 9
        Me.txtCard2.Name = "txtCard2"
        Me.txtCard2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCard2.Size = New System.Drawing.Size(83, 20)
        Me.txtCard2.TabIndex = 14
        Me.txtCard2.Visible = False
        '
        'lblCard2
        '
        Me.lblCard2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCard2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCard2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCard2.Location = New System.Drawing.Point(6, 112)
        Me.lblCard2.Name = "lblCard2"
        Me.lblCard2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCard2.Size = New System.Drawing.Size(57, 17)
        Me.lblCard2.TabIndex = 58
        Me.lblCard2.Text = "Si-Card2"
        Me.lblCard2.Visible = False
        '
        'lblWRE
        '
        Me.lblWRE.BackColor = System.Drawing.SystemColors.Control
        Me.lblWRE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWRE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWRE.Location = New System.Drawing.Point(199, 112)
        Me.lblWRE.Name = "lblWRE"
        Me.lblWRE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWRE.Size = New System.Drawing.Size(49, 17)
        Me.lblWRE.TabIndex = 53
        Me.lblWRE.Text = "WRE Id"
        '
        'txtWRE
        '
        Me.txtWRE.AcceptsReturn = True
        Me.txtWRE.BackColor = System.Drawing.SystemColors.Window
        Me.txtWRE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWRE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWRE.Location = New System.Drawing.Point(259, 110)
        Me.txtWRE.MaxLength = 0
        Me.txtWRE.Name = "txtWRE"
        Me.txtWRE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWRE.Size = New System.Drawing.Size(65, 20)
        Me.txtWRE.TabIndex = 15
        '
        'chkF
        '
        Me.chkF.AutoSize = True
        Me.chkF.Location = New System.Drawing.Point(305, 63)
        Me.chkF.Name = "chkF"
        Me.chkF.Size = New System.Drawing.Size(32, 17)
        Me.chkF.TabIndex = 9
        Me.chkF.Text = "F"
        Me.chkF.UseVisualStyleBackColor = True
        '
        'ChkM
        '
        Me.ChkM.AutoSize = True
        Me.ChkM.Location = New System.Drawing.Point(273, 63)
        Me.ChkM.Name = "ChkM"
        Me.ChkM.Size = New System.Drawing.Size(35, 17)
        Me.ChkM.TabIndex = 8
        Me.ChkM.Text = "M"
        Me.ChkM.UseVisualStyleBackColor = True
        '
        'cmbElenco
        '
        Me.cmbElenco.BackColor = System.Drawing.SystemColors.Window
        Me.cmbElenco.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbElenco.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbElenco.Location = New System.Drawing.Point(246, 13)
        Me.cmbElenco.Name = "cmbElenco"
        Me.cmbElenco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbElenco.Size = New System.Drawing.Size(118, 21)
        Me.cmbElenco.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(170, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(74, 18)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Elenco"
        '
        'lblRFID
        '
        Me.lblRFID.BackColor = System.Drawing.SystemColors.Control
        Me.lblRFID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRFID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRFID.Location = New System.Drawing.Point(199, 113)
        Me.lblRFID.Name = "lblRFID"
        Me.lblRFID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRFID.Size = New System.Drawing.Size(49, 17)
        Me.lblRFID.TabIndex = 56
        Me.lblRFID.Text = "RFID"
        Me.lblRFID.Visible = False
        '
        'txtRFID
        '
        Me.txtRFID.AcceptsReturn = True
        Me.txtRFID.BackColor = System.Drawing.SystemColors.Window
        Me.txtRFID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRFID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRFID.Location = New System.Drawing.Point(259, 110)
        Me.txtRFID.MaxLength = 0
        Me.txtRFID.Name = "txtRFID"
        Me.txtRFID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRFID.Size = New System.Drawing.Size(61, 20)
        Me.txtRFID.TabIndex = 14
        Me.txtRFID.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.udCompensazioneTrail)
        Me.GroupBox2.Controls.Add(Me.lblCompensazione)
        Me.GroupBox2.Controls.Add(Me.TempoPartenzaDecimi)
        Me.GroupBox2.Controls.Add(Me.dtQualification)
        Me.GroupBox2.Controls.Add(Me.lblQualification)
        Me.GroupBox2.Controls.Add(Me.cmdDisabilitaCategoria)
        Me.GroupBox2.Controls.Add(Me.cmdAbilitaCategoria)
        Me.GroupBox2.Controls.Add(Me.chkLancioStaffetta)
        Me.GroupBox2.Controls.Add(Me.TxtPettorale)
        Me.GroupBox2.Controls.Add(Me.TempoPartenza)
        Me.GroupBox2.Controls.Add(Me.CmbCategoria)
        Me.GroupBox2.Controls.Add(Me.cmbPercorso)
        Me.GroupBox2.Controls.Add(Me.chkGSSIndividuale)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lblPettorale)
        Me.GroupBox2.Controls.Add(Me.lblPartenza)
        Me.GroupBox2.Controls.Add(Me.lblPercorso)
        Me.GroupBox2.Controls.Add(Me.cmbVariante)
        Me.GroupBox2.Controls.Add(Me.lblVariante)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 211)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(387, 67)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        '
        'TempoPartenzaDecimi
        '
        Me.TempoPartenzaDecimi.Hours = 0
        Me.TempoPartenzaDecimi.Location = New System.Drawing.Point(188, 12)
        Me.TempoPartenzaDecimi.Minutes = 0
        Me.TempoPartenzaDecimi.Name = "TempoPartenzaDecimi"
        Me.TempoPartenzaDecimi.Seconds = 0
        Me.TempoPartenzaDecimi.Size = New System.Drawing.Size(76, 20)
        Me.TempoPartenzaDecimi.TabIndex = 17
        Me.TempoPartenzaDecimi.Tenths = 0
        Me.TempoPartenzaDecimi.Value = System.TimeSpan.Parse("00:00:00")
        '
        'dtQualification
        '
        Me.dtQualification.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQualification.Location = New System.Drawing.Point(313, 13)
        Me.dtQualification.Name = "dtQualification"
        Me.dtQualification.ShowUpDown = True
        Me.dtQualification.Size = New System.Drawing.Size(66, 20)
        Me.dtQualification.TabIndex = 51
        Me.dtQualification.Visible = False
        '
        'lblQualification
        '
        Me.lblQualification.AutoSize = True
        Me.lblQualification.Location = New System.Drawing.Point(273, 16)
        Me.lblQualification.Name = "lblQualification"
        Me.lblQualification.Size = New System.Drawing.Size(37, 13)
        Me.lblQualification.TabIndex = 52
        Me.lblQualification.Text = "Qualif."
        Me.lblQualification.Visible = False
        '
        'chkLancioStaffetta
        '
        Me.chkLancioStaffetta.BackColor = System.Drawing.SystemColors.Control
        Me.chkLancioStaffetta.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLancioStaffetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLancioStaffetta.Location = New System.Drawing.Point(276, 13)
        Me.chkLancioStaffetta.Name = "chkLancioStaffetta"
        Me.chkLancioStaffetta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLancioStaffetta.Size = New System.Drawing.Size(105, 20)
        Me.chkLancioStaffetta.TabIndex = 47
        Me.chkLancioStaffetta.Text = "Lancio Staffetta"
        Me.chkLancioStaffetta.UseVisualStyleBackColor = False
        Me.chkLancioStaffetta.Visible = False
        '
        'cmbVariante
        '
        Me.cmbVariante.BackColor = System.Drawing.SystemColors.Window
        Me.cmbVariante.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbVariante.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbVariante.Location = New System.Drawing.Point(268, 49)
        Me.cmbVariante.Name = "cmbVariante"
        Me.cmbVariante.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbVariante.Size = New System.Drawing.Size(111, 21)
        Me.cmbVariante.TabIndex = 49
        Me.cmbVariante.Visible = False
        '
        'lblVariante
        '
        Me.lblVariante.BackColor = System.Drawing.SystemColors.Control
        Me.lblVariante.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVariante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVariante.Location = New System.Drawing.Point(212, 52)
        Me.lblVariante.Name = "lblVariante"
        Me.lblVariante.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVariante.Size = New System.Drawing.Size(65, 16)
        Me.lblVariante.TabIndex = 50
        Me.lblVariante.Text = "Variante"
        Me.lblVariante.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._ChkNoleggio_1)
        Me.GroupBox3.Controls.Add(Me._ChkNoleggio_0)
        Me.GroupBox3.Controls.Add(Me._ChkNoleggio_2)
        Me.GroupBox3.Controls.Add(Me.chkP)
        Me.GroupBox3.Controls.Add(Me._ChkNoleggio_3)
        Me.GroupBox3.Controls.Add(Me.chkT)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 275)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(387, 46)
        Me.GroupBox3.TabIndex = 56
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Cmd0)
        Me.GroupBox4.Controls.Add(Me.CmdCalcola)
        Me.GroupBox4.Controls.Add(Me.ChkQuotaManuale)
        Me.GroupBox4.Controls.Add(Me.txtEuro)
        Me.GroupBox4.Controls.Add(Me.txtCent)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 325)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(387, 39)
        Me.GroupBox4.TabIndex = 57
        Me.GroupBox4.TabStop = False
        '
        'lstGare
        '
        Me.lstGare.FormattingEnabled = True
        Me.lstGare.Location = New System.Drawing.Point(6, 16)
        Me.lstGare.Name = "lstGare"
        Me.lstGare.Size = New System.Drawing.Size(325, 139)
        Me.lstGare.TabIndex = 57
        '
        'GroupMD
        '
        Me.GroupMD.Controls.Add(Me.cmdDeselezionaTutto)
        Me.GroupMD.Controls.Add(Me.cmdSelezionaTutto)
        Me.GroupMD.Controls.Add(Me.lstGare)
        Me.GroupMD.Location = New System.Drawing.Point(396, 2)
        Me.GroupMD.Name = "GroupMD"
        Me.GroupMD.Size = New System.Drawing.Size(338, 185)
        Me.GroupMD.TabIndex = 58
        Me.GroupMD.TabStop = False
        Me.GroupMD.Text = "Iscrizioni Gare"
        '
        'cmdDeselezionaTutto
        '
        Me.cmdDeselezionaTutto.Location = New System.Drawing.Point(116, 159)
        Me.cmdDeselezionaTutto.Name = "cmdDeselezionaTutto"
        Me.cmdDeselezionaTutto.Size = New System.Drawing.Size(104, 23)
        Me.cmdDeselezionaTutto.TabIndex = 59
        Me.cmdDeselezionaTutto.Text = "Deseleziona Tutto"
        Me.cmdDeselezionaTutto.UseVisualStyleBackColor = True
        '
        'cmdSelezionaTutto
        '
        Me.cmdSelezionaTutto.Location = New System.Drawing.Point(6, 159)
        Me.cmdSelezionaTutto.Name = "cmdSelezionaTutto"
        Me.cmdSelezionaTutto.Size = New System.Drawing.Size(104, 23)
        Me.cmdSelezionaTutto.TabIndex = 58
        Me.cmdSelezionaTutto.Text = "Seleziona Tutto"
        Me.cmdSelezionaTutto.UseVisualStyleBackColor = True
        '
        'lblCompensazione
        '
        Me.lblCompensazione.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompensazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompensazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompensazione.Location = New System.Drawing.Point(216, 44)
        Me.lblCompensazione.Name = "lblCompensazione"
        Me.lblCompensazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompensazione.Size = New System.Drawing.Size(92, 16)
        Me.lblCompensazione.TabIndex = 53
        Me.lblCompensazione.Text = "Compensazione"
        Me.lblCompensazione.Visible = False
        '
        'udCompensazioneTrail
        '
        Me.udCompensazioneTrail.DecimalPlaces = 2
        Me.udCompensazioneTrail.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.udCompensazioneTrail.Location = New System.Drawing.Point(322, 42)
        Me.udCompensazioneTrail.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udCompensazioneTrail.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.udCompensazioneTrail.Name = "udCompensazioneTrail"
        Me.udCompensazioneTrail.Size = New System.Drawing.Size(48, 20)
        Me.udCompensazioneTrail.TabIndex = 54
        Me.udCompensazioneTrail.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.udCompensazioneTrail.Visible = False
        '
        'frmModificaAtleti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(394, 394)
        Me.Controls.Add(Me.cmdEtichetta)
        Me.Controls.Add(Me.cmdDescrizionePunti)
        Me.Controls.Add(Me.cmdStampaCartellino)
        Me.Controls.Add(Me.GroupMD)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.groupAtleta)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkPagato)
        Me.Controls.Add(Me.CmdStampa)
        Me.Controls.Add(Me.CmdSalva)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.cmdTermica)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModificaAtleti"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserimento Iscrizioni"
        CType(Me.picMVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMVPArgento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCertificatoDisable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkNoleggio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEuro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.groupAtleta.ResumeLayout(False)
        Me.groupAtleta.PerformLayout()
        CType(Me.PicCertificatoScaduto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCertificato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupMD.ResumeLayout(False)
        CType(Me.udCompensazioneTrail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
